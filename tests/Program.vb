''' <summary>
''' Runs TSConfig through its own start (My.MyApplication) on a UI thread of its own, and lets a
''' test act on its forms there.
''' </summary>
Public Class Program
    Implements IDisposable

    Private ReadOnly UiThread As Thread
    Private Failure As Exception
    Private ReadOnly Stale As List(Of Form) = Application.OpenForms.OfType(Of Form)().ToList()  'forms an earlier program left open
    Public ReadOnly Property Main As RenteRa.main

    Public Sub New()
        UiThread = New Thread(AddressOf Run)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        RenteRa.common.ApplicationIsClosing = False     'as in a new process
        UiThread.Start()
        WaitFor(Function() FindForm(Of RenteRa.main)() IsNot Nothing AndAlso FindForm(Of RenteRa.main)().IsHandleCreated)
        _Main = FindForm(Of RenteRa.main)()
    End Sub

    Private Sub Run()
        AddHandler Application.ThreadException, Sub(s, e) Failure = e.Exception
        Try
            Dim start = GetType(RenteRa.main).Assembly.GetType("My.MyApplication")
            start.GetMethod("Main", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, {New String() {}})
        Catch ex As Exception
            Failure = ex
        End Try
    End Sub

    ''' <summary>The open form of type T, or Nothing.</summary>
    Public Function FindForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>Runs action on the UI thread and returns what it returns.</summary>
    Public Function Ask(Of T)(action As Func(Of T)) As T
        If Failure IsNot Nothing Then Throw New Exception("The program failed", Failure)
        Return CType(Main.Invoke(action), T)
    End Function

    Public Sub Act(action As Action)
        Ask(Function()
                action()
                Return True
            End Function)
    End Sub

    ''' <summary>Waits until condition, asked on the UI thread once it runs, holds.</summary>
    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do
            If Failure IsNot Nothing Then Throw New Exception("The program failed", Failure)
            If If(Main Is Nothing, condition(), Ask(condition)) Then Return
            If DateTime.Now > until Then Throw New TimeoutException("Condition not met in time")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Waits for the modal dialog of type T and runs action on it.</summary>
    Public Sub OnDialog(Of T As Form)(action As Action(Of T))
        WaitFor(Function() FindForm(Of T)() IsNot Nothing AndAlso FindForm(Of T)().Visible)
        Act(Sub() action(FindForm(Of T)()))
    End Sub

    ''' <summary>Starts demo mode for converterType from the connect dialog.</summary>
    Public Sub StartDemo(converterType As String)
        OnDialog(Of RenteRa.connect)(Sub(c)
                                         c.ComboBoxType.Text = converterType
                                         c.ButtonDemo.PerformClick()
                                     End Sub)
        WaitFor(Function() Main.HelpText IsNot Nothing)     'monitor() loads the help after the defaults
    End Sub

    ''' <summary>Connects through the connect dialog to port, chosen by hand.</summary>
    Public Sub Connect(port As String)
        OnDialog(Of RenteRa.connect)(Sub(c)
                                         c.RadioButtonCOMmanual.Checked = True
                                         c.ComboBoxPort.Text = port
                                         c.BeginInvoke(Sub() c.ButtonConnect.PerformClick())     'may show a MsgBox
                                     End Sub)
    End Sub

    ''' <summary>Waits for a message box (MsgBox) and clicks its button named answer.</summary>
    Public Sub Answer(answer As String)
        Dim box As Func(Of Form) = Function() Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso Not Stale.Contains(f) AndAlso f.Controls.OfType(Of Button)().Any(Function(b) b.Text = answer))
        WaitFor(Function() box() IsNot Nothing)
        Act(Sub() box().Controls.OfType(Of Button)().First(Function(b) b.Text = answer).PerformClick())
    End Sub

    ''' <summary>Types file into the open or save file dialog (Mono's own form) and accepts it.</summary>
    Public Sub ChooseFile(file As String)
        Dim dialog As Func(Of Form) = Function() Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible AndAlso Not Stale.Contains(f))
        WaitFor(Function() dialog() IsNot Nothing)
        Act(Sub()
                Dim d = dialog()
                d.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                d.BeginInvoke(Sub() CType(d.AcceptButton, Button).PerformClick())     'may show a message
            End Sub)
    End Sub

    ''' <summary>Raises an event of a control or tool strip item through its protected On... method.</summary>
    Public Shared Sub Raise(item As Object, onEvent As String)
        item.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Act(Sub()
                    For Each f In Application.OpenForms.OfType(Of Form)().Where(Function(x) x IsNot Main).ToList()
                        f.Close()
                    Next
                    Main.Close()
                End Sub)
        Catch
        End Try
        'The program ends its UI thread's loop by a quit message to a window of Mono's that the first
        'UI thread of the process owns, so a later one may stay; it would take the X events that the
        'next test's UI thread waits for.
        If Not UiThread.Join(1000) Then UiThread.Abort()
    End Sub
End Class
