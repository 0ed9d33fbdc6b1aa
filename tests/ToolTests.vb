Imports Microsoft.Win32

Public Class ToolTests

    ''' <summary>Writes a tool's key as a tool's installer does (Mono's registry keeps key names in lower case).</summary>
    Private Shared Sub Install(ByVal Name As String, ByVal FileName As String, ByVal Startup As ToolStartupType)
        ' Each tool has its own subkey under External Tools in the program key; CreateSubKey also
        ' returns an existing key, whose values are then overwritten.
        Using Key As RegistryKey = Registry.LocalMachine.CreateSubKey(ProgramKey & "\External Tools\" & Name)
            Key.SetValue("Description", "Sleeps", RegistryValueKind.String)
            Key.SetValue("FileName", FileName, RegistryValueKind.String)
            ' "60" keeps /bin/sleep running for a minute, long enough to watch the tool while it
            ' runs.
            Key.SetValue("Arguments", "60", RegistryValueKind.String)
            ' StartupType is stored as the DWORD value of the enum.
            Key.SetValue("StartupType", Startup, RegistryValueKind.DWord)
        End Using
    End Sub

    Private Shared Function Row(ByVal Index As Integer) As ListViewItem
        ' Reads a row of the Forms.frmExtTools list. The columns are name, description, state and
        ' startup type, as the first test shows.
        Return Forms.frmExtTools.lvList.Items(Index)
    End Function

    <Fact()> _
    Public Sub AutomaticToolStartsWithTheProgramAndStopsWhenItCloses()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                Install("sleeper", "/bin/sleep", ToolStartupType.Auto)
                Dim Main As frmMain = StartMain()
                ' An automatic tool starts with the program and is listed with its description, a
                ' started state and an automatic startup type.
                Assert.Equal({"sleeper", "Sleeps", "已启动", "自动"}, Row(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
                Dim Tool As ToolItem = CType(Row(0).Tag, ToolItem)
                Assert.True(Tool.IsRunning)
                Main.Close()
                ' Closing the main window stops the tool; Pump waits until the process has ended.
                Pump(Function() Not Tool.IsRunning)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub ManualToolRunsStopsAndTakesANewStartupType()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                Install("sleeper", "/bin/sleep", ToolStartupType.Manual)
                Dim Main As frmMain = StartMain()
                ' Tools(0) is the only installed tool.
                Dim Tool As ToolItem = Tools(0)
                Assert.False(Tool.IsRunning)
                Dim SetAuto As Action(Of Form) = _
                    Sub(f)
                        ' The startup-type list index equals the enum value, so assigning Auto
                        ' selects that entry.
                        CType(f, frmExtToolProp).cboStartupType.SelectedIndex = ToolStartupType.Auto
                        CType(f, frmExtToolProp).btnOK.PerformClick()
                    End Sub
                ' With the tool's key unwritable, the list opens the tool's properties and SetAuto
                ' presses OK. The refused save leaves one message, answered with OK, and the row
                ' stays manual.
                Unwritable("\External Tools\sleeper", Sub()
                                                          Answer(Sub(f)
                                                                     CType(f, frmExtTools).lvList.Items(0).Selected = True
                                                                     Choose(CType(f, frmExtTools).cmProp)
                                                                     ' Setting DialogResult closes the modal list once
                                                                     ' its properties dialog has returned.
                                                                     f.DialogResult = DialogResult.Cancel
                                                                 End Sub, SetAuto, OK, Cancel)
                                                          Choose(Main.mnuExternalTools)
                                                          PumpAnswers()
                                                      End Sub)
                Assert.Equal({"无法保存启动类型！"}, Messages)
                Assert.Equal("手动", Row(0).SubItems(3).Text)
                Install("sleeper", "/bin/sleep", ToolStartupType.Manual)
                Answer(Sub(f)
                           Dim List As frmExtTools = CType(f, frmExtTools)
                           List.lvList.Items(0).Selected = True
                           Choose(List.cmRun)
                           ' Pump waits for the state column to change each way; a stopped tool
                           ' shows an empty state.
                           Pump(Function() Row(0).SubItems(2).Text = "已启动")
                           Choose(List.cmStop)
                           Pump(Function() Row(0).SubItems(2).Text = String.Empty)
                           Choose(List.cmProp)
                           f.DialogResult = DialogResult.Cancel
                       End Sub, SetAuto)
                Choose(Main.mnuExternalTools)
                PumpAnswers()
                ' This time the change is saved, and the row shows automatic.
                Assert.Equal("自动", Row(0).SubItems(3).Text)
                ' Reloading from the registry confirms the stored type, and the now automatic tool
                ' is running after the load.
                LoadTools()
                Assert.Equal(ToolStartupType.Auto, Tools(0).StartupType)
                Assert.True(Tools(0).IsRunning)
                ' ExitTools stops the tool; Pump waits until it is no longer running.
                ExitTools()
                Pump(Function() Not Tools(0).IsRunning)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub ToolThatCannotStartSaysWhy()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                ' The file does not exist, so starting this tool fails.
                Install("Missing", "/nonexistent/tool", ToolStartupType.Manual)
                Dim Main As frmMain = StartMain()
                Answer(Sub(f)
                           CType(f, frmExtTools).lvList.Items(0).Selected = True
                           Choose(CType(f, frmExtTools).cmRun)
                           f.DialogResult = DialogResult.Cancel
                       End Sub, OK)
                Choose(Main.mnuExternalTools)
                PumpAnswers()
                Assert.Single(Messages)
                Assert.False(Tools(0).IsRunning)
            End Sub)
    End Sub

End Class
