Option Strict On
Option Explicit On


Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ' The first command-line argument may name a test form to open instead of frmMain.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Select Case If(Me.CommandLineArgs.Count > 0, Me.CommandLineArgs(0), "")
                Case "frmTBSpeedTest" : Me.MainForm = Global.ArduComm.frmTBSpeedTest
                Case "frmYodaTest" : Me.MainForm = Global.ArduComm.frmYodaTest
                Case "frmMSDNTest" : Me.MainForm = Global.ArduComm.frmMSDNTest
                Case Else : Me.MainForm = Global.ArduComm.frmMain
            End Select
        End Sub
    End Class
End Namespace
