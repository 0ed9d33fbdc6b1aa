Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: 下一步过程是 Windows 窗体设计器所必需的
    'Windows 窗体设计器可能会使用此过程进行修改。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoginQQ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoginQZone = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoginQQAndQZone = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoginCustom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExitQQ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAccountsImport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountsExport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDataTransfer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAccountFlags = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag0 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlagsSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAccountFlag5 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag6 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag7 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag8 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlag9 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAccountFlagsSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuResetAccountFlags = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCopyAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopyNickName = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSelectInverted = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolBar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStatusBar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLargeIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSmallIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoginMinimize = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMinimizedHide = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExternalTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOption = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpDocument = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGotoQZone = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMailto = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRegister = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.barTool = New System.Windows.Forms.ToolStrip
        Me.tsbLogin = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmLoginQQ = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmLoginQZone = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmLoginQQAndQZone = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmLoginCustom = New System.Windows.Forms.ToolStripMenuItem
        Me.tsToolBarSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbAddAccount = New System.Windows.Forms.ToolStripButton
        Me.tsbDeleteAccount = New System.Windows.Forms.ToolStripButton
        Me.tsbEditAccount = New System.Windows.Forms.ToolStripButton
        Me.tsToolBarSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCopyAccount = New System.Windows.Forms.ToolStripButton
        Me.tsbCopyNickName = New System.Windows.Forms.ToolStripButton
        Me.tsToolBarSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbView = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsmLargeIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSmallIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbTopMost = New System.Windows.Forms.ToolStripButton
        Me.tsToolBarSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.barStatus = New System.Windows.Forms.StatusStrip
        Me.labInformation = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsStatusBarSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.labErrorReport = New System.Windows.Forms.ToolStripButton
        Me.tsStatusBarSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.labCapsLock = New System.Windows.Forms.ToolStripStatusLabel
        Me.lvAccounts = New System.Windows.Forms.ListView
        Me.chNickname = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chAccount = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chLastLoginTime = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cmAccounts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmLoginQQ = New System.Windows.Forms.ToolStripMenuItem
        Me.cmLoginQZone = New System.Windows.Forms.ToolStripMenuItem
        Me.cmLoginQQAndQZone = New System.Windows.Forms.ToolStripMenuItem
        Me.cmLoginCustom = New System.Windows.Forms.ToolStripMenuItem
        Me.cmExitQQ = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountsSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmAddAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.cmDeleteAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.cmEditAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountsSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmAccountFlags = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag0 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag4 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlagsSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmAccountFlag5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag6 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag7 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag8 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlag9 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountFlagsSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmResetAccountFlags = New System.Windows.Forms.ToolStripMenuItem
        Me.cmAccountsSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmCopyAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.cmCopyNickName = New System.Windows.Forms.ToolStripMenuItem
        Me.imgLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.imgSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.cboSearch = New System.Windows.Forms.ComboBox
        Me.labSearchPrompt = New System.Windows.Forms.Label
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.niTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.imgGeneric = New System.Windows.Forms.ImageList(Me.components)
        Me.cmTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmShowMain = New System.Windows.Forms.ToolStripMenuItem
        Me.cmTraySeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.barTool.SuspendLayout()
        Me.barStatus.SuspendLayout()
        Me.cmAccounts.SuspendLayout()
        Me.cmTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuTool, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuMain.Size = New System.Drawing.Size(472, 24)
        Me.mnuMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoginQQ, Me.mnuLoginQZone, Me.mnuLoginQQAndQZone, Me.mnuLoginCustom, Me.mnuExitQQ, Me.mnuFileSeparator1, Me.mnuAccountsImport, Me.mnuAccountsExport, Me.mnuFileSeparator2, Me.mnuDataTransfer, Me.mnuFileSeparator3, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(59, 20)
        Me.mnuFile.Text = "文件(&F)"
        '
        'mnuLoginQQ
        '
        Me.mnuLoginQQ.Enabled = False
        Me.mnuLoginQQ.Image = CType(resources.GetObject("mnuLoginQQ.Image"), System.Drawing.Image)
        Me.mnuLoginQQ.Name = "mnuLoginQQ"
        Me.mnuLoginQQ.Size = New System.Drawing.Size(188, 22)
        Me.mnuLoginQQ.Text = "登录 QQ(&Q)"
        '
        'mnuLoginQZone
        '
        Me.mnuLoginQZone.Enabled = False
        Me.mnuLoginQZone.Image = CType(resources.GetObject("mnuLoginQZone.Image"), System.Drawing.Image)
        Me.mnuLoginQZone.Name = "mnuLoginQZone"
        Me.mnuLoginQZone.Size = New System.Drawing.Size(188, 22)
        Me.mnuLoginQZone.Text = "登录空间(&Z)"
        '
        'mnuLoginQQAndQZone
        '
        Me.mnuLoginQQAndQZone.Enabled = False
        Me.mnuLoginQQAndQZone.Image = CType(resources.GetObject("mnuLoginQQAndQZone.Image"), System.Drawing.Image)
        Me.mnuLoginQQAndQZone.Name = "mnuLoginQQAndQZone"
        Me.mnuLoginQQAndQZone.Size = New System.Drawing.Size(188, 22)
        Me.mnuLoginQQAndQZone.Text = "登录 QQ 和空间(&B)"
        '
        'mnuLoginCustom
        '
        Me.mnuLoginCustom.Enabled = False
        Me.mnuLoginCustom.Image = CType(resources.GetObject("mnuLoginCustom.Image"), System.Drawing.Image)
        Me.mnuLoginCustom.Name = "mnuLoginCustom"
        Me.mnuLoginCustom.Size = New System.Drawing.Size(188, 22)
        Me.mnuLoginCustom.Text = "自定义登录模式(&U)..."
        '
        'mnuExitQQ
        '
        Me.mnuExitQQ.Enabled = False
        Me.mnuExitQQ.Image = CType(resources.GetObject("mnuExitQQ.Image"), System.Drawing.Image)
        Me.mnuExitQQ.Name = "mnuExitQQ"
        Me.mnuExitQQ.Size = New System.Drawing.Size(188, 22)
        Me.mnuExitQQ.Text = "退出 QQ(&T)"
        '
        'mnuFileSeparator1
        '
        Me.mnuFileSeparator1.Name = "mnuFileSeparator1"
        Me.mnuFileSeparator1.Size = New System.Drawing.Size(185, 6)
        '
        'mnuAccountsImport
        '
        Me.mnuAccountsImport.Name = "mnuAccountsImport"
        Me.mnuAccountsImport.Size = New System.Drawing.Size(188, 22)
        Me.mnuAccountsImport.Text = "导入帐号(&I)..."
        '
        'mnuAccountsExport
        '
        Me.mnuAccountsExport.Name = "mnuAccountsExport"
        Me.mnuAccountsExport.Size = New System.Drawing.Size(188, 22)
        Me.mnuAccountsExport.Text = "导出帐号(&E)..."
        '
        'mnuFileSeparator2
        '
        Me.mnuFileSeparator2.Name = "mnuFileSeparator2"
        Me.mnuFileSeparator2.Size = New System.Drawing.Size(185, 6)
        '
        'mnuDataTransfer
        '
        Me.mnuDataTransfer.Name = "mnuDataTransfer"
        Me.mnuDataTransfer.Size = New System.Drawing.Size(188, 22)
        Me.mnuDataTransfer.Text = "数据备份和恢复(&R)..."
        '
        'mnuFileSeparator3
        '
        Me.mnuFileSeparator3.Name = "mnuFileSeparator3"
        Me.mnuFileSeparator3.Size = New System.Drawing.Size(185, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(188, 22)
        Me.mnuExit.Text = "退出(&X)"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddAccount, Me.mnuDeleteAccount, Me.mnuEditAccount, Me.mnuEditSeparator1, Me.mnuAccountFlags, Me.mnuEditSeparator2, Me.mnuCopyAccount, Me.mnuCopyNickName, Me.mnuEditSeparator3, Me.mnuSelectAll, Me.mnuSelectInverted})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "编辑(&E)"
        '
        'mnuAddAccount
        '
        Me.mnuAddAccount.Image = CType(resources.GetObject("mnuAddAccount.Image"), System.Drawing.Image)
        Me.mnuAddAccount.Name = "mnuAddAccount"
        Me.mnuAddAccount.Size = New System.Drawing.Size(183, 22)
        Me.mnuAddAccount.Text = "添加帐号(&A)..."
        '
        'mnuDeleteAccount
        '
        Me.mnuDeleteAccount.Enabled = False
        Me.mnuDeleteAccount.Image = CType(resources.GetObject("mnuDeleteAccount.Image"), System.Drawing.Image)
        Me.mnuDeleteAccount.Name = "mnuDeleteAccount"
        Me.mnuDeleteAccount.ShortcutKeyDisplayString = "Delete"
        Me.mnuDeleteAccount.Size = New System.Drawing.Size(183, 22)
        Me.mnuDeleteAccount.Text = "删除帐号(&D)"
        '
        'mnuEditAccount
        '
        Me.mnuEditAccount.Enabled = False
        Me.mnuEditAccount.Image = CType(resources.GetObject("mnuEditAccount.Image"), System.Drawing.Image)
        Me.mnuEditAccount.Name = "mnuEditAccount"
        Me.mnuEditAccount.Size = New System.Drawing.Size(183, 22)
        Me.mnuEditAccount.Text = "编辑帐号(&E)..."
        '
        'mnuEditSeparator1
        '
        Me.mnuEditSeparator1.Name = "mnuEditSeparator1"
        Me.mnuEditSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'mnuAccountFlags
        '
        Me.mnuAccountFlags.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAccountFlag0, Me.mnuAccountFlag1, Me.mnuAccountFlag2, Me.mnuAccountFlag3, Me.mnuAccountFlag4, Me.mnuAccountFlagsSeparator1, Me.mnuAccountFlag5, Me.mnuAccountFlag6, Me.mnuAccountFlag7, Me.mnuAccountFlag8, Me.mnuAccountFlag9, Me.mnuAccountFlagsSeparator2, Me.mnuResetAccountFlags})
        Me.mnuAccountFlags.Enabled = False
        Me.mnuAccountFlags.Name = "mnuAccountFlags"
        Me.mnuAccountFlags.Size = New System.Drawing.Size(183, 22)
        Me.mnuAccountFlags.Text = "帐号标记(&F)"
        '
        'mnuAccountFlag0
        '
        Me.mnuAccountFlag0.Name = "mnuAccountFlag0"
        Me.mnuAccountFlag0.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag0.Text = "<标记&0>"
        '
        'mnuAccountFlag1
        '
        Me.mnuAccountFlag1.Name = "mnuAccountFlag1"
        Me.mnuAccountFlag1.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag1.Text = "<标记&1>"
        '
        'mnuAccountFlag2
        '
        Me.mnuAccountFlag2.Name = "mnuAccountFlag2"
        Me.mnuAccountFlag2.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag2.Text = "<标记&2>"
        '
        'mnuAccountFlag3
        '
        Me.mnuAccountFlag3.Name = "mnuAccountFlag3"
        Me.mnuAccountFlag3.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag3.Text = "<标记&3>"
        '
        'mnuAccountFlag4
        '
        Me.mnuAccountFlag4.Name = "mnuAccountFlag4"
        Me.mnuAccountFlag4.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag4.Text = "<标记&4>"
        '
        'mnuAccountFlagsSeparator1
        '
        Me.mnuAccountFlagsSeparator1.Name = "mnuAccountFlagsSeparator1"
        Me.mnuAccountFlagsSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'mnuAccountFlag5
        '
        Me.mnuAccountFlag5.Name = "mnuAccountFlag5"
        Me.mnuAccountFlag5.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag5.Text = "<标记&5>"
        '
        'mnuAccountFlag6
        '
        Me.mnuAccountFlag6.Name = "mnuAccountFlag6"
        Me.mnuAccountFlag6.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag6.Text = "<标记&6>"
        '
        'mnuAccountFlag7
        '
        Me.mnuAccountFlag7.Name = "mnuAccountFlag7"
        Me.mnuAccountFlag7.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag7.Text = "<标记&7>"
        '
        'mnuAccountFlag8
        '
        Me.mnuAccountFlag8.Name = "mnuAccountFlag8"
        Me.mnuAccountFlag8.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag8.Text = "<标记&8>"
        '
        'mnuAccountFlag9
        '
        Me.mnuAccountFlag9.Name = "mnuAccountFlag9"
        Me.mnuAccountFlag9.Size = New System.Drawing.Size(163, 22)
        Me.mnuAccountFlag9.Text = "<标记&9>"
        '
        'mnuAccountFlagsSeparator2
        '
        Me.mnuAccountFlagsSeparator2.Name = "mnuAccountFlagsSeparator2"
        Me.mnuAccountFlagsSeparator2.Size = New System.Drawing.Size(160, 6)
        '
        'mnuResetAccountFlags
        '
        Me.mnuResetAccountFlags.Name = "mnuResetAccountFlags"
        Me.mnuResetAccountFlags.Size = New System.Drawing.Size(163, 22)
        Me.mnuResetAccountFlags.Text = "重置标记状态(&R)"
        '
        'mnuEditSeparator2
        '
        Me.mnuEditSeparator2.Name = "mnuEditSeparator2"
        Me.mnuEditSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'mnuCopyAccount
        '
        Me.mnuCopyAccount.Enabled = False
        Me.mnuCopyAccount.Image = CType(resources.GetObject("mnuCopyAccount.Image"), System.Drawing.Image)
        Me.mnuCopyAccount.Name = "mnuCopyAccount"
        Me.mnuCopyAccount.Size = New System.Drawing.Size(183, 22)
        Me.mnuCopyAccount.Text = "复制帐号(&C)"
        '
        'mnuCopyNickName
        '
        Me.mnuCopyNickName.Enabled = False
        Me.mnuCopyNickName.Image = CType(resources.GetObject("mnuCopyNickName.Image"), System.Drawing.Image)
        Me.mnuCopyNickName.Name = "mnuCopyNickName"
        Me.mnuCopyNickName.Size = New System.Drawing.Size(183, 22)
        Me.mnuCopyNickName.Text = "复制昵称(&N)"
        '
        'mnuEditSeparator3
        '
        Me.mnuEditSeparator3.Name = "mnuEditSeparator3"
        Me.mnuEditSeparator3.Size = New System.Drawing.Size(180, 6)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Enabled = False
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.ShortcutKeyDisplayString = "Ctrl+A"
        Me.mnuSelectAll.Size = New System.Drawing.Size(183, 22)
        Me.mnuSelectAll.Text = "全部选定(&S)"
        '
        'mnuSelectInverted
        '
        Me.mnuSelectInverted.Enabled = False
        Me.mnuSelectInverted.Name = "mnuSelectInverted"
        Me.mnuSelectInverted.Size = New System.Drawing.Size(183, 22)
        Me.mnuSelectInverted.Text = "反向选择(&I)"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolBar, Me.mnuStatusBar, Me.mnuViewSeparator1, Me.mnuLargeIcon, Me.mnuSmallIcon, Me.mnuDetails, Me.mnuViewSeparator2, Me.mnuTopMost, Me.mnuLoginMinimize, Me.mnuMinimizedHide})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(61, 20)
        Me.mnuView.Text = "视图(&V)"
        '
        'mnuToolBar
        '
        Me.mnuToolBar.Checked = True
        Me.mnuToolBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuToolBar.Name = "mnuToolBar"
        Me.mnuToolBar.Size = New System.Drawing.Size(165, 22)
        Me.mnuToolBar.Text = "工具栏(&T)"
        '
        'mnuStatusBar
        '
        Me.mnuStatusBar.Checked = True
        Me.mnuStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuStatusBar.Name = "mnuStatusBar"
        Me.mnuStatusBar.Size = New System.Drawing.Size(165, 22)
        Me.mnuStatusBar.Text = "状态栏(&B)"
        '
        'mnuViewSeparator1
        '
        Me.mnuViewSeparator1.Name = "mnuViewSeparator1"
        Me.mnuViewSeparator1.Size = New System.Drawing.Size(162, 6)
        '
        'mnuLargeIcon
        '
        Me.mnuLargeIcon.Name = "mnuLargeIcon"
        Me.mnuLargeIcon.Size = New System.Drawing.Size(165, 22)
        Me.mnuLargeIcon.Text = "大图标(&N)"
        '
        'mnuSmallIcon
        '
        Me.mnuSmallIcon.Name = "mnuSmallIcon"
        Me.mnuSmallIcon.Size = New System.Drawing.Size(165, 22)
        Me.mnuSmallIcon.Text = "小图标(&S)"
        '
        'mnuDetails
        '
        Me.mnuDetails.Name = "mnuDetails"
        Me.mnuDetails.Size = New System.Drawing.Size(165, 22)
        Me.mnuDetails.Text = "详细信息(&D)"
        '
        'mnuViewSeparator2
        '
        Me.mnuViewSeparator2.Name = "mnuViewSeparator2"
        Me.mnuViewSeparator2.Size = New System.Drawing.Size(162, 6)
        '
        'mnuTopMost
        '
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Size = New System.Drawing.Size(165, 22)
        Me.mnuTopMost.Text = "前端显示(&A)"
        '
        'mnuLoginMinimize
        '
        Me.mnuLoginMinimize.CheckOnClick = True
        Me.mnuLoginMinimize.Name = "mnuLoginMinimize"
        Me.mnuLoginMinimize.Size = New System.Drawing.Size(165, 22)
        Me.mnuLoginMinimize.Text = "登录时最小化(&M)"
        '
        'mnuMinimizedHide
        '
        Me.mnuMinimizedHide.CheckOnClick = True
        Me.mnuMinimizedHide.Name = "mnuMinimizedHide"
        Me.mnuMinimizedHide.Size = New System.Drawing.Size(165, 22)
        Me.mnuMinimizedHide.Text = "最小化时隐藏(&H)"
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExternalTools, Me.mnuToolSeparator1, Me.mnuOption})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Size = New System.Drawing.Size(61, 20)
        Me.mnuTool.Text = "工具(&T)"
        '
        'mnuExternalTools
        '
        Me.mnuExternalTools.Name = "mnuExternalTools"
        Me.mnuExternalTools.Size = New System.Drawing.Size(151, 22)
        Me.mnuExternalTools.Text = "外部工具(&E)..."
        '
        'mnuToolSeparator1
        '
        Me.mnuToolSeparator1.Name = "mnuToolSeparator1"
        Me.mnuToolSeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'mnuOption
        '
        Me.mnuOption.Name = "mnuOption"
        Me.mnuOption.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOption.Size = New System.Drawing.Size(171, 22)
        Me.mnuOption.Text = "选项(&O)..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpDocument, Me.mnuHelpSeparator1, Me.mnuGotoQZone, Me.mnuMailto, Me.mnuUpdate, Me.mnuHelpSeparator2, Me.mnuRegister, Me.mnuHelpSeparator3, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(61, 20)
        Me.mnuHelp.Text = "帮助(&H)"
        '
        'mnuHelpDocument
        '
        Me.mnuHelpDocument.Name = "mnuHelpDocument"
        Me.mnuHelpDocument.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpDocument.Size = New System.Drawing.Size(206, 22)
        Me.mnuHelpDocument.Text = "帮助文档(&H)"
        '
        'mnuHelpSeparator1
        '
        Me.mnuHelpSeparator1.Name = "mnuHelpSeparator1"
        Me.mnuHelpSeparator1.Size = New System.Drawing.Size(203, 6)
        '
        'mnuGotoQZone
        '
        Me.mnuGotoQZone.Name = "mnuGotoQZone"
        Me.mnuGotoQZone.Size = New System.Drawing.Size(206, 22)
        Me.mnuGotoQZone.Text = "作者空间(&Z)"
        '
        'mnuMailto
        '
        Me.mnuMailto.Name = "mnuMailto"
        Me.mnuMailto.Size = New System.Drawing.Size(206, 22)
        Me.mnuMailto.Text = "联系信箱(&M)"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Size = New System.Drawing.Size(206, 22)
        Me.mnuUpdate.Text = "检查更新(&U)"
        '
        'mnuHelpSeparator2
        '
        Me.mnuHelpSeparator2.Name = "mnuHelpSeparator2"
        Me.mnuHelpSeparator2.Size = New System.Drawing.Size(203, 6)
        '
        'mnuRegister
        '
        Me.mnuRegister.Name = "mnuRegister"
        Me.mnuRegister.Size = New System.Drawing.Size(206, 22)
        Me.mnuRegister.Text = "产品注册(&R)..."
        '
        'mnuHelpSeparator3
        '
        Me.mnuHelpSeparator3.Name = "mnuHelpSeparator3"
        Me.mnuHelpSeparator3.Size = New System.Drawing.Size(203, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(206, 22)
        Me.mnuAbout.Text = "关于 QQ2009 登录器(&A)"
        '
        'barTool
        '
        Me.barTool.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.barTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLogin, Me.tsToolBarSeparator1, Me.tsbAddAccount, Me.tsbDeleteAccount, Me.tsbEditAccount, Me.tsToolBarSeparator2, Me.tsbCopyAccount, Me.tsbCopyNickName, Me.tsToolBarSeparator3, Me.tsbView, Me.tsbTopMost, Me.tsToolBarSeparator4})
        Me.barTool.Location = New System.Drawing.Point(0, 24)
        Me.barTool.Name = "barTool"
        Me.barTool.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.barTool.Size = New System.Drawing.Size(472, 25)
        Me.barTool.TabIndex = 1
        '
        'tsbLogin
        '
        Me.tsbLogin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLogin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmLoginQQ, Me.tsmLoginQZone, Me.tsmLoginQQAndQZone, Me.tsmLoginCustom})
        Me.tsbLogin.Enabled = False
        Me.tsbLogin.Image = CType(resources.GetObject("tsbLogin.Image"), System.Drawing.Image)
        Me.tsbLogin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLogin.Name = "tsbLogin"
        Me.tsbLogin.Size = New System.Drawing.Size(32, 22)
        Me.tsbLogin.Text = "登录 QQ"
        '
        'tsmLoginQQ
        '
        Me.tsmLoginQQ.Image = CType(resources.GetObject("tsmLoginQQ.Image"), System.Drawing.Image)
        Me.tsmLoginQQ.Name = "tsmLoginQQ"
        Me.tsmLoginQQ.Size = New System.Drawing.Size(188, 22)
        Me.tsmLoginQQ.Text = "登录 QQ(&Q)"
        '
        'tsmLoginQZone
        '
        Me.tsmLoginQZone.Image = CType(resources.GetObject("tsmLoginQZone.Image"), System.Drawing.Image)
        Me.tsmLoginQZone.Name = "tsmLoginQZone"
        Me.tsmLoginQZone.Size = New System.Drawing.Size(188, 22)
        Me.tsmLoginQZone.Text = "登录空间(&Z)"
        '
        'tsmLoginQQAndQZone
        '
        Me.tsmLoginQQAndQZone.Image = CType(resources.GetObject("tsmLoginQQAndQZone.Image"), System.Drawing.Image)
        Me.tsmLoginQQAndQZone.Name = "tsmLoginQQAndQZone"
        Me.tsmLoginQQAndQZone.Size = New System.Drawing.Size(188, 22)
        Me.tsmLoginQQAndQZone.Text = "登录 QQ 和空间(&B)"
        '
        'tsmLoginCustom
        '
        Me.tsmLoginCustom.Image = CType(resources.GetObject("tsmLoginCustom.Image"), System.Drawing.Image)
        Me.tsmLoginCustom.Name = "tsmLoginCustom"
        Me.tsmLoginCustom.Size = New System.Drawing.Size(188, 22)
        Me.tsmLoginCustom.Text = "自定义登录模式(&U)..."
        '
        'tsToolBarSeparator1
        '
        Me.tsToolBarSeparator1.Name = "tsToolBarSeparator1"
        Me.tsToolBarSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbAddAccount
        '
        Me.tsbAddAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddAccount.Image = CType(resources.GetObject("tsbAddAccount.Image"), System.Drawing.Image)
        Me.tsbAddAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddAccount.Name = "tsbAddAccount"
        Me.tsbAddAccount.Size = New System.Drawing.Size(23, 22)
        Me.tsbAddAccount.Text = "添加帐号"
        '
        'tsbDeleteAccount
        '
        Me.tsbDeleteAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteAccount.Enabled = False
        Me.tsbDeleteAccount.Image = CType(resources.GetObject("tsbDeleteAccount.Image"), System.Drawing.Image)
        Me.tsbDeleteAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteAccount.Name = "tsbDeleteAccount"
        Me.tsbDeleteAccount.Size = New System.Drawing.Size(23, 22)
        Me.tsbDeleteAccount.Text = "删除帐号"
        '
        'tsbEditAccount
        '
        Me.tsbEditAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditAccount.Enabled = False
        Me.tsbEditAccount.Image = CType(resources.GetObject("tsbEditAccount.Image"), System.Drawing.Image)
        Me.tsbEditAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditAccount.Name = "tsbEditAccount"
        Me.tsbEditAccount.Size = New System.Drawing.Size(23, 22)
        Me.tsbEditAccount.Text = "编辑帐号"
        '
        'tsToolBarSeparator2
        '
        Me.tsToolBarSeparator2.Name = "tsToolBarSeparator2"
        Me.tsToolBarSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCopyAccount
        '
        Me.tsbCopyAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCopyAccount.Enabled = False
        Me.tsbCopyAccount.Image = CType(resources.GetObject("tsbCopyAccount.Image"), System.Drawing.Image)
        Me.tsbCopyAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopyAccount.Name = "tsbCopyAccount"
        Me.tsbCopyAccount.Size = New System.Drawing.Size(23, 22)
        Me.tsbCopyAccount.Text = "复制帐号"
        '
        'tsbCopyNickName
        '
        Me.tsbCopyNickName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCopyNickName.Enabled = False
        Me.tsbCopyNickName.Image = CType(resources.GetObject("tsbCopyNickName.Image"), System.Drawing.Image)
        Me.tsbCopyNickName.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopyNickName.Name = "tsbCopyNickName"
        Me.tsbCopyNickName.Size = New System.Drawing.Size(23, 22)
        Me.tsbCopyNickName.Text = "复制昵称"
        '
        'tsToolBarSeparator3
        '
        Me.tsToolBarSeparator3.Name = "tsToolBarSeparator3"
        Me.tsToolBarSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbView
        '
        Me.tsbView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmLargeIcon, Me.tsmSmallIcon, Me.tsmDetails})
        Me.tsbView.Image = CType(resources.GetObject("tsbView.Image"), System.Drawing.Image)
        Me.tsbView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbView.Name = "tsbView"
        Me.tsbView.Size = New System.Drawing.Size(29, 22)
        Me.tsbView.Text = "视图"
        '
        'tsmLargeIcon
        '
        Me.tsmLargeIcon.Name = "tsmLargeIcon"
        Me.tsmLargeIcon.Size = New System.Drawing.Size(140, 22)
        Me.tsmLargeIcon.Text = "大图标(&N)"
        '
        'tsmSmallIcon
        '
        Me.tsmSmallIcon.Name = "tsmSmallIcon"
        Me.tsmSmallIcon.Size = New System.Drawing.Size(140, 22)
        Me.tsmSmallIcon.Text = "小图标(&S)"
        '
        'tsmDetails
        '
        Me.tsmDetails.Name = "tsmDetails"
        Me.tsmDetails.Size = New System.Drawing.Size(140, 22)
        Me.tsmDetails.Text = "详细信息(&D)"
        '
        'tsbTopMost
        '
        Me.tsbTopMost.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTopMost.Image = CType(resources.GetObject("tsbTopMost.Image"), System.Drawing.Image)
        Me.tsbTopMost.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTopMost.Name = "tsbTopMost"
        Me.tsbTopMost.Size = New System.Drawing.Size(23, 22)
        Me.tsbTopMost.Text = "前端显示"
        '
        'tsToolBarSeparator4
        '
        Me.tsToolBarSeparator4.Name = "tsToolBarSeparator4"
        Me.tsToolBarSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'barStatus
        '
        Me.barStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labInformation, Me.tsStatusBarSeparator1, Me.labErrorReport, Me.tsStatusBarSeparator2, Me.labCapsLock})
        Me.barStatus.Location = New System.Drawing.Point(0, 303)
        Me.barStatus.Name = "barStatus"
        Me.barStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.barStatus.ShowItemToolTips = True
        Me.barStatus.Size = New System.Drawing.Size(472, 23)
        Me.barStatus.TabIndex = 2
        '
        'labInformation
        '
        Me.labInformation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.labInformation.Name = "labInformation"
        Me.labInformation.Size = New System.Drawing.Size(334, 18)
        Me.labInformation.Spring = True
        Me.labInformation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsStatusBarSeparator1
        '
        Me.tsStatusBarSeparator1.Name = "tsStatusBarSeparator1"
        Me.tsStatusBarSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'labErrorReport
        '
        Me.labErrorReport.Enabled = False
        Me.labErrorReport.Image = CType(resources.GetObject("labErrorReport.Image"), System.Drawing.Image)
        Me.labErrorReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.labErrorReport.Name = "labErrorReport"
        Me.labErrorReport.Size = New System.Drawing.Size(75, 21)
        Me.labErrorReport.Text = "错误报告"
        Me.labErrorReport.ToolTipText = "查看帐号登录失败的原因"
        '
        'tsStatusBarSeparator2
        '
        Me.tsStatusBarSeparator2.Name = "tsStatusBarSeparator2"
        Me.tsStatusBarSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'labCapsLock
        '
        Me.labCapsLock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.labCapsLock.Enabled = False
        Me.labCapsLock.Name = "labCapsLock"
        Me.labCapsLock.Size = New System.Drawing.Size(36, 18)
        Me.labCapsLock.Text = "CAPS"
        '
        'lvAccounts
        '
        Me.lvAccounts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chNickname, Me.chAccount, Me.chLastLoginTime})
        Me.lvAccounts.ContextMenuStrip = Me.cmAccounts
        Me.lvAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvAccounts.FullRowSelect = True
        Me.lvAccounts.GridLines = True
        Me.lvAccounts.HideSelection = False
        Me.lvAccounts.LargeImageList = Me.imgLarge
        Me.lvAccounts.Location = New System.Drawing.Point(0, 49)
        Me.lvAccounts.Name = "lvAccounts"
        Me.lvAccounts.Size = New System.Drawing.Size(472, 254)
        Me.lvAccounts.SmallImageList = Me.imgSmall
        Me.lvAccounts.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvAccounts.TabIndex = 3
        Me.lvAccounts.UseCompatibleStateImageBehavior = False
        Me.lvAccounts.View = System.Windows.Forms.View.Details
        '
        'chNickname
        '
        Me.chNickname.Text = "昵称"
        Me.chNickname.Width = 140
        '
        'chAccount
        '
        Me.chAccount.Text = "帐号"
        Me.chAccount.Width = 75
        '
        'chLastLoginTime
        '
        Me.chLastLoginTime.Text = "最后登录时间"
        Me.chLastLoginTime.Width = 110
        '
        'cmAccounts
        '
        Me.cmAccounts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmLoginQQ, Me.cmLoginQZone, Me.cmLoginQQAndQZone, Me.cmLoginCustom, Me.cmExitQQ, Me.cmAccountsSeparator1, Me.cmAddAccount, Me.cmDeleteAccount, Me.cmEditAccount, Me.cmAccountsSeparator2, Me.cmAccountFlags, Me.cmAccountsSeparator3, Me.cmCopyAccount, Me.cmCopyNickName})
        Me.cmAccounts.Name = "cmAccounts"
        Me.cmAccounts.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmAccounts.Size = New System.Drawing.Size(189, 264)
        '
        'cmLoginQQ
        '
        Me.cmLoginQQ.Enabled = False
        Me.cmLoginQQ.Image = CType(resources.GetObject("cmLoginQQ.Image"), System.Drawing.Image)
        Me.cmLoginQQ.Name = "cmLoginQQ"
        Me.cmLoginQQ.Size = New System.Drawing.Size(188, 22)
        Me.cmLoginQQ.Text = "登录 QQ(&Q)"
        '
        'cmLoginQZone
        '
        Me.cmLoginQZone.Enabled = False
        Me.cmLoginQZone.Image = CType(resources.GetObject("cmLoginQZone.Image"), System.Drawing.Image)
        Me.cmLoginQZone.Name = "cmLoginQZone"
        Me.cmLoginQZone.Size = New System.Drawing.Size(188, 22)
        Me.cmLoginQZone.Text = "登录空间(&Z)"
        '
        'cmLoginQQAndQZone
        '
        Me.cmLoginQQAndQZone.Enabled = False
        Me.cmLoginQQAndQZone.Image = CType(resources.GetObject("cmLoginQQAndQZone.Image"), System.Drawing.Image)
        Me.cmLoginQQAndQZone.Name = "cmLoginQQAndQZone"
        Me.cmLoginQQAndQZone.Size = New System.Drawing.Size(188, 22)
        Me.cmLoginQQAndQZone.Text = "登录 QQ 和空间(&B)"
        '
        'cmLoginCustom
        '
        Me.cmLoginCustom.Enabled = False
        Me.cmLoginCustom.Image = CType(resources.GetObject("cmLoginCustom.Image"), System.Drawing.Image)
        Me.cmLoginCustom.Name = "cmLoginCustom"
        Me.cmLoginCustom.Size = New System.Drawing.Size(188, 22)
        Me.cmLoginCustom.Text = "自定义登录模式(&U)..."
        '
        'cmExitQQ
        '
        Me.cmExitQQ.Enabled = False
        Me.cmExitQQ.Image = CType(resources.GetObject("cmExitQQ.Image"), System.Drawing.Image)
        Me.cmExitQQ.Name = "cmExitQQ"
        Me.cmExitQQ.Size = New System.Drawing.Size(188, 22)
        Me.cmExitQQ.Text = "退出 QQ(&T)"
        '
        'cmAccountsSeparator1
        '
        Me.cmAccountsSeparator1.Name = "cmAccountsSeparator1"
        Me.cmAccountsSeparator1.Size = New System.Drawing.Size(185, 6)
        '
        'cmAddAccount
        '
        Me.cmAddAccount.Image = CType(resources.GetObject("cmAddAccount.Image"), System.Drawing.Image)
        Me.cmAddAccount.Name = "cmAddAccount"
        Me.cmAddAccount.Size = New System.Drawing.Size(188, 22)
        Me.cmAddAccount.Text = "添加帐号(&A)..."
        '
        'cmDeleteAccount
        '
        Me.cmDeleteAccount.Enabled = False
        Me.cmDeleteAccount.Image = CType(resources.GetObject("cmDeleteAccount.Image"), System.Drawing.Image)
        Me.cmDeleteAccount.Name = "cmDeleteAccount"
        Me.cmDeleteAccount.ShortcutKeyDisplayString = "Delete"
        Me.cmDeleteAccount.Size = New System.Drawing.Size(188, 22)
        Me.cmDeleteAccount.Text = "删除帐号(&D)"
        '
        'cmEditAccount
        '
        Me.cmEditAccount.Enabled = False
        Me.cmEditAccount.Image = CType(resources.GetObject("cmEditAccount.Image"), System.Drawing.Image)
        Me.cmEditAccount.Name = "cmEditAccount"
        Me.cmEditAccount.Size = New System.Drawing.Size(188, 22)
        Me.cmEditAccount.Text = "编辑帐号(&E)..."
        '
        'cmAccountsSeparator2
        '
        Me.cmAccountsSeparator2.Name = "cmAccountsSeparator2"
        Me.cmAccountsSeparator2.Size = New System.Drawing.Size(185, 6)
        '
        'cmAccountFlags
        '
        Me.cmAccountFlags.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmAccountFlag0, Me.cmAccountFlag1, Me.cmAccountFlag2, Me.cmAccountFlag3, Me.cmAccountFlag4, Me.cmAccountFlagsSeparator1, Me.cmAccountFlag5, Me.cmAccountFlag6, Me.cmAccountFlag7, Me.cmAccountFlag8, Me.cmAccountFlag9, Me.cmAccountFlagsSeparator2, Me.cmResetAccountFlags})
        Me.cmAccountFlags.Enabled = False
        Me.cmAccountFlags.Name = "cmAccountFlags"
        Me.cmAccountFlags.Size = New System.Drawing.Size(188, 22)
        Me.cmAccountFlags.Text = "帐号标记(&F)"
        '
        'cmAccountFlag0
        '
        Me.cmAccountFlag0.Name = "cmAccountFlag0"
        Me.cmAccountFlag0.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag0.Text = "<标记&0>"
        '
        'cmAccountFlag1
        '
        Me.cmAccountFlag1.Name = "cmAccountFlag1"
        Me.cmAccountFlag1.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag1.Text = "<标记&1>"
        '
        'cmAccountFlag2
        '
        Me.cmAccountFlag2.Name = "cmAccountFlag2"
        Me.cmAccountFlag2.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag2.Text = "<标记&2>"
        '
        'cmAccountFlag3
        '
        Me.cmAccountFlag3.Name = "cmAccountFlag3"
        Me.cmAccountFlag3.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag3.Text = "<标记&3>"
        '
        'cmAccountFlag4
        '
        Me.cmAccountFlag4.Name = "cmAccountFlag4"
        Me.cmAccountFlag4.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag4.Text = "<标记&4>"
        '
        'cmAccountFlagsSeparator1
        '
        Me.cmAccountFlagsSeparator1.Name = "cmAccountFlagsSeparator1"
        Me.cmAccountFlagsSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'cmAccountFlag5
        '
        Me.cmAccountFlag5.Name = "cmAccountFlag5"
        Me.cmAccountFlag5.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag5.Text = "<标记&5>"
        '
        'cmAccountFlag6
        '
        Me.cmAccountFlag6.Name = "cmAccountFlag6"
        Me.cmAccountFlag6.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag6.Text = "<标记&6>"
        '
        'cmAccountFlag7
        '
        Me.cmAccountFlag7.Name = "cmAccountFlag7"
        Me.cmAccountFlag7.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag7.Text = "<标记&7>"
        '
        'cmAccountFlag8
        '
        Me.cmAccountFlag8.Name = "cmAccountFlag8"
        Me.cmAccountFlag8.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag8.Text = "<标记&8>"
        '
        'cmAccountFlag9
        '
        Me.cmAccountFlag9.Name = "cmAccountFlag9"
        Me.cmAccountFlag9.Size = New System.Drawing.Size(163, 22)
        Me.cmAccountFlag9.Text = "<标记&9>"
        '
        'cmAccountFlagsSeparator2
        '
        Me.cmAccountFlagsSeparator2.Name = "cmAccountFlagsSeparator2"
        Me.cmAccountFlagsSeparator2.Size = New System.Drawing.Size(160, 6)
        '
        'cmResetAccountFlags
        '
        Me.cmResetAccountFlags.Name = "cmResetAccountFlags"
        Me.cmResetAccountFlags.Size = New System.Drawing.Size(163, 22)
        Me.cmResetAccountFlags.Text = "重置标记状态(&R)"
        '
        'cmAccountsSeparator3
        '
        Me.cmAccountsSeparator3.Name = "cmAccountsSeparator3"
        Me.cmAccountsSeparator3.Size = New System.Drawing.Size(185, 6)
        '
        'cmCopyAccount
        '
        Me.cmCopyAccount.Enabled = False
        Me.cmCopyAccount.Image = CType(resources.GetObject("cmCopyAccount.Image"), System.Drawing.Image)
        Me.cmCopyAccount.Name = "cmCopyAccount"
        Me.cmCopyAccount.Size = New System.Drawing.Size(188, 22)
        Me.cmCopyAccount.Text = "复制帐号(&C)"
        '
        'cmCopyNickName
        '
        Me.cmCopyNickName.Enabled = False
        Me.cmCopyNickName.Image = CType(resources.GetObject("cmCopyNickName.Image"), System.Drawing.Image)
        Me.cmCopyNickName.Name = "cmCopyNickName"
        Me.cmCopyNickName.Size = New System.Drawing.Size(188, 22)
        Me.cmCopyNickName.Text = "复制昵称(&N)"
        '
        'imgLarge
        '
        Me.imgLarge.ImageStream = CType(resources.GetObject("imgLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLarge.Images.SetKeyName(0, "Offline")
        Me.imgLarge.Images.SetKeyName(1, "Online")
        '
        'imgSmall
        '
        Me.imgSmall.ImageStream = CType(resources.GetObject("imgSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSmall.Images.SetKeyName(0, "Offline")
        Me.imgSmall.Images.SetKeyName(1, "Online")
        Me.imgSmall.Images.SetKeyName(2, "QQ")
        Me.imgSmall.Images.SetKeyName(3, "QZone")
        '
        'cboSearch
        '
        Me.cboSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cboSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboSearch.FormattingEnabled = True
        Me.cboSearch.Location = New System.Drawing.Point(224, 26)
        Me.cboSearch.Name = "cboSearch"
        Me.cboSearch.Size = New System.Drawing.Size(247, 20)
        Me.cboSearch.TabIndex = 4
        '
        'labSearchPrompt
        '
        Me.labSearchPrompt.AutoSize = True
        Me.labSearchPrompt.BackColor = System.Drawing.SystemColors.Window
        Me.labSearchPrompt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labSearchPrompt.ForeColor = System.Drawing.Color.Silver
        Me.labSearchPrompt.Location = New System.Drawing.Point(226, 30)
        Me.labSearchPrompt.Name = "labSearchPrompt"
        Me.labSearchPrompt.Size = New System.Drawing.Size(101, 12)
        Me.labSearchPrompt.TabIndex = 5
        Me.labSearchPrompt.Text = "键入要搜索的内容"
        '
        'tmrStatus
        '
        Me.tmrStatus.Enabled = True
        '
        'niTray
        '
        Me.niTray.Icon = CType(resources.GetObject("niTray.Icon"), System.Drawing.Icon)
        Me.niTray.Text = "QQ2009 登录器 - (未登录)"
        '
        'imgGeneric
        '
        Me.imgGeneric.ImageStream = CType(resources.GetObject("imgGeneric.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgGeneric.TransparentColor = System.Drawing.Color.Transparent
        Me.imgGeneric.Images.SetKeyName(0, "TopMostOFF")
        Me.imgGeneric.Images.SetKeyName(1, "TopMostON")
        '
        'cmTray
        '
        Me.cmTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmShowMain, Me.cmTraySeparator1, Me.cmExit})
        Me.cmTray.Name = "cmTray"
        Me.cmTray.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmTray.Size = New System.Drawing.Size(152, 54)
        '
        'cmShowMain
        '
        Me.cmShowMain.Name = "cmShowMain"
        Me.cmShowMain.Size = New System.Drawing.Size(151, 22)
        Me.cmShowMain.Text = "显示主窗口(&S)"
        '
        'cmTraySeparator1
        '
        Me.cmTraySeparator1.Name = "cmTraySeparator1"
        Me.cmTraySeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'cmExit
        '
        Me.cmExit.Name = "cmExit"
        Me.cmExit.Size = New System.Drawing.Size(151, 22)
        Me.cmExit.Text = "退出(&X)"
        '
        'ttToolTip
        '
        Me.ttToolTip.AutoPopDelay = 15000
        Me.ttToolTip.InitialDelay = 500
        Me.ttToolTip.ReshowDelay = 100
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 326)
        Me.Controls.Add(Me.labSearchPrompt)
        Me.Controls.Add(Me.cboSearch)
        Me.Controls.Add(Me.lvAccounts)
        Me.Controls.Add(Me.barStatus)
        Me.Controls.Add(Me.barTool)
        Me.Controls.Add(Me.mnuMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(360, 270)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QQ2009 登录器 - (未注册)"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.barTool.ResumeLayout(False)
        Me.barTool.PerformLayout()
        Me.barStatus.ResumeLayout(False)
        Me.barStatus.PerformLayout()
        Me.cmAccounts.ResumeLayout(False)
        Me.cmTray.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
