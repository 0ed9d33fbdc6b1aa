<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginReport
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
        Me.lvReport = New System.Windows.Forms.ListView
        Me.chNickname = New System.Windows.Forms.ColumnHeader
        Me.chAccount = New System.Windows.Forms.ColumnHeader
        Me.chReason = New System.Windows.Forms.ColumnHeader
        Me.cmReport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuClearAll = New System.Windows.Forms.ToolStripMenuItem
        Me.cmCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmGoto = New System.Windows.Forms.ToolStripMenuItem
        Me.cmSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmReport.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvReport
        '
        Me.lvReport.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chNickname, Me.chAccount, Me.chReason})
        Me.lvReport.ContextMenuStrip = Me.cmReport
        Me.lvReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvReport.FullRowSelect = True
        Me.lvReport.GridLines = True
        Me.lvReport.Location = New System.Drawing.Point(0, 0)
        Me.lvReport.MultiSelect = False
        Me.lvReport.Name = "lvReport"
        Me.lvReport.Size = New System.Drawing.Size(344, 218)
        Me.lvReport.TabIndex = 0
        Me.lvReport.UseCompatibleStateImageBehavior = False
        Me.lvReport.View = System.Windows.Forms.View.Details
        '
        'chNickname
        '
        Me.chNickname.Text = "昵称"
        Me.chNickname.Width = 100
        '
        'chAccount
        '
        Me.chAccount.Text = "帐号"
        Me.chAccount.Width = 75
        '
        'chReason
        '
        Me.chReason.Text = "失败原因"
        Me.chReason.Width = 300
        '
        'cmReport
        '
        Me.cmReport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmGoto, Me.cmSeparator1, Me.cmCopy, Me.cmSeparator2, Me.mnuClearAll})
        Me.cmReport.Name = "cmReport"
        Me.cmReport.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmReport.Size = New System.Drawing.Size(153, 104)
        '
        'mnuClearAll
        '
        Me.mnuClearAll.Name = "mnuClearAll"
        Me.mnuClearAll.Size = New System.Drawing.Size(152, 22)
        Me.mnuClearAll.Text = "全部清除(&A)"
        '
        'cmCopy
        '
        Me.cmCopy.Name = "cmCopy"
        Me.cmCopy.Size = New System.Drawing.Size(152, 22)
        Me.cmCopy.Text = "复制(&C)"
        '
        'cmGoto
        '
        Me.cmGoto.Name = "cmGoto"
        Me.cmGoto.Size = New System.Drawing.Size(152, 22)
        Me.cmGoto.Text = "定位(&G)"
        '
        'cmSeparator1
        '
        Me.cmSeparator1.Name = "cmSeparator1"
        Me.cmSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'cmSeparator2
        '
        Me.cmSeparator2.Name = "cmSeparator2"
        Me.cmSeparator2.Size = New System.Drawing.Size(149, 6)
        '
        'frmLoginReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 218)
        Me.Controls.Add(Me.lvReport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginReport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "错误报告"
        Me.cmReport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvReport As System.Windows.Forms.ListView
    Friend WithEvents chNickname As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAccount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chReason As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmReport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuClearAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmGoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
