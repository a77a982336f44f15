Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private DelayDone As Boolean
    Public RecTimeout As Boolean

    ''' <summary>
    ''' Waits ms milliseconds while the user interface keeps running, or until the form closes.
    ''' </summary>
    Public Sub Wacht(ByVal ms As Integer)
        DelayDone = False
        TimDelay.Interval = Math.Max(ms, 1)
        TimDelay.Start()
        Do Until DelayDone Or ApplicationIsClosing
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    Private Sub TimDelay_Tick(sender As Object, e As EventArgs) Handles TimDelay.Tick
        TimDelay.Stop()
        DelayDone = True
    End Sub

    Private Sub TimRecTimeout_Tick(sender As Object, e As EventArgs) Handles TimRecTimeout.Tick
        TimRecTimeout.Stop()
        RecTimeout = True
    End Sub

    Private Sub TimerTx_Tick(sender As Object, e As EventArgs) Handles TimerTx.Tick
        TimerTx.Stop()
        LabelTx.BackColor = Me.BackColor
    End Sub

    Private Sub TimerRx_Tick(sender As Object, e As EventArgs) Handles TimerRx.Tick
        TimerRx.Stop()
        LabelRx.BackColor = Me.BackColor
    End Sub

    Private Sub TimerAppStart_Tick(sender As Object, e As EventArgs) Handles TimerAppStart.Tick
        TimerAppStart.Stop()
        TimerAppStart.Enabled = False
        monitor()
        If ApplicationIsClosing Then
            'Under Mono the quit of a main form closed during monitor()'s DoEvents is lost, and
            'ExitThread posts its own to the main form while it is still set.
            My.Application.ApplicationContext.MainForm = Nothing
            Application.ExitThread()
        End If
    End Sub

    Private Sub TimerStatus_Tick(sender As Object, e As EventArgs) Handles TimerStatus.Tick
        TimerStatus.Stop()
        TimerStatusFlag = True
    End Sub

End Class
End Namespace
