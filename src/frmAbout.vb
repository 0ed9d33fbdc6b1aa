Public Class frmAbout
#Region "窗体事件"
    ''' <summary>
    ''' 窗体载入
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        labProductName.Text = Application.ProductName
        labVersion.Text = "版本:" & Application.ProductVersion
        ' Labels auto-size to the new text first, then are centred in the client area.
        labProductName.Left = CInt((Me.ClientSize.Width - labProductName.Width) / 2)
        labVersion.Left = CInt((Me.ClientSize.Width - labVersion.Width) / 2)
    End Sub

    Private Sub frmAbout_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        On Error Resume Next
        ' Match the main window's TopMost so this dialog can't sit behind it.
        Me.TopMost = My.Forms.frmMain.TopMost
    End Sub
#End Region
End Class
