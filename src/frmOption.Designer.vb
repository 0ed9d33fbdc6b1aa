<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
        Me.tabPages = New System.Windows.Forms.TabControl
        Me.tabGeneric = New System.Windows.Forms.TabPage
        Me.chkAutoExitPrompt = New System.Windows.Forms.CheckBox
        Me.chkAutoExit = New System.Windows.Forms.CheckBox
        Me.cboQQVersion = New System.Windows.Forms.ComboBox
        Me.labQQVersion = New System.Windows.Forms.Label
        Me.btnLastLoginTimeClear = New System.Windows.Forms.Button
        Me.btnAutoDetect = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtQQPath = New System.Windows.Forms.TextBox
        Me.labQQPath = New System.Windows.Forms.Label
        Me.chkEnableSound = New System.Windows.Forms.CheckBox
        Me.chkAutoRun = New System.Windows.Forms.CheckBox
        Me.tabFlags = New System.Windows.Forms.TabPage
        Me.btnResetFlags = New System.Windows.Forms.Button
        Me.gbRenameFlags = New System.Windows.Forms.GroupBox
        Me.txtFlagName9 = New System.Windows.Forms.TextBox
        Me.labFlag9 = New System.Windows.Forms.Label
        Me.txtFlagName4 = New System.Windows.Forms.TextBox
        Me.labFlag4 = New System.Windows.Forms.Label
        Me.txtFlagName8 = New System.Windows.Forms.TextBox
        Me.labFlag8 = New System.Windows.Forms.Label
        Me.txtFlagName3 = New System.Windows.Forms.TextBox
        Me.labFlag3 = New System.Windows.Forms.Label
        Me.txtFlagName7 = New System.Windows.Forms.TextBox
        Me.labFlag7 = New System.Windows.Forms.Label
        Me.txtFlagName2 = New System.Windows.Forms.TextBox
        Me.labFlag2 = New System.Windows.Forms.Label
        Me.txtFlagName6 = New System.Windows.Forms.TextBox
        Me.labFlag6 = New System.Windows.Forms.Label
        Me.txtFlagName1 = New System.Windows.Forms.TextBox
        Me.labFlag1 = New System.Windows.Forms.Label
        Me.txtFlagName5 = New System.Windows.Forms.TextBox
        Me.labFlag5 = New System.Windows.Forms.Label
        Me.txtFlagName0 = New System.Windows.Forms.TextBox
        Me.labFlag0 = New System.Windows.Forms.Label
        Me.tabSecurity = New System.Windows.Forms.TabPage
        Me.labSecurityPrompt = New System.Windows.Forms.Label
        Me.gbAdminPassword = New System.Windows.Forms.GroupBox
        Me.txtNewPasswordAgain = New QQ2009登录器.PasswordTextBox
        Me.txtNewPassword = New QQ2009登录器.PasswordTextBox
        Me.txtOldPassword = New QQ2009登录器.PasswordTextBox
        Me.labNewPasswordAgain = New System.Windows.Forms.Label
        Me.labNewPassword = New System.Windows.Forms.Label
        Me.labOldPassword = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.tabPages.SuspendLayout()
        Me.tabGeneric.SuspendLayout()
        Me.tabFlags.SuspendLayout()
        Me.gbRenameFlags.SuspendLayout()
        Me.tabSecurity.SuspendLayout()
        Me.gbAdminPassword.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPages
        '
        Me.tabPages.Controls.Add(Me.tabGeneric)
        Me.tabPages.Controls.Add(Me.tabFlags)
        Me.tabPages.Controls.Add(Me.tabSecurity)
        Me.tabPages.Location = New System.Drawing.Point(16, 12)
        Me.tabPages.Name = "tabPages"
        Me.tabPages.SelectedIndex = 0
        Me.tabPages.Size = New System.Drawing.Size(322, 246)
        Me.tabPages.TabIndex = 0
        '
        'tabGeneric
        '
        Me.tabGeneric.Controls.Add(Me.chkAutoExitPrompt)
        Me.tabGeneric.Controls.Add(Me.chkAutoExit)
        Me.tabGeneric.Controls.Add(Me.cboQQVersion)
        Me.tabGeneric.Controls.Add(Me.labQQVersion)
        Me.tabGeneric.Controls.Add(Me.btnLastLoginTimeClear)
        Me.tabGeneric.Controls.Add(Me.btnAutoDetect)
        Me.tabGeneric.Controls.Add(Me.btnBrowse)
        Me.tabGeneric.Controls.Add(Me.txtQQPath)
        Me.tabGeneric.Controls.Add(Me.labQQPath)
        Me.tabGeneric.Controls.Add(Me.chkEnableSound)
        Me.tabGeneric.Controls.Add(Me.chkAutoRun)
        Me.tabGeneric.Location = New System.Drawing.Point(4, 21)
        Me.tabGeneric.Name = "tabGeneric"
        Me.tabGeneric.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneric.Size = New System.Drawing.Size(314, 221)
        Me.tabGeneric.TabIndex = 0
        Me.tabGeneric.Text = "常规"
        Me.tabGeneric.UseVisualStyleBackColor = True
        '
        'chkAutoExitPrompt
        '
        Me.chkAutoExitPrompt.AutoSize = True
        Me.chkAutoExitPrompt.Checked = True
        Me.chkAutoExitPrompt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoExitPrompt.Enabled = False
        Me.chkAutoExitPrompt.Location = New System.Drawing.Point(145, 44)
        Me.chkAutoExitPrompt.Name = "chkAutoExitPrompt"
        Me.chkAutoExitPrompt.Size = New System.Drawing.Size(150, 16)
        Me.chkAutoExitPrompt.TabIndex = 4
        Me.chkAutoExitPrompt.Text = "自动退出时显示提示(&P)"
        Me.chkAutoExitPrompt.UseVisualStyleBackColor = True
        '
        'chkAutoExit
        '
        Me.chkAutoExit.AutoSize = True
        Me.chkAutoExit.Location = New System.Drawing.Point(145, 22)
        Me.chkAutoExit.Name = "chkAutoExit"
        Me.chkAutoExit.Size = New System.Drawing.Size(150, 16)
        Me.chkAutoExit.TabIndex = 3
        Me.chkAutoExit.Text = "完成登录后自动退出(&E)"
        Me.chkAutoExit.UseVisualStyleBackColor = True
        '
        'cboQQVersion
        '
        Me.cboQQVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQQVersion.FormattingEnabled = True
        Me.cboQQVersion.Items.AddRange(New Object() {"QQ2009 正式版(简体)", "QQ2009 正式版 SP1(简体)", "QQ2009 正式版 SP2(简体)", "QQ2009 正式版 SP3(简体)", "QQ2009 正式版 SP4(简体)", "QQ2009 正式版 SP5(简体)", "QQ2009 正式版 SP6(简体)", "QQ2010 Beta/Beta2(简体)"})
        Me.cboQQVersion.Location = New System.Drawing.Point(124, 114)
        Me.cboQQVersion.Name = "cboQQVersion"
        Me.cboQQVersion.Size = New System.Drawing.Size(165, 20)
        Me.cboQQVersion.TabIndex = 7
        '
        'labQQVersion
        '
        Me.labQQVersion.AutoSize = True
        Me.labQQVersion.Location = New System.Drawing.Point(23, 117)
        Me.labQQVersion.Name = "labQQVersion"
        Me.labQQVersion.Size = New System.Drawing.Size(95, 12)
        Me.labQQVersion.TabIndex = 6
        Me.labQQVersion.Text = "QQ 程序版本(&V):"
        '
        'btnLastLoginTimeClear
        '
        Me.btnLastLoginTimeClear.Location = New System.Drawing.Point(25, 74)
        Me.btnLastLoginTimeClear.Name = "btnLastLoginTimeClear"
        Me.btnLastLoginTimeClear.Size = New System.Drawing.Size(264, 23)
        Me.btnLastLoginTimeClear.TabIndex = 5
        Me.btnLastLoginTimeClear.Text = "清除所有帐号的最后登录时间(&C)"
        Me.btnLastLoginTimeClear.UseVisualStyleBackColor = True
        '
        'btnAutoDetect
        '
        Me.btnAutoDetect.Location = New System.Drawing.Point(128, 181)
        Me.btnAutoDetect.Name = "btnAutoDetect"
        Me.btnAutoDetect.Size = New System.Drawing.Size(80, 24)
        Me.btnAutoDetect.TabIndex = 10
        Me.btnAutoDetect.Text = "自动检测(&D)"
        Me.btnAutoDetect.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(214, 181)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 24)
        Me.btnBrowse.TabIndex = 11
        Me.btnBrowse.Text = "浏览(&B)..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtQQPath
        '
        Me.txtQQPath.Location = New System.Drawing.Point(25, 154)
        Me.txtQQPath.Name = "txtQQPath"
        Me.txtQQPath.ReadOnly = True
        Me.txtQQPath.Size = New System.Drawing.Size(264, 21)
        Me.txtQQPath.TabIndex = 9
        Me.txtQQPath.TabStop = False
        '
        'labQQPath
        '
        Me.labQQPath.AutoSize = True
        Me.labQQPath.Location = New System.Drawing.Point(23, 139)
        Me.labQQPath.Name = "labQQPath"
        Me.labQQPath.Size = New System.Drawing.Size(113, 12)
        Me.labQQPath.TabIndex = 8
        Me.labQQPath.Text = "QQ 程序文件的路径:"
        '
        'chkEnableSound
        '
        Me.chkEnableSound.AutoSize = True
        Me.chkEnableSound.Location = New System.Drawing.Point(25, 44)
        Me.chkEnableSound.Name = "chkEnableSound"
        Me.chkEnableSound.Size = New System.Drawing.Size(114, 16)
        Me.chkEnableSound.TabIndex = 2
        Me.chkEnableSound.Text = "启用提示声音(&S)"
        Me.chkEnableSound.UseVisualStyleBackColor = True
        '
        'chkAutoRun
        '
        Me.chkAutoRun.AutoSize = True
        Me.chkAutoRun.Location = New System.Drawing.Point(25, 22)
        Me.chkAutoRun.Name = "chkAutoRun"
        Me.chkAutoRun.Size = New System.Drawing.Size(114, 16)
        Me.chkAutoRun.TabIndex = 1
        Me.chkAutoRun.Text = "开机自动运行(&A)"
        Me.chkAutoRun.UseVisualStyleBackColor = True
        '
        'tabFlags
        '
        Me.tabFlags.Controls.Add(Me.btnResetFlags)
        Me.tabFlags.Controls.Add(Me.gbRenameFlags)
        Me.tabFlags.Location = New System.Drawing.Point(4, 21)
        Me.tabFlags.Name = "tabFlags"
        Me.tabFlags.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFlags.Size = New System.Drawing.Size(314, 221)
        Me.tabFlags.TabIndex = 1
        Me.tabFlags.Text = "标记"
        Me.tabFlags.UseVisualStyleBackColor = True
        '
        'btnResetFlags
        '
        Me.btnResetFlags.Location = New System.Drawing.Point(149, 186)
        Me.btnResetFlags.Name = "btnResetFlags"
        Me.btnResetFlags.Size = New System.Drawing.Size(140, 24)
        Me.btnResetFlags.TabIndex = 33
        Me.btnResetFlags.Text = "重置所有标记状态(&R)"
        Me.btnResetFlags.UseVisualStyleBackColor = True
        '
        'gbRenameFlags
        '
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName9)
        Me.gbRenameFlags.Controls.Add(Me.labFlag9)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName4)
        Me.gbRenameFlags.Controls.Add(Me.labFlag4)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName8)
        Me.gbRenameFlags.Controls.Add(Me.labFlag8)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName3)
        Me.gbRenameFlags.Controls.Add(Me.labFlag3)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName7)
        Me.gbRenameFlags.Controls.Add(Me.labFlag7)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName2)
        Me.gbRenameFlags.Controls.Add(Me.labFlag2)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName6)
        Me.gbRenameFlags.Controls.Add(Me.labFlag6)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName1)
        Me.gbRenameFlags.Controls.Add(Me.labFlag1)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName5)
        Me.gbRenameFlags.Controls.Add(Me.labFlag5)
        Me.gbRenameFlags.Controls.Add(Me.txtFlagName0)
        Me.gbRenameFlags.Controls.Add(Me.labFlag0)
        Me.gbRenameFlags.Location = New System.Drawing.Point(25, 22)
        Me.gbRenameFlags.Name = "gbRenameFlags"
        Me.gbRenameFlags.Size = New System.Drawing.Size(264, 158)
        Me.gbRenameFlags.TabIndex = 12
        Me.gbRenameFlags.TabStop = False
        Me.gbRenameFlags.Text = "标记命名(&N)"
        '
        'txtFlagName9
        '
        Me.txtFlagName9.Location = New System.Drawing.Point(186, 128)
        Me.txtFlagName9.Name = "txtFlagName9"
        Me.txtFlagName9.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName9.TabIndex = 32
        Me.txtFlagName9.Text = "<标记9>"
        '
        'labFlag9
        '
        Me.labFlag9.AutoSize = True
        Me.labFlag9.Location = New System.Drawing.Point(139, 131)
        Me.labFlag9.Name = "labFlag9"
        Me.labFlag9.Size = New System.Drawing.Size(41, 12)
        Me.labFlag9.TabIndex = 31
        Me.labFlag9.Text = "标记&9:"
        '
        'txtFlagName4
        '
        Me.txtFlagName4.Location = New System.Drawing.Point(61, 128)
        Me.txtFlagName4.Name = "txtFlagName4"
        Me.txtFlagName4.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName4.TabIndex = 22
        Me.txtFlagName4.Text = "<标记4>"
        '
        'labFlag4
        '
        Me.labFlag4.AutoSize = True
        Me.labFlag4.Location = New System.Drawing.Point(14, 131)
        Me.labFlag4.Name = "labFlag4"
        Me.labFlag4.Size = New System.Drawing.Size(41, 12)
        Me.labFlag4.TabIndex = 21
        Me.labFlag4.Text = "标记&4:"
        '
        'txtFlagName8
        '
        Me.txtFlagName8.Location = New System.Drawing.Point(186, 101)
        Me.txtFlagName8.Name = "txtFlagName8"
        Me.txtFlagName8.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName8.TabIndex = 30
        Me.txtFlagName8.Text = "<标记8>"
        '
        'labFlag8
        '
        Me.labFlag8.AutoSize = True
        Me.labFlag8.Location = New System.Drawing.Point(139, 104)
        Me.labFlag8.Name = "labFlag8"
        Me.labFlag8.Size = New System.Drawing.Size(41, 12)
        Me.labFlag8.TabIndex = 29
        Me.labFlag8.Text = "标记&8:"
        '
        'txtFlagName3
        '
        Me.txtFlagName3.Location = New System.Drawing.Point(61, 101)
        Me.txtFlagName3.Name = "txtFlagName3"
        Me.txtFlagName3.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName3.TabIndex = 20
        Me.txtFlagName3.Text = "<标记3>"
        '
        'labFlag3
        '
        Me.labFlag3.AutoSize = True
        Me.labFlag3.Location = New System.Drawing.Point(14, 104)
        Me.labFlag3.Name = "labFlag3"
        Me.labFlag3.Size = New System.Drawing.Size(41, 12)
        Me.labFlag3.TabIndex = 19
        Me.labFlag3.Text = "标记&3:"
        '
        'txtFlagName7
        '
        Me.txtFlagName7.Location = New System.Drawing.Point(186, 74)
        Me.txtFlagName7.Name = "txtFlagName7"
        Me.txtFlagName7.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName7.TabIndex = 28
        Me.txtFlagName7.Text = "<标记7>"
        '
        'labFlag7
        '
        Me.labFlag7.AutoSize = True
        Me.labFlag7.Location = New System.Drawing.Point(139, 77)
        Me.labFlag7.Name = "labFlag7"
        Me.labFlag7.Size = New System.Drawing.Size(41, 12)
        Me.labFlag7.TabIndex = 27
        Me.labFlag7.Text = "标记&7:"
        '
        'txtFlagName2
        '
        Me.txtFlagName2.Location = New System.Drawing.Point(61, 74)
        Me.txtFlagName2.Name = "txtFlagName2"
        Me.txtFlagName2.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName2.TabIndex = 18
        Me.txtFlagName2.Text = "<标记2>"
        '
        'labFlag2
        '
        Me.labFlag2.AutoSize = True
        Me.labFlag2.Location = New System.Drawing.Point(14, 77)
        Me.labFlag2.Name = "labFlag2"
        Me.labFlag2.Size = New System.Drawing.Size(41, 12)
        Me.labFlag2.TabIndex = 17
        Me.labFlag2.Text = "标记&2:"
        '
        'txtFlagName6
        '
        Me.txtFlagName6.Location = New System.Drawing.Point(186, 47)
        Me.txtFlagName6.Name = "txtFlagName6"
        Me.txtFlagName6.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName6.TabIndex = 26
        Me.txtFlagName6.Text = "<标记6>"
        '
        'labFlag6
        '
        Me.labFlag6.AutoSize = True
        Me.labFlag6.Location = New System.Drawing.Point(139, 50)
        Me.labFlag6.Name = "labFlag6"
        Me.labFlag6.Size = New System.Drawing.Size(41, 12)
        Me.labFlag6.TabIndex = 25
        Me.labFlag6.Text = "标记&6:"
        '
        'txtFlagName1
        '
        Me.txtFlagName1.Location = New System.Drawing.Point(61, 47)
        Me.txtFlagName1.Name = "txtFlagName1"
        Me.txtFlagName1.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName1.TabIndex = 16
        Me.txtFlagName1.Text = "<标记1>"
        '
        'labFlag1
        '
        Me.labFlag1.AutoSize = True
        Me.labFlag1.Location = New System.Drawing.Point(14, 50)
        Me.labFlag1.Name = "labFlag1"
        Me.labFlag1.Size = New System.Drawing.Size(41, 12)
        Me.labFlag1.TabIndex = 15
        Me.labFlag1.Text = "标记&1:"
        '
        'txtFlagName5
        '
        Me.txtFlagName5.Location = New System.Drawing.Point(186, 20)
        Me.txtFlagName5.Name = "txtFlagName5"
        Me.txtFlagName5.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName5.TabIndex = 24
        Me.txtFlagName5.Text = "<标记5>"
        '
        'labFlag5
        '
        Me.labFlag5.AutoSize = True
        Me.labFlag5.Location = New System.Drawing.Point(139, 23)
        Me.labFlag5.Name = "labFlag5"
        Me.labFlag5.Size = New System.Drawing.Size(41, 12)
        Me.labFlag5.TabIndex = 23
        Me.labFlag5.Text = "标记&5:"
        '
        'txtFlagName0
        '
        Me.txtFlagName0.Location = New System.Drawing.Point(61, 20)
        Me.txtFlagName0.Name = "txtFlagName0"
        Me.txtFlagName0.Size = New System.Drawing.Size(66, 21)
        Me.txtFlagName0.TabIndex = 14
        Me.txtFlagName0.Text = "<标记0>"
        '
        'labFlag0
        '
        Me.labFlag0.AutoSize = True
        Me.labFlag0.Location = New System.Drawing.Point(14, 23)
        Me.labFlag0.Name = "labFlag0"
        Me.labFlag0.Size = New System.Drawing.Size(41, 12)
        Me.labFlag0.TabIndex = 13
        Me.labFlag0.Text = "标记&0:"
        '
        'tabSecurity
        '
        Me.tabSecurity.Controls.Add(Me.labSecurityPrompt)
        Me.tabSecurity.Controls.Add(Me.gbAdminPassword)
        Me.tabSecurity.Location = New System.Drawing.Point(4, 21)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSecurity.Size = New System.Drawing.Size(314, 221)
        Me.tabSecurity.TabIndex = 2
        Me.tabSecurity.Text = "安全"
        Me.tabSecurity.UseVisualStyleBackColor = True
        '
        'labSecurityPrompt
        '
        Me.labSecurityPrompt.AutoSize = True
        Me.labSecurityPrompt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labSecurityPrompt.ForeColor = System.Drawing.Color.Red
        Me.labSecurityPrompt.Location = New System.Drawing.Point(23, 188)
        Me.labSecurityPrompt.Name = "labSecurityPrompt"
        Me.labSecurityPrompt.Size = New System.Drawing.Size(269, 12)
        Me.labSecurityPrompt.TabIndex = 41
        Me.labSecurityPrompt.Text = "提示：设置管理员口令有助于保护您的帐号安全！"
        '
        'gbAdminPassword
        '
        Me.gbAdminPassword.Controls.Add(Me.txtNewPasswordAgain)
        Me.gbAdminPassword.Controls.Add(Me.txtNewPassword)
        Me.gbAdminPassword.Controls.Add(Me.txtOldPassword)
        Me.gbAdminPassword.Controls.Add(Me.labNewPasswordAgain)
        Me.gbAdminPassword.Controls.Add(Me.labNewPassword)
        Me.gbAdminPassword.Controls.Add(Me.labOldPassword)
        Me.gbAdminPassword.Location = New System.Drawing.Point(25, 22)
        Me.gbAdminPassword.Name = "gbAdminPassword"
        Me.gbAdminPassword.Size = New System.Drawing.Size(264, 150)
        Me.gbAdminPassword.TabIndex = 34
        Me.gbAdminPassword.TabStop = False
        Me.gbAdminPassword.Text = "管理员口令(&P)"
        '
        'txtNewPasswordAgain
        '
        Me.txtNewPasswordAgain.ForeColor = System.Drawing.Color.DimGray
        Me.txtNewPasswordAgain.Location = New System.Drawing.Point(34, 113)
        Me.txtNewPasswordAgain.Name = "txtNewPasswordAgain"
        Me.txtNewPasswordAgain.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtNewPasswordAgain.ShortcutsEnabled = False
        Me.txtNewPasswordAgain.Size = New System.Drawing.Size(197, 21)
        Me.txtNewPasswordAgain.TabIndex = 40
        '
        'txtNewPassword
        '
        Me.txtNewPassword.ForeColor = System.Drawing.Color.DimGray
        Me.txtNewPassword.Location = New System.Drawing.Point(34, 74)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtNewPassword.ShortcutsEnabled = False
        Me.txtNewPassword.Size = New System.Drawing.Size(197, 21)
        Me.txtNewPassword.TabIndex = 38
        '
        'txtOldPassword
        '
        Me.txtOldPassword.ForeColor = System.Drawing.Color.DimGray
        Me.txtOldPassword.Location = New System.Drawing.Point(34, 35)
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtOldPassword.ShortcutsEnabled = False
        Me.txtOldPassword.Size = New System.Drawing.Size(197, 21)
        Me.txtOldPassword.TabIndex = 36
        '
        'labNewPasswordAgain
        '
        Me.labNewPasswordAgain.AutoSize = True
        Me.labNewPasswordAgain.Location = New System.Drawing.Point(32, 98)
        Me.labNewPasswordAgain.Name = "labNewPasswordAgain"
        Me.labNewPasswordAgain.Size = New System.Drawing.Size(89, 12)
        Me.labNewPasswordAgain.TabIndex = 39
        Me.labNewPasswordAgain.Text = "确认新口令(&A):"
        '
        'labNewPassword
        '
        Me.labNewPassword.AutoSize = True
        Me.labNewPassword.Location = New System.Drawing.Point(32, 59)
        Me.labNewPassword.Name = "labNewPassword"
        Me.labNewPassword.Size = New System.Drawing.Size(65, 12)
        Me.labNewPassword.TabIndex = 37
        Me.labNewPassword.Text = "新口令(&N):"
        '
        'labOldPassword
        '
        Me.labOldPassword.AutoSize = True
        Me.labOldPassword.Location = New System.Drawing.Point(32, 20)
        Me.labOldPassword.Name = "labOldPassword"
        Me.labOldPassword.Size = New System.Drawing.Size(65, 12)
        Me.labOldPassword.TabIndex = 35
        Me.labOldPassword.Text = "旧口令(&O):"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(278, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 43
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(212, 272)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 24)
        Me.btnOK.TabIndex = 42
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(354, 308)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tabPages)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "选项"
        Me.tabPages.ResumeLayout(False)
        Me.tabGeneric.ResumeLayout(False)
        Me.tabGeneric.PerformLayout()
        Me.tabFlags.ResumeLayout(False)
        Me.gbRenameFlags.ResumeLayout(False)
        Me.gbRenameFlags.PerformLayout()
        Me.tabSecurity.ResumeLayout(False)
        Me.tabSecurity.PerformLayout()
        Me.gbAdminPassword.ResumeLayout(False)
        Me.gbAdminPassword.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabPages As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneric As System.Windows.Forms.TabPage
    Friend WithEvents tabFlags As System.Windows.Forms.TabPage
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtQQPath As System.Windows.Forms.TextBox
    Friend WithEvents labQQPath As System.Windows.Forms.Label
    Friend WithEvents btnAutoDetect As System.Windows.Forms.Button
    Friend WithEvents chkEnableSound As System.Windows.Forms.CheckBox
    Friend WithEvents gbAdminPassword As System.Windows.Forms.GroupBox
    Friend WithEvents labNewPasswordAgain As System.Windows.Forms.Label
    Friend WithEvents labNewPassword As System.Windows.Forms.Label
    Friend WithEvents labOldPassword As System.Windows.Forms.Label
    Friend WithEvents gbRenameFlags As System.Windows.Forms.GroupBox
    Friend WithEvents txtFlagName5 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag5 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName0 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag0 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName9 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag9 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName4 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag4 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName8 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag8 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName3 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag3 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName7 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag7 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName2 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag2 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName6 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag6 As System.Windows.Forms.Label
    Friend WithEvents txtFlagName1 As System.Windows.Forms.TextBox
    Friend WithEvents labFlag1 As System.Windows.Forms.Label
    Friend WithEvents btnResetFlags As System.Windows.Forms.Button
    Friend WithEvents labSecurityPrompt As System.Windows.Forms.Label
    Friend WithEvents btnLastLoginTimeClear As System.Windows.Forms.Button
    Friend WithEvents cboQQVersion As System.Windows.Forms.ComboBox
    Friend WithEvents labQQVersion As System.Windows.Forms.Label
    Friend WithEvents txtOldPassword As PasswordTextBox
    Friend WithEvents txtNewPassword As PasswordTextBox
    Friend WithEvents txtNewPasswordAgain As PasswordTextBox
    Friend WithEvents chkAutoExitPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoExit As System.Windows.Forms.CheckBox
End Class
