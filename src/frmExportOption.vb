' Asks whether to export only the selected entries or all of them; after OK returns
' DialogResult.OK, the caller reads the choice from Area.
Option Strict On

Public Class frmExportOption
    Public Area As ExportArea

    Private Sub frmExportOption_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        rbSelected.Focus()
        Me.TopMost = frmMain.TopMost
    End Sub

    Private Sub frmExportOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        rbSelected.Checked = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error Resume Next
        ' IIf returns Object, so under Option Strict the result must be cast back to ExportArea.
        Area = CType(IIf(rbSelected.Checked, ExportArea.Selected, ExportArea.All), ExportArea)
        DialogResult = DialogResult.OK
    End Sub
End Class
