<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginCustom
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
        Me.gbLoginMode = New System.Windows.Forms.GroupBox
        Me.cboLoginStatus = New System.Windows.Forms.ComboBox
        Me.labLoginStatus = New System.Windows.Forms.Label
        Me.rbLoginQQ = New System.Windows.Forms.RadioButton
        Me.rbLoginQZone = New System.Windows.Forms.RadioButton
        Me.rbLoginQQAndQZone = New System.Windows.Forms.RadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.gbLoginMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbLoginMode
        '
        Me.gbLoginMode.Controls.Add(Me.rbLoginQQAndQZone)
        Me.gbLoginMode.Controls.Add(Me.rbLoginQZone)
        Me.gbLoginMode.Controls.Add(Me.rbLoginQQ)
        Me.gbLoginMode.Location = New System.Drawing.Point(24, 10)
        Me.gbLoginMode.Name = "gbLoginMode"
        Me.gbLoginMode.Size = New System.Drawing.Size(197, 96)
        Me.gbLoginMode.TabIndex = 0
        Me.gbLoginMode.TabStop = False
        Me.gbLoginMode.Text = "登录模式(&M)"
        '
        'cboLoginStatus
        '
        Me.cboLoginStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLoginStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoginStatus.FormattingEnabled = True
        Me.cboLoginStatus.Items.AddRange(New Object() {"(默认)", "我在线上", "Q我吧", "离开", "忙碌", "请勿打扰", "隐身"})
        Me.cboLoginStatus.Location = New System.Drawing.Point(81, 113)
        Me.cboLoginStatus.Name = "cboLoginStatus"
        Me.cboLoginStatus.Size = New System.Drawing.Size(140, 20)
        Me.cboLoginStatus.TabIndex = 5
        '
        'labLoginStatus
        '
        Me.labLoginStatus.AutoSize = True
        Me.labLoginStatus.Location = New System.Drawing.Point(22, 116)
        Me.labLoginStatus.Name = "labLoginStatus"
        Me.labLoginStatus.Size = New System.Drawing.Size(53, 12)
        Me.labLoginStatus.TabIndex = 4
        Me.labLoginStatus.Text = "状态(&S):"
        '
        'rbLoginQQ
        '
        Me.rbLoginQQ.AutoSize = True
        Me.rbLoginQQ.Location = New System.Drawing.Point(36, 20)
        Me.rbLoginQQ.Name = "rbLoginQQ"
        Me.rbLoginQQ.Size = New System.Drawing.Size(83, 16)
        Me.rbLoginQQ.TabIndex = 1
        Me.rbLoginQQ.TabStop = True
        Me.rbLoginQQ.Text = "登录 QQ(&Q)"
        Me.rbLoginQQ.UseVisualStyleBackColor = True
        '
        'rbLoginQZone
        '
        Me.rbLoginQZone.AutoSize = True
        Me.rbLoginQZone.Location = New System.Drawing.Point(36, 42)
        Me.rbLoginQZone.Name = "rbLoginQZone"
        Me.rbLoginQZone.Size = New System.Drawing.Size(89, 16)
        Me.rbLoginQZone.TabIndex = 2
        Me.rbLoginQZone.TabStop = True
        Me.rbLoginQZone.Text = "登录空间(&Z)"
        Me.rbLoginQZone.UseVisualStyleBackColor = True
        '
        'rbLoginQQAndQZone
        '
        Me.rbLoginQQAndQZone.AutoSize = True
        Me.rbLoginQQAndQZone.Location = New System.Drawing.Point(36, 64)
        Me.rbLoginQQAndQZone.Name = "rbLoginQQAndQZone"
        Me.rbLoginQQAndQZone.Size = New System.Drawing.Size(125, 16)
        Me.rbLoginQQAndQZone.TabIndex = 3
        Me.rbLoginQQAndQZone.TabStop = True
        Me.rbLoginQQAndQZone.Text = "登录 QQ 和空间(&B)"
        Me.rbLoginQQAndQZone.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(161, 147)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(95, 147)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 24)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmLoginCustom
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(244, 183)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbLoginMode)
        Me.Controls.Add(Me.cboLoginStatus)
        Me.Controls.Add(Me.labLoginStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginCustom"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "自定义登录模式"
        Me.gbLoginMode.ResumeLayout(False)
        Me.gbLoginMode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbLoginMode As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoginStatus As System.Windows.Forms.ComboBox
    Friend WithEvents labLoginStatus As System.Windows.Forms.Label
    Friend WithEvents rbLoginQQAndQZone As System.Windows.Forms.RadioButton
    Friend WithEvents rbLoginQZone As System.Windows.Forms.RadioButton
    Friend WithEvents rbLoginQQ As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
