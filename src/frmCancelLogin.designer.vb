<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCancelLogin))
        Me.labCancelPrompt = New System.Windows.Forms.Label
        Me.picWaiting = New System.Windows.Forms.PictureBox
        Me.tmrCancelState = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picWaiting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labCancelPrompt
        '
        Me.labCancelPrompt.AutoSize = True
        Me.labCancelPrompt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labCancelPrompt.ForeColor = System.Drawing.Color.DimGray
        Me.labCancelPrompt.Location = New System.Drawing.Point(31, 58)
        Me.labCancelPrompt.Name = "labCancelPrompt"
        Me.labCancelPrompt.Size = New System.Drawing.Size(156, 12)
        Me.labCancelPrompt.TabIndex = 0
        Me.labCancelPrompt.Text = "正在取消登录，请稍等..."
        '
        'picWaiting
        '
        Me.picWaiting.Image = CType(resources.GetObject("picWaiting.Image"), System.Drawing.Image)
        Me.picWaiting.Location = New System.Drawing.Point(93, 12)
        Me.picWaiting.Name = "picWaiting"
        Me.picWaiting.Size = New System.Drawing.Size(32, 32)
        Me.picWaiting.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWaiting.TabIndex = 1
        Me.picWaiting.TabStop = False
        '
        'tmrCancelState
        '
        Me.tmrCancelState.Interval = 1
        '
        'frmCancelLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(219, 88)
        Me.ControlBox = False
        Me.Controls.Add(Me.picWaiting)
        Me.Controls.Add(Me.labCancelPrompt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCancelLogin"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "取消登录"
        CType(Me.picWaiting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labCancelPrompt As System.Windows.Forms.Label
    Friend WithEvents picWaiting As System.Windows.Forms.PictureBox
    Friend WithEvents tmrCancelState As System.Windows.Forms.Timer
End Class
