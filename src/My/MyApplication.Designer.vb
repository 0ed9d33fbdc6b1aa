Option Strict On
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = True
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.QQ2009登录器.frmMain
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            On Error Resume Next
            e.BringToForeground = False
            If HasAdminLogin Then
                If Not My.Forms.frmMain.Visible Then
                    My.Forms.frmMain.Show()
                End If
                SwitchToThisWindow(My.Forms.frmMain.Handle, True)
            Else
                SwitchToThisWindow(My.Forms.frmAdminLogin.Handle, True)
            End If
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            On Error Resume Next
            e.ExitApplication = False
            UnhandledExceptionRestore()
            My.Computer.FileSystem.WriteAllText("QQ2009 登录器.err", e.Exception.ToString() & vbCrLf, True)
        End Sub
    End Class
End Namespace
