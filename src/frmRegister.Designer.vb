<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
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
        Me.labTitle = New System.Windows.Forms.Label
        Me.labExplain = New System.Windows.Forms.Label
        Me.gbRegisterCode = New System.Windows.Forms.GroupBox
        Me.txtRegisterCode = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.gbRegisterCode.SuspendLayout()
        Me.SuspendLayout()
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labTitle.Location = New System.Drawing.Point(15, 18)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(112, 14)
        Me.labTitle.TabIndex = 0
        Me.labTitle.Text = "请注册本产品！"
        '
        'labExplain
        '
        Me.labExplain.AutoSize = True
        Me.labExplain.Location = New System.Drawing.Point(15, 45)
        Me.labExplain.Name = "labExplain"
        Me.labExplain.Size = New System.Drawing.Size(305, 84)
        Me.labExplain.TabIndex = 1
        Me.labExplain.Text = "　　感谢您使用本工具软件！本工具软件是完全免费的。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　作者很想知道有多少人正在使用本软件，所以作者希" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "望您能花一些时间来对本产品进行注册。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　注册是免费的，你只需要加作者的 QQ：" & _
            "12345678 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "就可以向作者索要到注册码，完成本产品的注册。"
        '
        'gbRegisterCode
        '
        Me.gbRegisterCode.Controls.Add(Me.txtRegisterCode)
        Me.gbRegisterCode.Location = New System.Drawing.Point(18, 145)
        Me.gbRegisterCode.Name = "gbRegisterCode"
        Me.gbRegisterCode.Size = New System.Drawing.Size(302, 55)
        Me.gbRegisterCode.TabIndex = 2
        Me.gbRegisterCode.TabStop = False
        Me.gbRegisterCode.Text = "填写注册码(&N)"
        '
        'txtRegisterCode
        '
        Me.txtRegisterCode.Location = New System.Drawing.Point(6, 20)
        Me.txtRegisterCode.Name = "txtRegisterCode"
        Me.txtRegisterCode.Size = New System.Drawing.Size(290, 21)
        Me.txtRegisterCode.TabIndex = 3
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(132, 217)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(75, 24)
        Me.btnRegister.TabIndex = 4
        Me.btnRegister.Text = "注册"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'frmRegister
        '
        Me.AcceptButton = Me.btnRegister
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 253)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.gbRegisterCode)
        Me.Controls.Add(Me.labExplain)
        Me.Controls.Add(Me.labTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "产品注册"
        Me.gbRegisterCode.ResumeLayout(False)
        Me.gbRegisterCode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents labExplain As System.Windows.Forms.Label
    Friend WithEvents gbRegisterCode As System.Windows.Forms.GroupBox
    Friend WithEvents txtRegisterCode As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
End Class
