''' <summary>
''' Shows the properties of the tool held in EditItem's Tag, but lets the user change only the
''' startup type. On OK, the new type is written to the registry, then mirrored into the list item's
''' fourth column. EditItem must be set before the form loads.
''' </summary>
Public Class frmExtToolProp
    '编辑的项
    Public EditItem As ListViewItem

    Private Sub frmExtToolProp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim Tool As ToolItem = EditItem.Tag

        Me.Text = Tool.Name & " 的属性"
        txtName.Text = Tool.Name
        txtDescription.Text = Tool.Description
        ' With no arguments, the file name is shown alone, with no trailing space.
        If Len(Tool.Arguments) = 0 Then
            txtFileName.Text = Tool.FileName
        Else
            txtFileName.Text = Tool.FileName & " " & Tool.Arguments
        End If
        ' The enum value is used directly as the combo index, so the combo's item order must match
        ' ToolStartupType.
        cboStartupType.SelectedIndex = Tool.StartupType
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error Resume Next
        Dim Tool As ToolItem = EditItem.Tag
        Tool.StartupType = cboStartupType.SelectedIndex

        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\External Tools\" & Tool.Name, "StartupType", Tool.StartupType, Microsoft.Win32.RegistryValueKind.DWord)
        ' If the registry write fails, the dialog stays open and the list text is left unchanged.
        If Err.Number <> 0 Then
            MsgBox("无法保存启动类型！", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        EditItem.SubItems(3).Text = IIf(Tool.StartupType = ToolStartupType.Auto, "自动", "手动")

        ' Setting DialogResult closes the modal dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmExtToolProp_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        cboStartupType.Focus()
        ' Matches the main window's TopMost setting so the dialog is not hidden behind it.
        TopMost = frmMain.TopMost
    End Sub
End Class
