''' <summary>
''' A 30-second countdown prompt that closes the main form when it runs out or when the user
''' confirms. Load sets the deadline, Shown starts the timer, and each Tick redraws the remaining
''' seconds. Closing this form stops the timer. If the checkbox is ticked at exit, the
''' AutoExitPrompt preference is written first.
''' </summary>
Public Class frmAutoExit
    Private EndTime As Date

    Private Sub btnExitNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitNow.Click
        On Error Resume Next

        If chkDontPrompt.Checked Then
            ' Writes AutoExitPrompt as a False DWord under the machine-wide key. This happens only
            ' when the box is ticked, and Load always unticks it.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AutoExitPrompt", False, Microsoft.Win32.RegistryValueKind.DWord)
        End If

        ' Closes the main form rather than this dialog. The timer takes the same step when the
        ' countdown expires.
        frmMain.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next

        Close()
    End Sub

    Private Sub frmAutoExit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next

        ' Stopping here keeps a later Tick from closing the main form after this dialog has been
        ' dismissed.
        tmrAutoExit.Stop()
    End Sub

    Private Sub frmAutoExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        labRemainTime.Text = "30 秒"
        chkDontPrompt.Checked = False
        ' The extra 0.99 s makes the first tick show 30, because Seconds truncates: 30.9 s left is
        ' shown as "30 秒".
        EndTime = Now.AddSeconds(30.99)
    End Sub

    Private Sub frmAutoExit_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next

        chkDontPrompt.Focus()
        tmrAutoExit.Start()
        SwitchToThisWindow(Handle, True)
    End Sub

    Private Sub tmrAutoExit_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoExit.Tick
        On Error Resume Next

        Dim RestTime As TimeSpan = EndTime - Now
        ' Seconds is the truncated whole-second part, so -0.5 s still reads 0. Expiry is seen only
        ' once the remaining time reaches -1 s.
        If RestTime.Seconds < 0 Then
            If chkDontPrompt.Checked Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AutoExitPrompt", False, Microsoft.Win32.RegistryValueKind.DWord)
            End If

            frmMain.Close()
        Else
            labRemainTime.Text = RestTime.Seconds & " 秒"
        End If
    End Sub
End Class
