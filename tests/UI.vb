Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Runs each test on a thread of its own, where the program's default form instances (kept per
''' thread) start anew, and answers the modal dialogs that the program opens.
''' </summary>
Friend Module UI

    Public Const ProgramKey As String = "SOFTWARE\Soul\QQ2009 登录器"
    Public ReadOnly QQClient As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, _
        "..", "..", "..", "..", "stubs", "QQ", "bin", "Debug", "net48", "QQ.exe"))

    ''' <summary>The program's default form instances, as its own code reaches them.</summary>
    Public ReadOnly Property Forms() As Global.QQ2009登录器.My.MyProject.MyForms
        Get
            Return Global.QQ2009登录器.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The default form instances made so far on this thread.</summary>
    Private Function Made() As IEnumerable(Of Form)
        Return Forms.GetType().GetFields().Select(Function(Field) TryCast(Field.GetValue(Forms), Form)).Where(Function(f) f IsNot Nothing).ToList()
    End Function

    ''' <summary>Texts of the message boxes answered so far.</summary>
    Public Messages As New List(Of String)
    ''' <summary>Types of the dialogs answered so far, in order.</summary>
    Public Dialogs As New List(Of Type)
    Private Answers As New Queue(Of Action(Of Form))
    Private Pending As Boolean
    ''' <summary>Dialogs whose answer is running; a dialog that one of them opens is answered next.</summary>
    Private Acting As New List(Of Form)
    Private AnswerFailure As ExceptionDispatchInfo

    Sub Run(ByVal Body As Action)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Worker As New Thread( _
            Sub()
                Dim Timer As New System.Windows.Forms.Timer With {.Interval = 50}
                Try
                    Reset()
                    AddHandler Timer.Tick, AddressOf AnswerDialog
                    Timer.Start()
                    Body()
                    If AnswerFailure IsNot Nothing Then AnswerFailure.Throw()
                Catch ex As Exception
                    Failure = ExceptionDispatchInfo.Capture(ex)
                Finally
                    Timer.Dispose()
                    For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If TypeOf Open Is frmMain Then
                            For Each Item As ListViewItem In CType(Open, frmMain).lvAccounts.Items
                                Dim Client As Process = CType(Item.Tag, QQAccount).LoginInfo.Process
                                If Client IsNot Nothing AndAlso Not Client.HasExited Then Client.Kill()
                            Next
                        End If
                        Open.Dispose()
                    Next
                    ' Forms made but never shown are disposed too, not left to the finalizer.
                    For Each Open As Form In Made()
                        Open.Dispose()
                    Next
                    Reset()
                End Try
            End Sub)
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.IsBackground = True
        Worker.Start()
        If Not Worker.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The test hangs on a dialog")
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>Puts the program's state and registry key back as on a new machine.</summary>
    Sub Reset()
        Forget()
        Messages.Clear()
        Dialogs.Clear()
        Answers.Clear()
        Pending = False
        Acting.Clear()
        AnswerFailure = Nothing
        Registry.LocalMachine.DeleteSubKeyTree(ProgramKey, False)
        Using RunKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            If RunKey IsNot Nothing Then RunKey.DeleteValue("QQ2009 登录器", False)
        End Using
    End Sub

    ''' <summary>Puts the program's module state back as a new start of the program has it.</summary>
    Sub Forget()
        UnhandledExceptionRestore()
        LoginDequeue.Clear()
        ExitTools()
        Tools.Clear()
        UnlockQQSafeEdit()
        HasAdminLogin = False
        AdminPassword = String.Empty
        AdminPasswordKey = New Byte(31) {}
        QQPath = String.Empty
        QQVersion = QQVersions.QQ2009
        AutoRun = False
        EnableSound = False
        AutoExit = False
        AutoExitPrompt = True
        TempCustomLoginMode = QQLoginMode.QQ
        TempCustomLoginStatus = QQStatus.None
        FixedCustomLoginMode = QQLoginMode.QQ
        FixedCustomLoginStatus = QQStatus.None
        For Index As Integer = 0 To 9
            FlagNames(Index) = "<标记&" & Index & ">"
        Next
    End Sub

    ''' <summary>Queues answers for the next modal dialogs, one each, in the order they open.</summary>
    Sub Answer(ByVal ParamArray Actions() As Action(Of Form))
        For Each Action As Action(Of Form) In Actions
            Answers.Enqueue(Action)
        Next
    End Sub

    Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        If Pending OrElse Answers.Count = 0 Then Exit Sub
        ' A modal loop disables the other windows, so the dialog on top is the enabled one. Mono
        ' leaves a dialog shown a second time out of OpenForms, hence the default instances too.
        Dim Top As Form = Application.OpenForms.Cast(Of Form).Concat(Made()).LastOrDefault( _
            Function(f) f.Modal AndAlso f.Visible AndAlso f.Enabled)
        If Top Is Nothing OrElse Acting.Contains(Top) Then Exit Sub
        Dim Text As FieldInfo = Top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If Text IsNot Nothing Then Messages.Add(CStr(Text.GetValue(Top)))
        Dialogs.Add(Top.GetType())
        Dim Action As Action(Of Form) = Answers.Dequeue()
        Pending = True
        Top.BeginInvoke(New MethodInvoker(Sub()
                                              Acting.Add(Top)
                                              Pending = False
                                              Try
                                                  Action(Top)
                                              Catch ex As Exception
                                                  If AnswerFailure Is Nothing Then AnswerFailure = ExceptionDispatchInfo.Capture(ex)
                                                  Answers.Clear()
                                                  Top.DialogResult = DialogResult.Cancel
                                              Finally
                                                  Acting.Remove(Top)
                                              End Try
                                          End Sub))
    End Sub

    Public ReadOnly OK As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK
    Public ReadOnly Cancel As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Cancel

    ''' <summary>Types a full file name into a file dialog and presses its Open or Save button.</summary>
    Function ChooseFile(ByVal FileName As String) As Action(Of Form)
        Return Sub(f)
                   Dim Owner As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                   Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Owner)
                   CType(Field("fileNameComboBox"), ComboBox).Text = FileName
                   CType(Field("openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Runs the message loop until the condition holds; fails after the timeout.</summary>
    Sub Pump(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 15)
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If AnswerFailure IsNot Nothing Then AnswerFailure.Throw()
            If Now > Deadline Then Throw New TimeoutException("Condition not met in " & Seconds & " s")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Waits until every queued answer has been given and its dialog has closed.</summary>
    Sub PumpAnswers()
        If AnswerFailure IsNot Nothing Then AnswerFailure.Throw()
        Pump(Function() Answers.Count = 0 AndAlso Not Pending AndAlso _
             Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal AndAlso f.Visible))
    End Sub

    ''' <summary>
    ''' Shows the main window as My.MyApplication does and lets its Load and Shown run; on a first
    ''' run it answers the notice and closes Options.
    ''' </summary>
    Function StartMain() As frmMain
        If Registry.LocalMachine.OpenSubKey(ProgramKey) Is Nothing Then Answer(OK, Cancel)
        Dim Main As frmMain = Forms.frmMain
        Main.Show()
        PumpAnswers()
        Return Main
    End Function

    ''' <summary>Writes an account under the program's key as the add dialog stores it.</summary>
    Sub StoreAccount(ByVal Account As String, ByVal Nickname As String, ByVal Password As String)
        Dim Data As Byte() = Encoding.UTF8.GetBytes(Password)
        Using Key As RegistryKey = Registry.LocalMachine.CreateSubKey(ProgramKey & "\Users\" & Account)
            Key.SetValue("Password", New RijndaelManaged().CreateEncryptor(AdminPasswordKey, GeneralIV).TransformFinalBlock(Data, 0, Data.Length), RegistryValueKind.Binary)
            Key.SetValue("Nickname", Encoding.UTF8.GetBytes(Nickname), RegistryValueKind.Binary)
        End Using
    End Sub

    ''' <summary>Closes the main window and starts it again as a new start of the program does.</summary>
    Function Restart(ByVal Main As frmMain) As frmMain
        Main.Close()
        Forget()
        Return StartMain()
    End Function

    Function ItemOf(ByVal Main As frmMain, ByVal Account As String) As ListViewItem
        Return Main.lvAccounts.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems(1).Text = Account)
    End Function

    Sub SelectOnly(ByVal Main As frmMain, ByVal ParamArray Accounts() As String)
        Main.lvAccounts.SelectedItems.Clear()
        For Each Account As String In Accounts
            ItemOf(Main, Account).Selected = True
        Next
    End Sub

    ''' <summary>Opens the menus above a menu item, as a user does before clicking it, and clicks it.</summary>
    Sub Choose(ByVal Item As ToolStripItem)
        Dim Owners As New List(Of ToolStripDropDownItem)
        Dim Owner As ToolStripDropDownItem = TryCast(Item.OwnerItem, ToolStripDropDownItem)
        Do While Owner IsNot Nothing
            Owners.Insert(0, Owner)
            Owner = TryCast(Owner.OwnerItem, ToolStripDropDownItem)
        Loop
        Dim Strip As ContextMenuStrip = TryCast(If(Owners.Count > 0, Owners(0).Owner, Item.Owner), ContextMenuStrip)
        If Strip IsNot Nothing Then Strip.Show(Drawing.Point.Empty)
        For Each Menu As ToolStripDropDownItem In Owners
            Menu.ShowDropDown()
        Next
        Item.PerformClick()
        If Owners.Count > 0 Then Owners(0).HideDropDown()
        If Strip IsNot Nothing Then Strip.Close()
    End Sub

    ''' <summary>Raises a key on a control through the form's own handler, as the key press would.</summary>
    Sub PressKey(ByVal Target As Object, ByVal Handler As String, ByVal Key As Keys)
        Target.GetType().GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {Target, New KeyEventArgs(Key)})
    End Sub

    ''' <summary>
    ''' Runs the body while a key of the program's cannot be written, as for a user without rights to
    ''' the hive: Mono keeps each key as a folder, and a file in its place makes every write to it fail.
    ''' </summary>
    Sub Unwritable(ByVal SubKey As String, ByVal Body As Action)
        Registry.LocalMachine.DeleteSubKeyTree(ProgramKey & SubKey, False)
        Dim Folder As String = "/etc/mono/registry/LocalMachine/" & (ProgramKey & SubKey).Replace("\", "/").ToLowerInvariant()
        IO.File.WriteAllText(Folder, String.Empty)
        Try
            Body()
        Finally
            IO.File.Delete(Folder)
        End Try
    End Sub

    Function Value(ByVal SubKey As String, ByVal Name As String) As Object
        Return Registry.GetValue("HKEY_LOCAL_MACHINE\" & ProgramKey & SubKey, Name, Nothing)
    End Function

End Module
