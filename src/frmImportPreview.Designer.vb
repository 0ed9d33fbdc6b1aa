<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportPreview
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lvAccounts = New System.Windows.Forms.ListView()
        Me.chNickname = New System.Windows.Forms.ColumnHeader()
        Me.chAccount = New System.Windows.Forms.ColumnHeader()
        Me.chResult = New System.Windows.Forms.ColumnHeader()
        Me.cmAccounts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmEditAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmRemoveAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmSetAccountPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbPreview = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cmAccounts.SuspendLayout()
        Me.gbPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvAccounts
        '
        Me.lvAccounts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chNickname, Me.chAccount, Me.chResult})
        Me.lvAccounts.ContextMenuStrip = Me.cmAccounts
        Me.lvAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvAccounts.FullRowSelect = True
        Me.lvAccounts.GridLines = True
        Me.lvAccounts.Location = New System.Drawing.Point(3, 17)
        Me.lvAccounts.Name = "lvAccounts"
        Me.lvAccounts.Size = New System.Drawing.Size(364, 233)
        Me.lvAccounts.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvAccounts.TabIndex = 0
        Me.lvAccounts.UseCompatibleStateImageBehavior = False
        Me.lvAccounts.View = System.Windows.Forms.View.Details
        '
        'chNickname
        '
        Me.chNickname.Text = "昵称"
        Me.chNickname.Width = 130
        '
        'chAccount
        '
        Me.chAccount.Text = "帐号"
        Me.chAccount.Width = 75
        '
        'chResult
        '
        Me.chResult.Text = "评估结果"
        Me.chResult.Width = 135
        '
        'cmAccounts
        '
        Me.cmAccounts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmEditAccount, Me.cmRemoveAccount, Me.cmSeparator1, Me.cmSetAccountPassword})
        Me.cmAccounts.Name = "cmAccounts"
        Me.cmAccounts.Size = New System.Drawing.Size(179, 76)
        '
        'cmEditAccount
        '
        Me.cmEditAccount.Enabled = False
        Me.cmEditAccount.Name = "cmEditAccount"
        Me.cmEditAccount.Size = New System.Drawing.Size(178, 22)
        Me.cmEditAccount.Text = "编辑帐号(&E)..."
        '
        'cmRemoveAccount
        '
        Me.cmRemoveAccount.Enabled = False
        Me.cmRemoveAccount.Name = "cmRemoveAccount"
        Me.cmRemoveAccount.ShortcutKeyDisplayString = "Delete"
        Me.cmRemoveAccount.Size = New System.Drawing.Size(178, 22)
        Me.cmRemoveAccount.Text = "移除帐号(&R)"
        '
        'cmSeparator1
        '
        Me.cmSeparator1.Name = "cmSeparator1"
        Me.cmSeparator1.Size = New System.Drawing.Size(175, 6)
        '
        'cmSetAccountPassword
        '
        Me.cmSetAccountPassword.Enabled = False
        Me.cmSetAccountPassword.Name = "cmSetAccountPassword"
        Me.cmSetAccountPassword.Size = New System.Drawing.Size(178, 22)
        Me.cmSetAccountPassword.Text = "设置统一密码(&P)..."
        '
        'gbPreview
        '
        Me.gbPreview.Controls.Add(Me.lvAccounts)
        Me.gbPreview.Location = New System.Drawing.Point(12, 12)
        Me.gbPreview.Name = "gbPreview"
        Me.gbPreview.Size = New System.Drawing.Size(370, 253)
        Me.gbPreview.TabIndex = 2
        Me.gbPreview.TabStop = False
        Me.gbPreview.Text = "预览(&P)"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(319, 279)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(253, 279)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 24)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmImportPreview
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(394, 315)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportPreview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "导入帐号预览"
        Me.cmAccounts.ResumeLayout(False)
        Me.gbPreview.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvAccounts As System.Windows.Forms.ListView
    Friend WithEvents chNickname As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAccount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chResult As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmAccounts As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmRemoveAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmSetAccountPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbPreview As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cmEditAccount As System.Windows.Forms.ToolStripMenuItem
End Class
