Imports System.IO
Imports System.Security.Cryptography

Public Class frmDataTransfer

    ''' <summary>
    ''' Selects the backup option by default, so pressing OK without changing anything runs the save
    ''' path below.
    ''' </summary>
    Private Sub frmDataTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error Resume Next

        rbBackup.Checked = True

    End Sub

    ''' <summary>
    ''' Errors are ignored, so a failure to focus or to read the main form's setting never blocks
    ''' the dialog from showing.
    ''' </summary>
    Private Sub frmDataTransfer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        On Error Resume Next

        rbBackup.Focus()
        ' Copies the main window's always-on-top state so this dialog is not hidden behind a
        ' topmost main window.
        Me.TopMost = frmMain.TopMost

    End Sub

    ''' <summary>
    ''' Runs one of two paths, chosen by the radio buttons. Restore reads a backup file and rewrites
    ''' the program's registry settings from it. Backup writes current settings and the account list
    ''' to a file. Both sides use one layout. Bytes 1 to 16 hold an MD5 hash of everything after
    ''' them. The fields follow in a fixed order. Each string is encrypted with StorageKey and
    ''' preceded by its Integer length. Flags are written as 2-byte Booleans and numbers as 4-byte
    ''' Integers. Any change to the order or types must be made identically in both branches.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If rbRestore.Checked Then

            '从文件中恢复用户数据

            Using OpenFileDialog1 As New OpenFileDialog()

                OpenFileDialog1.Filter = "数据文件|*.dat|所有文件|*.*"

                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                    Dim TempBytes() As Byte

                    ' Only the decryptors of this object are used for file fields, so they all
                    ' decrypt with StorageKey and GeneralIV.
                    Dim Crypto As New RijndaelManaged
                    Crypto.IV = GeneralIV
                    Crypto.Key = StorageKey

                    ' VB file-number I/O is used because FilePut and FileGet write and read
                    ' primitive values at fixed sizes, which keeps the layout byte-exact between
                    ' the two branches.
                    Dim TempFile As Integer = FreeFile()
                    Try
                        FileOpen(TempFile, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try

                    ' A valid file needs the 16-byte hash plus at least one data byte, so anything
                    ' shorter than 17 bytes is rejected before the sizes below would go negative.
                    If LOF(TempFile) < 17 Then
                        FileClose(TempFile)
                        MsgBox("无效的数据文件或数据文件已损坏！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    ' Reading from a freshly opened file starts at byte 1, so this picks up the
                    ' stored hash.
                    Dim TempVerifyBytes() As Byte
                    TempVerifyBytes = New Byte(15) {}
                    FileGet(TempFile, TempVerifyBytes)

                    ' The array bound is LOF minus 17, so it holds LOF minus 16 bytes. That is
                    ' exactly the data from byte 17 to the end. For a 200-byte file, 184 bytes are
                    ' read.
                    TempBytes = New Byte(LOF(TempFile) - 17) {}
                    FileGet(TempFile, TempBytes)
                    ' Only the first 16 bytes of the recomputed hash are compared, and MD5
                    ' produces exactly 16. Any single differing byte rejects the file before
                    ' anything is changed.
                    TempBytes = Security.Cryptography.MD5.Create.ComputeHash(TempBytes)
                    For i As Integer = 0 To 15
                        If TempVerifyBytes(i) <> TempBytes(i) Then
                            FileClose(TempFile)
                            MsgBox("无效的数据文件或数据文件已损坏！", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    Next

                    ' The hash read left the position at end of file, so it must return to byte
                    ' 17, where the first field starts.
                    Seek(TempFile, 17)

                    ' The registration code is decrypted inside this Try. A bad length or padding
                    ' error is then reported before the existing registry data is deleted.
                    Dim TempLength As Integer
                    Try
                        FileGet(TempFile, TempLength)
                        TempBytes = New Byte(TempLength - 1) {}
                        FileGet(TempFile, TempBytes)

                        ' A fresh decryptor is made for every field because each field was
                        ' encrypted as its own final block, with its own padding.
                        TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                    Catch ex As Exception
                        FileClose(TempFile)
                        MsgBox("无效的数据文件或数据文件已损坏！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try

                    '删除原有数据
                    Dim TempSubKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul")
                    ' The whole settings key and its Users subtree are removed, so accounts not in
                    ' the backup disappear. The SetValue calls below recreate the key path as they
                    ' write.
                    TempSubKey.DeleteSubKeyTree("QQ2009 登录器")
                    TempSubKey.Close()

                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "RegCode", TempBytes, Microsoft.Win32.RegistryValueKind.Binary)

                    FileGet(TempFile, TempLength)
                    TempBytes = New Byte(TempLength - 1) {}
                    FileGet(TempFile, TempBytes)
                    TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                    ' An empty admin password leaves the stored value empty and gives
                    ' AdminPasswordKey a fresh 32-byte array, so the account passwords below still
                    ' get a 32-byte key.
                    If TempBytes.Length = 0 Then
                        AdminPasswordKey = New Byte(31) {}
                    Else
                        ' The SHA-256 of the password bytes becomes the key that protects every
                        ' restored account password. It must be set before TempCrypto is built
                        ' below.
                        AdminPasswordKey = Security.Cryptography.SHA256.Create.ComputeHash(TempBytes)
                        ' The explicit key overload leaves Crypto.Key unchanged, so later
                        ' decryptors still use StorageKey while the stored admin password is
                        ' encrypted with SystemKey.
                        TempBytes = Crypto.CreateEncryptor(SystemKey, GeneralIV).TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                    End If
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AdminPassword", TempBytes, Microsoft.Win32.RegistryValueKind.Binary)

                    ' Booleans were written by FilePut as 2-byte values, so they are read back as
                    ' Short. Any nonzero value, such as the -1 written for True, counts as set.
                    Dim TempBoolean As Short
                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AutoRun", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    ' Keeps the startup entry in step with the restored AutoRun flag. It points at
                    ' the running executable, not the path it had when the backup was made.
                    Dim TempRunKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                    If TempBoolean <> 0 Then
                        TempRunKey.SetValue("QQ2009 登录器", Application.ExecutablePath, Microsoft.Win32.RegistryValueKind.String)
                    Else
                        ' The False argument makes deleting an absent value a no-op instead of an
                        ' error.
                        TempRunKey.DeleteValue("QQ2009 登录器", False)
                    End If
                    TempRunKey.Close()

                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "EnableSound", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AutoExit", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AutoExitPrompt", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    ' QQVersion and the other numeric settings were written as Integers and are
                    ' stored as DWords unchanged.
                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "QQVersion", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    TempBytes = New Byte(TempLength - 1) {}
                    FileGet(TempFile, TempBytes)
                    TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "QQPath", TempBytes, Microsoft.Win32.RegistryValueKind.Binary)

                    ' Exactly ten flag names are read, matching the ten written by the backup
                    ' loop.
                    For i As Integer = 0 To 9
                        FileGet(TempFile, TempLength)
                        TempBytes = New Byte(TempLength - 1) {}
                        FileGet(TempFile, TempBytes)
                        TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName" + i.ToString, TempBytes, Microsoft.Win32.RegistryValueKind.Binary)
                    Next

                    ' This is the login mode the backup derived from the toolbar image, stored as
                    ' its Integer value.
                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "LastLoginMode", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "TempCustomLoginMode", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "TempCustomLoginStatus", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FixedCustomLoginMode", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FixedCustomLoginStatus", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "Toolbar", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "Statusbar", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "View", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "TopMost", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "LoginMinimize", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempBoolean)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "MinimizedHide", TempBoolean <> 0, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "NicknameColumnWidth", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AccountColumnWidth", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "LastLoginTimeColumnWidth", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "X", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "Y", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "Width", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    FileGet(TempFile, TempLength)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "Height", TempLength, Microsoft.Win32.RegistryValueKind.DWord)

                    ' This is the account count. Its value fixes the loop bound below, and
                    ' TempLength is then reused inside the loop.
                    FileGet(TempFile, TempLength)

                    '写入帐号
                    Dim TempUsersKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul\QQ2009 登录器\Users")
                    ' Account passwords are re-encrypted under AdminPasswordKey. Restored accounts
                    ' can then be read only with the restored admin password, or with the zeroed
                    ' array when none was set.
                    Dim TempCrypto As New RijndaelManaged
                    TempCrypto.IV = GeneralIV
                    TempCrypto.Key = AdminPasswordKey
                    ' A VB For evaluates its upper bound once, so reassigning TempLength in the
                    ' body does not change the iteration count. A count of 0 restores no accounts.
                    For i As Integer = 1 To TempLength
                        FileGet(TempFile, TempLength)
                        TempBytes = New Byte(TempLength - 1) {}
                        FileGet(TempFile, TempBytes)
                        TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        ' The decrypted account name becomes the subkey name. CreateSubKey opens
                        ' an existing key, so a duplicate name overwrites the earlier account's
                        ' values.
                        Dim TempUserKey As Microsoft.Win32.RegistryKey = TempUsersKey.CreateSubKey(System.Text.Encoding.UTF8.GetString(TempBytes))
                        FileGet(TempFile, TempLength)
                        TempBytes = New Byte(TempLength - 1) {}
                        FileGet(TempFile, TempBytes)
                        TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        ' The password is decrypted from StorageKey and immediately encrypted with
                        ' the admin-derived key, so it never reaches the registry as plain text.
                        TempBytes = TempCrypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        TempUserKey.SetValue("Password", TempBytes, Microsoft.Win32.RegistryValueKind.Binary)
                        ' FlagsState is stored in the file as six raw, unencrypted bytes with no
                        ' length prefix.
                        TempBytes = New Byte(5) {}
                        FileGet(TempFile, TempBytes)
                        TempUserKey.SetValue("FlagsState", TempBytes, Microsoft.Win32.RegistryValueKind.Binary)
                        FileGet(TempFile, TempLength)
                        TempBytes = New Byte(TempLength - 1) {}
                        FileGet(TempFile, TempBytes)
                        TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        TempUserKey.SetValue("Nickname", TempBytes, Microsoft.Win32.RegistryValueKind.Binary)
                        FileGet(TempFile, TempLength)
                        TempUserKey.SetValue("Status", TempLength, Microsoft.Win32.RegistryValueKind.DWord)
                        FileGet(TempFile, TempLength)
                        TempBytes = New Byte(TempLength - 1) {}
                        FileGet(TempFile, TempBytes)
                        TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        TempUserKey.SetValue("Remark", TempBytes, Microsoft.Win32.RegistryValueKind.Binary)
                        FileGet(TempFile, TempLength)
                        TempBytes = New Byte(TempLength - 1) {}
                        FileGet(TempFile, TempBytes)
                        TempBytes = Crypto.CreateDecryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        TempUserKey.SetValue("LastLoginTime", TempBytes, Microsoft.Win32.RegistryValueKind.Binary)
                        TempUserKey.Close()
                    Next
                    TempUsersKey.Close()

                    ' All fields have been consumed in the same order they were written. Extra
                    ' trailing data would be ignored, but it is still covered by the hash.
                    FileClose(TempFile)

                    MsgBox("数据已成功恢复！" + vbCrLf + "现在将重新启动程序，以使新的数据生效。", MsgBoxStyle.Information)

                    ' Clears the admin session before restarting, because the admin key may have
                    ' changed. A new process is then started so the rewritten registry values are
                    ' loaded from scratch.
                    HasAdminLogin = False
                    frmMain.Close()
                    System.Diagnostics.Process.Start(Application.ExecutablePath)

                End If

            End Using

        Else

            '将用户数据备份到指定文件中

            Using SaveFileDialog1 As New SaveFileDialog()

                SaveFileDialog1.Filter = "数据文件|*.dat|所有文件|*.*"

                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' Values are taken from the program's in-memory settings and the main form's
                    ' live state, not from the registry, except RegCode.
                    Dim TempBytes() As Byte

                    ' Only this object's encryptors are used, so every encrypted field uses
                    ' StorageKey, which matches the decryptors in the restore branch.
                    Dim Crypto As New RijndaelManaged
                    Crypto.IV = GeneralIV
                    Crypto.Key = StorageKey

                    Dim TempFile As Integer = FreeFile()
                    Try
                        ' Binary mode allows writing and later reading back the same file, which
                        ' the hash step at the end needs.
                        FileOpen(TempFile, SaveFileDialog1.FileName, OpenMode.Binary)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try

                    ' Reserves 16 bytes at the start for the hash. That header is filled in only
                    ' after all data is written.
                    TempBytes = New Byte(15) {}
                    FilePut(TempFile, TempBytes)

                    ' A missing RegCode value falls back to an empty array. An empty array still
                    ' encrypts to one padded 16-byte block.
                    TempBytes = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "RegCode", New Byte() {})
                    TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                    FilePut(TempFile, TempBytes.Length)
                    FilePut(TempFile, TempBytes)

                    ' AdminPassword is saved as plain UTF-8 under StorageKey. Restore rebuilds
                    ' AdminPasswordKey from it and re-encrypts it with SystemKey.
                    TempBytes = System.Text.Encoding.UTF8.GetBytes(AdminPassword)
                    TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                    FilePut(TempFile, TempBytes.Length)
                    FilePut(TempFile, TempBytes)

                    ' These settings go in without encryption or length prefixes. Their fixed
                    ' sizes from FilePut are what the restore branch reads.
                    FilePut(TempFile, AutoRun)
                    FilePut(TempFile, EnableSound)
                    FilePut(TempFile, AutoExit)
                    FilePut(TempFile, AutoExitPrompt)
                    FilePut(TempFile, QQVersion)

                    TempBytes = System.Text.Encoding.UTF8.GetBytes(QQPath)
                    TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                    FilePut(TempFile, TempBytes.Length)
                    FilePut(TempFile, TempBytes)

                    ' Each field is encrypted separately, so its ciphertext is padded to whole
                    ' 16-byte blocks. For example, a 5-byte name becomes 16 bytes and a 20-byte
                    ' name becomes 32. That is why each length is written first.
                    For i As Integer = 0 To 9
                        TempBytes = System.Text.Encoding.UTF8.GetBytes(FlagNames(i))
                        TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        FilePut(TempFile, TempBytes.Length)
                        FilePut(TempFile, TempBytes)
                    Next

                    ' The login mode is inferred by reference comparison: whichever menu item's
                    ' Image object is currently on the login button. Any other image falls back to
                    ' the QQ mode.
                    If frmMain.tsbLogin.Image Is frmMain.tsmLoginQZone.Image Then
                        FilePut(TempFile, QQLoginMode.QZone)
                    ElseIf frmMain.tsbLogin.Image Is frmMain.tsmLoginQQAndQZone.Image Then
                        FilePut(TempFile, QQLoginMode.QQAndQZone)
                    ElseIf frmMain.tsbLogin.Image Is frmMain.tsmLoginCustom.Image Then
                        FilePut(TempFile, QQLoginMode.Custom)
                    Else
                        FilePut(TempFile, QQLoginMode.QQ)
                    End If

                    FilePut(TempFile, TempCustomLoginMode)
                    FilePut(TempFile, TempCustomLoginStatus)
                    FilePut(TempFile, FixedCustomLoginMode)
                    FilePut(TempFile, FixedCustomLoginStatus)
                    ' Visibility and checked states are Booleans and are read back as Short. The
                    ' widths, position and size are Integers.
                    FilePut(TempFile, frmMain.barTool.Visible)
                    FilePut(TempFile, frmMain.barStatus.Visible)
                    FilePut(TempFile, frmMain.lvAccounts.View)
                    FilePut(TempFile, frmMain.TopMost)
                    FilePut(TempFile, frmMain.mnuLoginMinimize.Checked)
                    FilePut(TempFile, frmMain.mnuMinimizedHide.Checked)
                    FilePut(TempFile, frmMain.chNickname.Width)
                    FilePut(TempFile, frmMain.chAccount.Width)
                    FilePut(TempFile, frmMain.chLastLoginTime.Width)
                    FilePut(TempFile, frmMain.Location.X)
                    FilePut(TempFile, frmMain.Location.Y)
                    FilePut(TempFile, frmMain.Width)
                    FilePut(TempFile, frmMain.Height)

                    ' The count goes first so restore knows how many account records to read.
                    ' Records follow in the list view's display order.
                    FilePut(TempFile, frmMain.lvAccounts.Items.Count)
                    For Each Item As ListViewItem In frmMain.lvAccounts.Items
                        ' Each list item's Tag holds its account object, which supplies the
                        ' plain-text values to encrypt.
                        Dim TempAccount As QQAccount = Item.Tag

                        TempBytes = System.Text.Encoding.UTF8.GetBytes(TempAccount.Account)
                        TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        FilePut(TempFile, TempBytes.Length)
                        FilePut(TempFile, TempBytes)

                        TempBytes = System.Text.Encoding.UTF8.GetBytes(TempAccount.Password)
                        TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        FilePut(TempFile, TempBytes.Length)
                        FilePut(TempFile, TempBytes)

                        ' FlagsState is written raw. Restore reads exactly six bytes here, so its
                        ' size must stay six.
                        FilePut(TempFile, TempAccount.FlagsState)

                        TempBytes = System.Text.Encoding.UTF8.GetBytes(TempAccount.Nickname)
                        TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        FilePut(TempFile, TempBytes.Length)
                        FilePut(TempFile, TempBytes)

                        FilePut(TempFile, TempAccount.Status)

                        TempBytes = System.Text.Encoding.UTF8.GetBytes(TempAccount.Remark)
                        TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        FilePut(TempFile, TempBytes.Length)
                        FilePut(TempFile, TempBytes)

                        TempBytes = System.Text.Encoding.UTF8.GetBytes(TempAccount.LastLoginTime)
                        TempBytes = Crypto.CreateEncryptor().TransformFinalBlock(TempBytes, 0, TempBytes.Length)
                        FilePut(TempFile, TempBytes.Length)
                        FilePut(TempFile, TempBytes)

                    Next

                    ' Reads back everything from byte 17 to the current end of file, LOF minus 16
                    ' bytes, to hash the data just written.
                    TempBytes = New Byte(LOF(TempFile) - 17) {}
                    FileGet(TempFile, TempBytes, 17)
                    TempBytes = Security.Cryptography.MD5.Create.ComputeHash(TempBytes)
                    ' Writes the 16-byte hash into the reserved header at byte 1. This is what the
                    ' restore branch checks before touching the registry.
                    FilePut(TempFile, TempBytes, 1)

                    FileClose(TempFile)

                    MsgBox("已成功将程序数据保存到文件““" + SaveFileDialog1.FileName + "””中。", MsgBoxStyle.Information)
                    ' Closes the dialog with OK only after a successful save. Cancelling the file
                    ' dialog leaves this form open.
                    DialogResult = Windows.Forms.DialogResult.OK

                End If

            End Using

        End If

    End Sub

End Class
