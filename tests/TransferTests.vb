Imports System.Text

Public Class TransferTests

    ''' <summary>
    ''' Test files go to the system temp folder and are deleted outside Run, both before and after
    ''' use.
    ''' </summary>
    Private Shared ReadOnly Folder As String = IO.Path.GetTempPath()

    ''' <summary>Chooses Restore in the backup dialog and presses OK.</summary>
    Private Shared ReadOnly Restore As Action(Of Form) = _
        Sub(f)
            CType(f, frmDataTransfer).rbRestore.Checked = True
            CType(f, frmDataTransfer).btnOK.PerformClick()
        End Sub

    Private Shared Function Lines(ByVal FileName As String) As String()
        Return IO.File.ReadAllLines(FileName)
    End Function

    <Fact()> _
    Public Sub ExportedAccountsImportBack()
        ' Deletes any leftover export, so the file read later must have been written by this test.
        Dim FileName As String = IO.Path.Combine(Folder, "qq2009-export.txt")
        IO.File.Delete(FileName)
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                StoreAccount("10002", "Bob", "pw2")
                Dim Main As frmMain = StartMain()
                ' With no admin password set and nothing selected, only the file dialog comes up.
                Answer(ChooseFile(FileName))
                Choose(Main.mnuAccountsExport)
                PumpAnswers()
                ' Each account becomes one line in the form nickname----account----password. The
                ' lines are sorted because their order is not checked.
                Assert.Equal({"Alice----10001----pw1", "Bob----10002----pw2"}, Lines(FileName).OrderBy(Function(l) l).ToArray())
                ' Deleting the Users key and restarting leaves the list empty, so the import
                ' starts from nothing.
                Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(ProgramKey & "\Users")
                Main = Restart(Main)
                Assert.Equal(0, Main.lvAccounts.Items.Count)
                ' Import asks for the file, shows a preview confirmed with OK, then shows a
                ' message with the count, answered with OK.
                Answer(ChooseFile(FileName), Sub(f) CType(f, frmImportPreview).btnOK.PerformClick(), OK)
                Choose(Main.mnuAccountsImport)
                PumpAnswers()
                Assert.Equal("成功导入了 2 个帐号！", Messages.Last())
                ' A restart shows that the imported accounts were written to the registry with
                ' their nicknames and passwords.
                Main = Restart(Main)
                Assert.Equal("Bob", ItemOf(Main, "10002").Text)
                Assert.Equal("pw1", CType(ItemOf(Main, "10001").Tag, QQAccount).Password)
            End Sub)
        IO.File.Delete(FileName)
    End Sub

    <Fact()> _
    Public Sub ExportAsksTheAdminPasswordAndWritesTheSelection()
        Dim FileName As String = IO.Path.Combine(Folder, "qq2009-selected.txt")
        IO.File.Delete(FileName)
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                StoreAccount("10002", "Bob", "pw2")
                Dim Main As frmMain = StartMain()
                ' Setting AdminPassword makes the export ask for it first.
                AdminPassword = "admin"
                SelectOnly(Main, "10002")
                ' Answers in order: the admin check, the export options dialog, then the file
                ' name.
                Answer(Sub(f)
                           CType(f, frmAdminValidate).txtPassword.Text = "admin"
                           CType(f, frmAdminValidate).btnOK.PerformClick()
                       End Sub, _
                       Sub(f) CType(f, frmExportOption).btnOK.PerformClick(), _
                       ChooseFile(FileName))
                Choose(Main.mnuAccountsExport)
                PumpAnswers()
                ' With only 10002 selected, only its line is written.
                Assert.Equal({"Bob----10002----pw2"}, Lines(FileName))
                IO.File.Delete(FileName)
                ' Cancelling the password check stops the export before any file is written.
                Answer(Cancel)
                Choose(Main.mnuAccountsExport)
                PumpAnswers()
                Assert.False(IO.File.Exists(FileName))
            End Sub)
    End Sub

    <Fact()> _
    Public Sub ImportReadsUnicodeFilesAndLetsThePreviewBeMended()
        Dim FileName As String = IO.Path.Combine(Folder, "qq2009-import.txt")
        ' A UTF-16 file with six lines: a full line, one without a nickname, a blank line, one
        ' with only an account, and two with an empty password.
        IO.File.WriteAllText(FileName, "小明----40001----p1" & vbCrLf & "40002----p2" & vbCrLf & vbCrLf & _
                             "40003" & vbCrLf & "小红----40004----" & vbCrLf & "小刚----40005----" & vbCrLf, Encoding.Unicode)
        Run(Sub()
                ' GetFileEncoding reports this file as Encoding.Unicode.
                Assert.Equal(Encoding.Unicode, GetFileEncoding(FileName))
                Dim Main As frmMain = StartMain()
                Answer(ChooseFile(FileName), _
                       Sub(f)
                           Dim Preview As frmImportPreview = CType(f, frmImportPreview)
                           ' The blank line is dropped, leaving five rows in the preview.
                           Assert.Equal(5, Preview.lvAccounts.Items.Count)
                           ' 40003 has no password and is shown in red.
                           Assert.Equal(Drawing.Color.Red, Preview.lvAccounts.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "40003").ForeColor)
                           Preview.lvAccounts.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "40003").Selected = True
                           ' Sets 40003's password through the preview's context menu; the next
                           ' handler types p3.
                           Choose(Preview.cmSetAccountPassword)
                       End Sub, _
                       Sub(f)
                           CType(f, frmSinglePassword).txtPassword.Text = "p3"
                           CType(f, frmSinglePassword).btnOK.PerformClick()
                       End Sub, _
                       Sub(f) CType(f, frmImportPreview).btnOK.PerformClick(), OK)
                Choose(Main.mnuAccountsImport)
                PumpAnswers()
                ' Three accounts are imported: 40001, 40002, and 40003 with the password set in
                ' the preview. 40004 and 40005, whose passwords are empty, are not stored.
                Assert.Equal("成功导入了 3 个帐号！", Messages.Last())
                Main = Restart(Main)
                Assert.Equal({"40001", "40002", "40003"}, Main.lvAccounts.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).OrderBy(Function(a) a).ToArray())
                Assert.Equal("小明", ItemOf(Main, "40001").Text)
                ' A line without a nickname takes the account number as its nickname.
                Assert.Equal("40002", ItemOf(Main, "40002").Text)
                Assert.Equal("p3", CType(ItemOf(Main, "40003").Tag, QQAccount).Password)
                Assert.Null(Value("\Users\40004", "Password"))
                Assert.Null(Value("\Users\40005", "Password"))
            End Sub)
        IO.File.Delete(FileName)
    End Sub

    <Fact()> _
    Public Sub BackupIsRestoredIntoTheRegistry()
        Dim FileName As String = IO.Path.Combine(Folder, "qq2009-backup.dat")
        IO.File.Delete(FileName)
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                StoreAccount("10002", "Bob", "pw2")
                Dim Main As frmMain = StartMain()
                ' These values are changed after start; after the backup and restore they are
                ' checked again.
                FlagNames(3) = "VIP"
                AutoExit = True
                CType(ItemOf(Main, "10002").Tag, QQAccount).FlagsState(5) = 3
                ' OK with the dialog's default choice makes a backup. The file name is then asked
                ' for, and the closing message names the file.
                Answer(Sub(f) CType(f, frmDataTransfer).btnOK.PerformClick(), ChooseFile(FileName), OK)
                Choose(Main.mnuDataTransfer)
                PumpAnswers()
                Assert.Contains("保存到文件", Messages.Last())
                Assert.Contains(FileName, Messages.Last())
                ' Removes the accounts and the AutoExit value, so the restore has to bring them
                ' back.
                Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(ProgramKey & "\Users")
                ' With False, DeleteValue does not throw when the value is already missing.
                Microsoft.Win32.Registry.LocalMachine.CreateSubKey(ProgramKey).DeleteValue("AutoExit", False)
                ' Answers in order: choose Restore, pick the file, confirm the message, then
                ' Cancel.
                Answer(Restore, ChooseFile(FileName), OK, Cancel)
                Choose(Main.mnuDataTransfer)
                PumpAnswers()
                Assert.Contains("数据已成功恢复", Messages.Last())
                ' After the restore, no admin login is in effect.
                Assert.False(HasAdminLogin)
                ' AutoExit comes back as the number 1.
                Assert.Equal(1, Value("", "AutoExit"))
                ' The restore starts the program again, here the test runner, which only prints its
                ' usage. Mono closes no window from inside a dialog, so the test closes it.
                Main = Restart(Main)
                ' After the restart, the flag name, password and flag byte match what was backed
                ' up.
                Assert.Equal("VIP", FlagNames(3))
                Assert.Equal("pw2", CType(ItemOf(Main, "10002").Tag, QQAccount).Password)
                Assert.Equal(3, CType(ItemOf(Main, "10002").Tag, QQAccount).FlagsState(5))
            End Sub)
        IO.File.Delete(FileName)
    End Sub

    <Fact()> _
    Public Sub DamagedBackupIsRefused()
        Dim FileName As String = IO.Path.Combine(Folder, "qq2009-damaged.dat")
        ' The second file passes the checksum, but was written under another key.
        Dim Body As Byte() = BitConverter.GetBytes(16).Concat(New Security.Cryptography.RijndaelManaged().CreateEncryptor(New Byte(31) {}, GeneralIV).TransformFinalBlock(New Byte() {}, 0, 0)).ToArray()
        ' The first file is 41 zero bytes; the second is the 16-byte MD5 of the body followed by
        ' the body. Each file is tried in its own Run with a freshly stored account.
        For Each Data As Byte() In {New Byte(40) {}, Security.Cryptography.MD5.Create().ComputeHash(Body).Concat(Body).ToArray()}
            IO.File.WriteAllBytes(FileName, Data)
            Run(Sub()
                    StoreAccount("10001", "Alice", "pw1")
                    Dim Main As frmMain = StartMain()
                    Answer(Restore, ChooseFile(FileName), OK, Cancel)
                    Choose(Main.mnuDataTransfer)
                    PumpAnswers()
                    ' Both files are refused with the same message, and the stored account is
                    ' kept.
                    Assert.Equal("无效的数据文件或数据文件已损坏！", Messages.Last())
                    Assert.NotNull(Value("\Users\10001", "Password"))
                End Sub)
        Next
        IO.File.Delete(FileName)
    End Sub

End Class
