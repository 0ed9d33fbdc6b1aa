<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoExit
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
        Me.components = New System.ComponentModel.Container
        Me.labPrompt = New System.Windows.Forms.Label
        Me.chkDontPrompt = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnExitNow = New System.Windows.Forms.Button
        Me.pbExitProgress = New System.Windows.Forms.ProgressBar
        Me.labRemainTime = New System.Windows.Forms.Label
        Me.tmrAutoExit = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'labPrompt
        '
        Me.labPrompt.AutoSize = True
        Me.labPrompt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labPrompt.Location = New System.Drawing.Point(22, 38)
        Me.labPrompt.Name = "labPrompt"
        Me.labPrompt.Size = New System.Drawing.Size(199, 12)
        Me.labPrompt.TabIndex = 0
        Me.labPrompt.Text = "正在自动退出 QQ2009 登录器..."
        '
        'chkDontPrompt
        '
        Me.chkDontPrompt.AutoSize = True
        Me.chkDontPrompt.Location = New System.Drawing.Point(12, 102)
        Me.chkDontPrompt.Name = "chkDontPrompt"
        Me.chkDontPrompt.Size = New System.Drawing.Size(90, 16)
        Me.chkDontPrompt.TabIndex = 3
        Me.chkDontPrompt.Text = "不再提示(&P)"
        Me.chkDontPrompt.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(222, 97)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnExitNow
        '
        Me.btnExitNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExitNow.Location = New System.Drawing.Point(135, 97)
        Me.btnExitNow.Name = "btnExitNow"
        Me.btnExitNow.Size = New System.Drawing.Size(81, 24)
        Me.btnExitNow.TabIndex = 4
        Me.btnExitNow.Text = "立即退出"
        Me.btnExitNow.UseVisualStyleBackColor = True
        '
        'pbExitProgress
        '
        Me.pbExitProgress.Location = New System.Drawing.Point(22, 55)
        Me.pbExitProgress.Name = "pbExitProgress"
        Me.pbExitProgress.Size = New System.Drawing.Size(250, 16)
        Me.pbExitProgress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pbExitProgress.TabIndex = 2
        '
        'labRemainTime
        '
        Me.labRemainTime.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labRemainTime.Location = New System.Drawing.Point(233, 38)
        Me.labRemainTime.Name = "labRemainTime"
        Me.labRemainTime.Size = New System.Drawing.Size(39, 12)
        Me.labRemainTime.TabIndex = 1
        Me.labRemainTime.Text = "30 秒"
        Me.labRemainTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrAutoExit
        '
        Me.tmrAutoExit.Interval = 250
        '
        'frmAutoExit
        '
        Me.AcceptButton = Me.btnExitNow
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(294, 133)
        Me.Controls.Add(Me.labRemainTime)
        Me.Controls.Add(Me.pbExitProgress)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnExitNow)
        Me.Controls.Add(Me.chkDontPrompt)
        Me.Controls.Add(Me.labPrompt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoExit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自动退出"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labPrompt As System.Windows.Forms.Label
    Friend WithEvents chkDontPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnExitNow As System.Windows.Forms.Button
    Friend WithEvents pbExitProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents labRemainTime As System.Windows.Forms.Label
    Friend WithEvents tmrAutoExit As System.Windows.Forms.Timer
End Class
