<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtToolProp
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
        Me.labName = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.labDescription = New System.Windows.Forms.Label
        Me.labFileName = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.labStartupType = New System.Windows.Forms.Label
        Me.cboStartupType = New System.Windows.Forms.ComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'labName
        '
        Me.labName.AutoSize = True
        Me.labName.Location = New System.Drawing.Point(12, 16)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(41, 12)
        Me.labName.TabIndex = 4
        Me.labName.Text = "名 称:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(59, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(198, 21)
        Me.txtName.TabIndex = 5
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(59, 39)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDescription.Size = New System.Drawing.Size(198, 30)
        Me.txtDescription.TabIndex = 7
        '
        'labDescription
        '
        Me.labDescription.AutoSize = True
        Me.labDescription.Location = New System.Drawing.Point(12, 48)
        Me.labDescription.Name = "labDescription"
        Me.labDescription.Size = New System.Drawing.Size(41, 12)
        Me.labDescription.TabIndex = 6
        Me.labDescription.Text = "描 述:"
        '
        'labFileName
        '
        Me.labFileName.AutoSize = True
        Me.labFileName.Location = New System.Drawing.Point(12, 78)
        Me.labFileName.Name = "labFileName"
        Me.labFileName.Size = New System.Drawing.Size(125, 12)
        Me.labFileName.TabIndex = 8
        Me.labFileName.Text = "可执行文件的路径(&P):"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(14, 93)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(243, 21)
        Me.txtFileName.TabIndex = 9
        '
        'labStartupType
        '
        Me.labStartupType.AutoSize = True
        Me.labStartupType.Location = New System.Drawing.Point(12, 126)
        Me.labStartupType.Name = "labStartupType"
        Me.labStartupType.Size = New System.Drawing.Size(77, 12)
        Me.labStartupType.TabIndex = 0
        Me.labStartupType.Text = "启动类型(&T):"
        '
        'cboStartupType
        '
        Me.cboStartupType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartupType.FormattingEnabled = True
        Me.cboStartupType.Items.AddRange(New Object() {"手动", "自动"})
        Me.cboStartupType.Location = New System.Drawing.Point(95, 123)
        Me.cboStartupType.Name = "cboStartupType"
        Me.cboStartupType.Size = New System.Drawing.Size(162, 20)
        Me.cboStartupType.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(197, 167)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(131, 167)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 24)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmExtToolProp
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(269, 203)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cboStartupType)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.labStartupType)
        Me.Controls.Add(Me.labFileName)
        Me.Controls.Add(Me.labDescription)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.labName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExtToolProp"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "{Name} 的属性"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents labDescription As System.Windows.Forms.Label
    Friend WithEvents labFileName As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents labStartupType As System.Windows.Forms.Label
    Friend WithEvents cboStartupType As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
