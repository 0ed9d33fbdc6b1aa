''' <summary>
''' Stays open while a login cancellation is pending, polling the shared LoginCancel, LoginCurrent
''' and LoginQueue with a timer started on Load. When Shown, it copies the main form's TopMost.
''' </summary>
Public Class frmCancelLogin
    Private Sub tmrCancelState_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCancelState.Tick
        On Error Resume Next

        ' If the flag is already clear it closes at once. Otherwise it waits for no current login
        ' and an empty queue, then clears the flag before closing.
        If LoginCancel Then
            If LoginCurrent Is Nothing And LoginQueue.Count = 0 Then
                LoginCancel = False
                tmrCancelState.Stop()
                Close()
            Else
                Exit Sub
            End If
        Else
            tmrCancelState.Stop()
            Close()
        End If
    End Sub

    Private Sub frmCancelLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        tmrCancelState.Start()
    End Sub

    Private Sub frmCancelLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next

        TopMost = frmMain.TopMost
    End Sub
End Class
