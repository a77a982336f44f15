Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.InteropServices
Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Public RequestTimeClock As Boolean = False
    Public RequestRTC As Boolean = False
    Public RequestWrite As Boolean = False
    Public RequestRead As Boolean = False
    'Booleans use to control features
    Public InaDevice As String = "INA226"
    Public SpFactor As Double = 0.00125
    Public Movmode As Boolean = False ' Detect when window is being moved.
    Public ConnectMode As String = "" ' Shows whether it is in test, com or readonly modus
    Public StroomFout As Boolean = False
    Public LabelWarningActive As Object = False
    Public LabelWarningActiveFlash As Object = False
    Public OnOffInputVoltageEnabled As Boolean = False
    Public VProtectEnabled As Boolean = False
    Public TProtectEnabled As Boolean = False
    Public ExitDemoMode As Boolean = False
    Public DemoMode As Boolean = False 'when set to true the program runs in demo mode with a simulated TS1600
    Public ExitLoop As Boolean = False
    Public Commfalsecounter As Integer = 0
    Public TimerStatusFlag As Boolean = False ' Display Timer is enabled or not
    Public RequestSendSettings As Boolean = False
    Public RequestVoutSet As Boolean = False 'Request OutVoltage change
    Public RequestIMaxSet As Boolean = False 'Request Change IMax current
    Public RequestTMaxSet As Boolean = False 'Request Change TSD overheat Temp
    Public RequestTrilSet As Boolean = False 'Request Change when current reaches Trilvalue reduce Vout
    Public RequestOnderspanningSet As Boolean = False 'Request Change UVLO Value
    Public RequestHystSet As Boolean = False 'Request Change Hysteresis value
    Public RequestLedSet As Boolean = False 'Request Change of number of Leds used
    Public RequestPowerSave As Boolean = False 'Request Change of PowerSave ON/OFF
    Public RequestPin1 As Boolean = False 'Request Info Pin1
    Public RequestPin2 As Boolean = False 'Request Info Pin2
    Public RequestRefresh As Boolean = False 'Request Refresh Data from Converter
    Public RequestDefault12V As Boolean = False 'Request Set Converter to Default 12V
    Public RequestDefault24V As Boolean = False 'Request Set Converter to Default 24V
    Public RequestDefaultDualMode As Boolean = False 'Request Set Converter to Default Dualmode
    Public RequestCurrentmode As Boolean = False 'Request Set Converter to Default CurrentMode
    Public RequestVoltagemode As Boolean = False 'Request Set Converter to Default Voltagemode
    Public RequestDualmodeMaster As Boolean = False 'Request Set Converter to Default Master dualmode
    Public RequestDualmodeSlave As Boolean = False 'Request Set Converter to Default Slave dualmode
    Public RequestBraratiaBMS As Boolean = False 'Request to show BraratiaBMS
    Public RequestCurrentSource As Boolean = False 'Request Set Converter to CurrentSource
    Public RequestFirmwareUpdate As Boolean = False 'Request Firmware Update
    Public RequestOpenSelection As Boolean = False 'Request to show Selection
    Public RequestSaveConfiguration As Boolean = False 'Request Save settings
    Public RequestMaxOutCurrentSet As Boolean = False
    Public RequestFloatSettings As Boolean = False 'Request to float voltage
    Public RequestOptions As Boolean = False 'Request to show options
    Public TestCheckBoxPin1Status As Boolean = False
    Public IgnoreChange As Boolean = False 'set true to ignore changes in the textboxes
    Public vib As Boolean = False
    Public ConverterReset As Boolean = False 'Converter rebooted after resetting the microcontroller
    Public MouseIoutActive As Boolean = False
    Public WithEvents SerPort As New IO.Ports.SerialPort

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
