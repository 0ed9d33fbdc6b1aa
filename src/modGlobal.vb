Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' 全局类型、设置、密钥、登录引擎和辅助函数
''' </summary>
Public Module modGlobal

#Region "类型"

    ''' <summary>
    ''' 登录状态，顺序与各状态下拉框一致（SelectedIndex 即为取值）
    ''' </summary>
    Public Enum QQStatus
        None
        Online
        QMe
        Away
        Busy
        DoNotDisturb
        Invisible
    End Enum

    Public Enum QQLoginMode
        QQ = 0
        QZone = 1
        QQAndQZone = 2
        Custom = 3
    End Enum

    <Flags()> _
    Public Enum QQLoginFailReason
        None = 0
        Security = 1
        Prompt = 2
        Application = 4
        Process = 8
    End Enum

    ''' <summary>
    ''' QQ 版本，顺序与选项窗口的版本下拉框一致
    ''' </summary>
    Public Enum QQVersions
        QQ2009
        QQ2009SP1
        QQ2009SP2
        QQ2009SP3
        QQ2009SP4
        QQ2009SP5
        QQ2009SP6
        QQ2010Beta
    End Enum

    Public Enum ExportArea
        Selected
        All
    End Enum

    Public Enum SoundTypes
        QQExited
    End Enum

    ''' <summary>
    ''' 一次登录的结果；自定义登录的副本与列表中的帐号共用同一个对象
    ''' </summary>
    Public Class QQLoginInfo
        Public Process As Process
        Public MainWindow As IntPtr
        Public Result As Boolean
        Public FailReason As QQLoginFailReason
    End Class

    Public Class QQAccount
        Public Account As String
        Public Password As String
        Public Nickname As String
        Public Remark As String
        Public LastLoginTime As String = String.Empty
        Public Status As QQStatus
        ''' <summary>
        ''' 0-4 为标记，5 为颜色序号
        ''' </summary>
        Public FlagsState As Byte() = New Byte(5) {}
        Public LoginInfo As New QQLoginInfo
    End Class

    Public Function QQStatusString(ByVal Status As QQStatus) As String
        Return Choose(Status + 1, "(默认)", "我在线上", "Q我吧", "离开", "忙碌", "请勿打扰", "隐身")
    End Function

#End Region

#Region "设置"

    Public HasAdminLogin As Boolean
    Public AdminPassword As String = String.Empty
    Public AdminPasswordKey As Byte() = New Byte(31) {}

    ''' <summary>
    ''' 本程序固定的密钥：SystemKey 加密管理员口令，StorageKey 加密备份文件
    ''' </summary>
    Public SystemKey As Byte() = { _
        &H51, &H51, &H32, &H30, &H30, &H39, &H4C, &H6F, &H67, &H69, &H6E, &H53, &H79, &H73, &H74, &H65, _
        &H6D, &H4B, &H65, &H79, &H2D, &H53, &H6F, &H75, &H6C, &H2D, &H32, &H30, &H30, &H39, &H2D, &H31}
    Public StorageKey As Byte() = { _
        &H51, &H51, &H32, &H30, &H30, &H39, &H4C, &H6F, &H67, &H69, &H6E, &H53, &H74, &H6F, &H72, &H61, _
        &H67, &H65, &H4B, &H65, &H79, &H2D, &H53, &H6F, &H75, &H6C, &H2D, &H32, &H30, &H30, &H39, &H32}
    Public GeneralIV As Byte() = { _
        &H51, &H51, &H32, &H30, &H30, &H39, &H47, &H65, &H6E, &H65, &H72, &H61, &H6C, &H49, &H56, &H21}

    Public FlagNames() As String = {"<标记&0>", "<标记&1>", "<标记&2>", "<标记&3>", "<标记&4>", _
                                    "<标记&5>", "<标记&6>", "<标记&7>", "<标记&8>", "<标记&9>"}
    Public QQPath As String = String.Empty
    Public QQVersion As QQVersions
    Public AutoRun As Boolean
    Public EnableSound As Boolean
    Public AutoExit As Boolean
    Public AutoExitPrompt As Boolean = True
    Public TempCustomLoginMode As QQLoginMode
    Public TempCustomLoginStatus As QQStatus
    Public FixedCustomLoginMode As QQLoginMode
    Public FixedCustomLoginStatus As QQStatus
    ''' <summary>
    ''' 上次整理工作集的时间
    ''' </summary>
    Public LastWorkingSetTrim As Date

#End Region

#Region "Windows API"

    Public Declare Unicode Sub SwitchToThisWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal fAltTab As Boolean)
    Public Declare Unicode Function PostMessageW Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
    Public Declare Unicode Function FindWindowW Lib "user32" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Public Declare Function SetProcessWorkingSetSize Lib "kernel32" (ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As IntPtr, ByVal dwMaximumWorkingSetSize As IntPtr) As Boolean

#End Region

#Region "辅助函数"

    Public Sub PlaySound(ByVal Sound As SoundTypes)
        On Error Resume Next
        If EnableSound Then
            Select Case Sound
                Case SoundTypes.QQExited
                    My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' 按字节顺序标记判断文本文件的编码，没有标记时为系统默认编码
    ''' </summary>
    Public Function GetFileEncoding(ByVal FileName As String) As Encoding
        Dim Head(2) As Byte
        Using Stream As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Stream.Read(Head, 0, 3)
        End Using
        If Head(0) = &HEF AndAlso Head(1) = &HBB AndAlso Head(2) = &HBF Then Return Encoding.UTF8
        If Head(0) = &HFF AndAlso Head(1) = &HFE Then Return Encoding.Unicode
        If Head(0) = &HFE AndAlso Head(1) = &HFF Then Return Encoding.BigEndianUnicode
        Return Encoding.Default
    End Function

    ''' <summary>
    ''' 产品注册校验。可用的注册码不在本程序之中，因此任何注册码都不能通过。
    ''' </summary>
    Public Function ProductRegister(ByVal Code As String) As Boolean
        Return False
    End Function

#End Region

#Region "QQ 安全控件"

    Private SafeEditLock As IO.FileStream

    ''' <summary>
    ''' 独占打开 QQ 目录下的 SafeEdit.dll，使其在本程序运行期间不能被载入
    ''' </summary>
    Public Sub LockQQSafeEdit()
        On Error Resume Next
        UnlockQQSafeEdit()
        Dim FileName As String = IO.Path.Combine(IO.Path.GetDirectoryName(QQPath), "SafeEdit.dll")
        If IO.File.Exists(FileName) Then
            SafeEditLock = New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
        End If
    End Sub

    Public Sub UnlockQQSafeEdit()
        On Error Resume Next
        If SafeEditLock IsNot Nothing Then
            SafeEditLock.Close()
            SafeEditLock = Nothing
        End If
    End Sub

#End Region

#Region "登录引擎"

    Public LoginQueue As New Queue(Of QQAccount)
    Public LoginDequeue As New Queue(Of QQAccount)
    Public LoginCurrent As QQAccount
    Public LoginCancel As Boolean

    ''' <summary>
    ''' 与 LoginQueue 一一对应的登录方式
    ''' </summary>
    Private LoginModes As New Queue(Of QQLoginMode)
    Private LoginStartTime As Date
    Private WithEvents LoginTimer As New Timer With {.Interval = 200}

    ''' <summary>
    ''' 客户端启动后仍在运行这么久即视为已登录
    ''' </summary>
    Private ReadOnly LoginWait As TimeSpan = TimeSpan.FromSeconds(3)

    Public Sub AddLogin(ByVal Items As ListView.SelectedListViewItemCollection, ByVal Mode As QQLoginMode)
        Dim Accounts As New List(Of QQAccount)
        For Each Item As ListViewItem In Items
            Accounts.Add(CType(Item.Tag, QQAccount))
        Next
        AddLogin(Accounts, Mode)
    End Sub

    Public Sub AddLogin(ByVal Accounts As List(Of QQAccount), ByVal Mode As QQLoginMode)
        For Each Account As QQAccount In Accounts
            LoginQueue.Enqueue(Account)
            LoginModes.Enqueue(Mode)
        Next
        If frmMain.mnuLoginMinimize.Checked Then frmMain.WindowState = FormWindowState.Minimized
        LoginTimer.Start()
    End Sub

    Private Sub LoginTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles LoginTimer.Tick
        If LoginCurrent Is Nothing Then
            If LoginCancel Then
                LoginQueue.Clear()
                LoginModes.Clear()
            End If
            If LoginQueue.Count = 0 Then
                LoginTimer.Stop()
                If AutoExit AndAlso Not LoginCancel Then
                    If AutoExitPrompt Then
                        frmAutoExit.Show()
                    Else
                        frmMain.Close()
                    End If
                End If
                Exit Sub
            End If
            LoginCurrent = LoginQueue.Peek()
            LoginCurrent.LoginInfo.Result = False
            LoginCurrent.LoginInfo.FailReason = QQLoginFailReason.None
            LoginStartTime = Now
            If LoginModes.Peek() = QQLoginMode.QZone Then
                LoginEnd(LoginQZone(LoginCurrent))
            ElseIf Not StartQQ(LoginCurrent) Then
                LoginEnd(False)
            End If
        Else
            With LoginCurrent.LoginInfo
                If .Process.HasExited Then
                    .FailReason = QQLoginFailReason.Process
                    LoginEnd(False)
                    Exit Sub
                End If
                .Process.Refresh()
                .MainWindow = .Process.MainWindowHandle
                If .MainWindow <> IntPtr.Zero OrElse Now - LoginStartTime >= LoginWait Then
                    If LoginModes.Peek() = QQLoginMode.QQAndQZone Then
                        LoginEnd(LoginQZone(LoginCurrent))
                    Else
                        LoginEnd(True)
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' 以帐号和密码的 MD5 启动 QQ 客户端
    ''' </summary>
    Private Function StartQQ(ByVal Account As QQAccount) As Boolean
        Dim Arguments As String = "/START QQUIN:" & Account.Account & " PWDHASH:" & _
            Convert.ToBase64String(MD5.Create.ComputeHash(Encoding.Default.GetBytes(Account.Password)))
        If Account.Status <> QQStatus.None Then
            Arguments &= " /STAT:" & Choose(Account.Status, 10, 60, 30, 50, 70, 40)
        End If
        Try
            Account.LoginInfo.Process = Process.Start(New ProcessStartInfo(QQPath, Arguments) With {.UseShellExecute = False})
            Account.LoginInfo.MainWindow = IntPtr.Zero
            Return True
        Catch ex As Exception
            Account.LoginInfo.FailReason = QQLoginFailReason.Application
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 用默认浏览器打开帐号的空间
    ''' </summary>
    Private Function LoginQZone(ByVal Account As QQAccount) As Boolean
        Try
            Process.Start("http://space.example/" & Account.Account)
            Return True
        Catch ex As Exception
            Account.LoginInfo.FailReason = QQLoginFailReason.Application
            Return False
        End Try
    End Function

    Private Sub LoginEnd(ByVal Result As Boolean)
        Dim Account As QQAccount = LoginQueue.Dequeue()
        LoginModes.Dequeue()
        Account.LoginInfo.Result = Result
        If Result Then Account.LastLoginTime = Now.ToString()
        LoginCurrent = Nothing
        LoginDequeue.Enqueue(Account)
    End Sub

    ''' <summary>
    ''' 未处理的异常之后恢复登录状态，使新的登录可以进行
    ''' </summary>
    Public Sub UnhandledExceptionRestore()
        On Error Resume Next
        LoginTimer.Stop()
        LoginQueue.Clear()
        LoginModes.Clear()
        LoginCurrent = Nothing
        LoginCancel = False
    End Sub

    ''' <summary>
    ''' 关闭 QQ 退出时弹出的提示窗口
    ''' </summary>
    Public Sub CloseQuitPromptWindow()
        Dim hWnd As IntPtr = FindWindowW("#32770", "QQ2009")
        If hWnd <> IntPtr.Zero Then PostMessageW(hWnd, &H10, IntPtr.Zero, IntPtr.Zero)
    End Sub

#End Region

#Region "外部工具"

    Public Tools As New List(Of ToolItem)

    ''' <summary>
    ''' 从注册表读入外部工具，并启动自动启动的工具
    ''' </summary>
    Public Sub LoadTools()
        On Error Resume Next
        Tools.Clear()
        Dim RootKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Soul\QQ2009 登录器\External Tools")
        If RootKey Is Nothing Then Exit Sub
        For Each Name As String In RootKey.GetSubKeyNames
            Dim ToolKey As Microsoft.Win32.RegistryKey = RootKey.OpenSubKey(Name)
            Dim Tool As New ToolItem
            Tool.Name = Name
            Tool.Description = CStr(ToolKey.GetValue("Description", String.Empty))
            Tool.FileName = CStr(ToolKey.GetValue("FileName", String.Empty))
            Tool.Arguments = CStr(ToolKey.GetValue("Arguments", String.Empty))
            Tool.StartupType = CType(ToolKey.GetValue("StartupType", ToolStartupType.Manual), ToolStartupType)
            ToolKey.Close()
            Tools.Add(Tool)
            If Tool.StartupType = ToolStartupType.Auto Then Tool.Run()
        Next
        RootKey.Close()
    End Sub

    Public Sub ExitTools()
        On Error Resume Next
        For Each Tool As ToolItem In Tools
            Tool.Stop()
        Next
    End Sub

#End Region

End Module
