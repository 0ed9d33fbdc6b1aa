<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataTransfer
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
        Me.labPrompt = New System.Windows.Forms.Label
        Me.gbOperate = New System.Windows.Forms.GroupBox
        Me.rbRestore = New System.Windows.Forms.RadioButton
        Me.rbBackup = New System.Windows.Forms.RadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.gbOperate.SuspendLayout()
        Me.SuspendLayout()
        '
        'labPrompt
        '
        Me.labPrompt.AutoSize = True
        Me.labPrompt.Location = New System.Drawing.Point(12, 15)
        Me.labPrompt.Name = "labPrompt"
        Me.labPrompt.Size = New System.Drawing.Size(245, 36)
        Me.labPrompt.TabIndex = 0
        Me.labPrompt.Text = "数据备份和恢复功能可以帮助您将程序设置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "和帐号信息保存到文" & _
            "件中，方便您将程序数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "据转移到另一台计算机，然后恢复这些数据。"
        '
        'gbOperate
        '
        Me.gbOperate.Controls.Add(Me.rbRestore)
        Me.gbOperate.Controls.Add(Me.rbBackup)
        Me.gbOperate.Location = New System.Drawing.Point(12, 64)
        Me.gbOperate.Name = "gbOperate"
        Me.gbOperate.Size = New System.Drawing.Size(245, 80)
        Me.gbOperate.TabIndex = 1
        Me.gbOperate.TabStop = False
        Me.gbOperate.Text = "要执行的操作(&O)"
        '
        'rbRestore
        '
        Me.rbRestore.AutoSize = True
        Me.rbRestore.Location = New System.Drawing.Point(54, 48)
        Me.rbRestore.Name = "rbRestore"
        Me.rbRestore.Size = New System.Drawing.Size(137, 16)
        Me.rbRestore.TabIndex = 3
        Me.rbRestore.TabStop = True
        Me.rbRestore.Text = "从文件中恢复数据(&R)"
        Me.rbRestore.UseVisualStyleBackColor = True
        '
        'rbBackup
        '
        Me.rbBackup.AutoSize = True
        Me.rbBackup.Location = New System.Drawing.Point(54, 25)
        Me.rbBackup.Name = "rbBackup"
        Me.rbBackup.Size = New System.Drawing.Size(137, 16)
        Me.rbBackup.TabIndex = 2
        Me.rbBackup.TabStop = True
        Me.rbBackup.Text = "将数据备份到文件(&B)"
        Me.rbBackup.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(197, 159)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(131, 159)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 24)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmDataTransfer
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(269, 195)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbOperate)
        Me.Controls.Add(Me.labPrompt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataTransfer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "数据备份和恢复"
        Me.gbOperate.ResumeLayout(False)
        Me.gbOperate.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labPrompt As System.Windows.Forms.Label
    Friend WithEvents gbOperate As System.Windows.Forms.GroupBox
    Friend WithEvents rbRestore As System.Windows.Forms.RadioButton
    Friend WithEvents rbBackup As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
