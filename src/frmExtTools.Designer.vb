<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtTools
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
        Me.gbToolsList = New System.Windows.Forms.GroupBox
        Me.lvList = New System.Windows.Forms.ListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chDescription = New System.Windows.Forms.ColumnHeader
        Me.chState = New System.Windows.Forms.ColumnHeader
        Me.chStartupType = New System.Windows.Forms.ColumnHeader
        Me.cmList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmRun = New System.Windows.Forms.ToolStripMenuItem
        Me.cmStop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmProp = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.lnkMoreTools = New System.Windows.Forms.LinkLabel
        Me.gbToolsList.SuspendLayout()
        Me.cmList.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbToolsList
        '
        Me.gbToolsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbToolsList.Controls.Add(Me.lvList)
        Me.gbToolsList.Location = New System.Drawing.Point(12, 15)
        Me.gbToolsList.Name = "gbToolsList"
        Me.gbToolsList.Size = New System.Drawing.Size(320, 241)
        Me.gbToolsList.TabIndex = 0
        Me.gbToolsList.TabStop = False
        Me.gbToolsList.Text = "工具列表(&L)"
        '
        'lvList
        '
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chDescription, Me.chState, Me.chStartupType})
        Me.lvList.ContextMenuStrip = Me.cmList
        Me.lvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.Location = New System.Drawing.Point(3, 17)
        Me.lvList.MultiSelect = False
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(314, 221)
        Me.lvList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvList.TabIndex = 1
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "名称"
        Me.chName.Width = 75
        '
        'chDescription
        '
        Me.chDescription.Text = "描述"
        Me.chDescription.Width = 100
        '
        'chState
        '
        Me.chState.Text = "状态"
        Me.chState.Width = 50
        '
        'chStartupType
        '
        Me.chStartupType.Text = "启动类型"
        Me.chStartupType.Width = 65
        '
        'cmList
        '
        Me.cmList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmRun, Me.cmStop, Me.cmSeparator1, Me.cmProp})
        Me.cmList.Name = "cmList"
        Me.cmList.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmList.Size = New System.Drawing.Size(113, 76)
        '
        'cmRun
        '
        Me.cmRun.Name = "cmRun"
        Me.cmRun.Size = New System.Drawing.Size(112, 22)
        Me.cmRun.Text = "启动(&S)"
        '
        'cmStop
        '
        Me.cmStop.Name = "cmStop"
        Me.cmStop.Size = New System.Drawing.Size(112, 22)
        Me.cmStop.Text = "停止(&O)"
        '
        'cmSeparator1
        '
        Me.cmSeparator1.Name = "cmSeparator1"
        Me.cmSeparator1.Size = New System.Drawing.Size(109, 6)
        '
        'cmProp
        '
        Me.cmProp.Name = "cmProp"
        Me.cmProp.Size = New System.Drawing.Size(112, 22)
        Me.cmProp.Text = "属性(&R)"
        '
        'tmrStatus
        '
        Me.tmrStatus.Enabled = True
        '
        'lnkMoreTools
        '
        Me.lnkMoreTools.AutoSize = True
        Me.lnkMoreTools.Location = New System.Drawing.Point(237, 8)
        Me.lnkMoreTools.Name = "lnkMoreTools"
        Me.lnkMoreTools.Size = New System.Drawing.Size(95, 12)
        Me.lnkMoreTools.TabIndex = 1
        Me.lnkMoreTools.TabStop = True
        Me.lnkMoreTools.Text = "获取更多工具(&M)"
        '
        'frmExtTools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 268)
        Me.Controls.Add(Me.lnkMoreTools)
        Me.Controls.Add(Me.gbToolsList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExtTools"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "外部工具"
        Me.gbToolsList.ResumeLayout(False)
        Me.cmList.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbToolsList As System.Windows.Forms.GroupBox
    Friend WithEvents lvList As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chState As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStartupType As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmProp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents lnkMoreTools As System.Windows.Forms.LinkLabel
End Class
