<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.labVersion = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.labCopyright = New System.Windows.Forms.Label()
        Me.labCreator = New System.Windows.Forms.Label()
        Me.labProductName = New System.Windows.Forms.Label()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitle
        '
        Me.picTitle.Image = CType(resources.GetObject("picTitle.Image"), System.Drawing.Image)
        Me.picTitle.Location = New System.Drawing.Point(-1, -1)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(283, 45)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTitle.TabIndex = 13
        Me.picTitle.TabStop = False
        '
        'labVersion
        '
        Me.labVersion.AutoSize = True
        Me.labVersion.Location = New System.Drawing.Point(81, 74)
        Me.labVersion.Name = "labVersion"
        Me.labVersion.Size = New System.Drawing.Size(41, 12)
        Me.labVersion.TabIndex = 2
        Me.labVersion.Text = "[版本]"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(104, 144)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "关闭"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'labCopyright
        '
        Me.labCopyright.AutoSize = True
        Me.labCopyright.Location = New System.Drawing.Point(15, 116)
        Me.labCopyright.Name = "labCopyright"
        Me.labCopyright.Size = New System.Drawing.Size(239, 12)
        Me.labCopyright.TabIndex = 5
        Me.labCopyright.Text = "Copyright © 2000-2010 Example Corporation."
        '
        'labCreator
        '
        Me.labCreator.AutoSize = True
        Me.labCreator.Location = New System.Drawing.Point(63, 94)
        Me.labCreator.Name = "labCreator"
        Me.labCreator.Size = New System.Drawing.Size(143, 12)
        Me.labCreator.TabIndex = 4
        Me.labCreator.Text = "作者:Example (QQ:10000000)"
        '
        'labProductName
        '
        Me.labProductName.AutoSize = True
        Me.labProductName.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labProductName.Location = New System.Drawing.Point(80, 52)
        Me.labProductName.Name = "labProductName"
        Me.labProductName.Size = New System.Drawing.Size(53, 14)
        Me.labProductName.TabIndex = 1
        Me.labProductName.Text = "[产品]"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(269, 180)
        Me.Controls.Add(Me.labProductName)
        Me.Controls.Add(Me.labCreator)
        Me.Controls.Add(Me.labCopyright)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.labVersion)
        Me.Controls.Add(Me.picTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "关于 QQ2009 登录器"
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents labVersion As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents labCopyright As System.Windows.Forms.Label
    Friend WithEvents labCreator As System.Windows.Forms.Label
    Friend WithEvents labProductName As System.Windows.Forms.Label
End Class
