Imports System.IO
Imports misaNia.nortalia

''' <summary>
''' One test for each job, through the program's own forms as it joins them.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' The title a new home gets: CheckRegistrationStatusReg writes today's first-run key, which
    ''' leaves fourteen days.
    ''' </summary>
    Private Const Trial14 As String = "Windows Shortcut Manager--Trial Version: 14 days left - 14"

    ''' <summary>
    ''' Reads the whole INI file. gsINIFile is only set once frmShortcuts_Load has run, so this is
    ''' called after StartMain.
    ''' </summary>
    Private Shared Function Ini() As String
        Return File.ReadAllText(nortaliaINI.gsINIFile)
    End Function

    <Fact>
    Sub Start_NewHomeShowsTrialDaysLeft_ExpiredTrialDisablesCreateAndChange()
        ' A new home has no registry key, so the first start is a fresh trial with both commands
        ' enabled.
        InNewHome(Sub(home)
                      Dim main As frmShortcuts = StartMain()
                      Assert.Equal(Trial14, main.Text)
                      Assert.True(main.mnuCreateShortcut.Enabled)
                      Assert.True(main.mnuChangeHotkey.Enabled)
                  End Sub)
        ' InNewHome disposes every open form, so the default instance is made anew and its Load
        ' runs again against the new key.
        InNewHome(Sub(home)
                      ' A first-run key twenty days back is past the fourteen-day trial, so the
                      ' title reports the trial as expired.
                      Register.SetRKey(RuleTests.FirstRunKey(Date.Today.AddDays(-20)))
                      Dim main As frmShortcuts = StartMain()
                      Assert.Equal("Windows Shortcut Manager--Trial Version Has Expired", main.Text)
                      Assert.False(main.mnuCreateShortcut.Enabled)
                      Assert.False(main.mnuChangeHotkey.Enabled)
                      ' Only create and change-hotkey are gated; the four dialogs stay usable.
                      Assert.True(main.mnuLocations.Enabled And main.mnuColumns.Enabled And main.mnuRegister.Enabled And main.mnuAbout.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Sub List_ShowsEachDesktopShortcutWithItsValues()
        InNewHome(Sub(home)
                      ' XDG_DESKTOP_DIR names this Desktop folder, so SpecialFolder.Desktop finds
                      ' these files. Styles 3 and 7 become Maximized and Minimized.
                      MakeShortcut(home & "/Desktop/Editor.lnk", "/usr/bin/gedit", "Ctrl+Alt+E", "/tmp", 3)
                      MakeShortcut(home & "/Desktop/Term.lnk", "/usr/bin/xterm", "F7", "", 7)
                      Dim rows As List(Of String) = Ui.Rows(StartMain())
                      ' Sorted because the order of Directory.GetFiles is not fixed.
                      rows.Sort()
                      ' Term.lnk has no start folder, hence the empty cell between its path and
                      ' its style. Its Character cell is the whole F7.
                      Assert.Equal({"Editor.lnk|Desktop|Ctrl+Alt+E|E|/usr/bin/gedit|/tmp|Maximized",
                                    "Term.lnk|Desktop|F7|F7|/usr/bin/xterm||Minimized"}, rows)
                  End Sub)
    End Sub

    <Fact>
    Sub LocationsToSearch_ShowsTheFileAndSaveWritesItAndRefreshesTheList()
        InNewHome(Sub(home)
                      MakeShortcut(home & "/Desktop/Editor.lnk", "/usr/bin/gedit", "", "", 1)
                      Dim main As frmShortcuts = StartMain()
                      ' Each Expect queues an answer for the next modal window, so it must come
                      ' before the click that opens that window.
                      Expect(Sub(f)
                                 Dim dialog As frmChooseLocations = CType(f, frmChooseLocations)
                                 ' With no INI file yet, every location reads as enabled.
                                 Assert.All({dialog.chkSearchCommonStartMenu, dialog.chkSearchStartMenu, dialog.chkSearchStartup, dialog.chkSearchCommonStartup, dialog.chkSearchFavorites, dialog.chkSearchDesktop}, Sub(c) Assert.True(c.Checked))
                                 dialog.chkSearchDesktop.Checked = False
                                 dialog.cmdSave.PerformClick()
                                 dialog.Close()
                             End Sub)
                      ' Before the dialog opens, the Desktop shortcut is listed.
                      Assert.Single(Ui.Rows(main))
                      main.mnuLocations.PerformClick()
                      ' mnuDialog_Click does not refresh the list, so the dialog's Save reloads
                      ' it. With Desktop off, the one shortcut is gone.
                      Assert.Empty(Ui.Rows(main))
                      ' Save writes every location key in vLocations order. The lines are joined
                      ' with "|", which expects LF line ends.
                      Assert.Equal("[SearchLocations]|CommonStartMenu=True|StartMenu=True|Startup=True|CommonStartup=True|Favorites=True|Desktop=False", Ini().Trim().Replace(vbLf, "|"))
                      ' Reopening the dialog reads the saved values back into the check boxes.
                      Expect(Sub(f)
                                 Assert.False(CType(f, frmChooseLocations).chkSearchDesktop.Checked)
                                 Assert.True(CType(f, frmChooseLocations).chkSearchFavorites.Checked)
                                 f.Close()
                             End Sub)
                      main.mnuLocations.PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Sub ColumnsToShow_SaveWritesTheKeysAndTheListShowsJustTheCheckedColumns()
        InNewHome(Sub(home)
                      MakeShortcut(home & "/Desktop/Editor.lnk", "/usr/bin/gedit", "Ctrl+Alt+E", "/tmp", 3)
                      Dim main As frmShortcuts = StartMain()
                      Expect(Sub(f)
                                 Dim dialog As frmColumnsToShow = CType(f, frmColumnsToShow)
                                 ' Five of the seven columns are unchecked, leaving Hotkey and
                                 ' TargetPath.
                                 For Each c As CheckBox In {dialog.chkShowShortcutFile, dialog.chkShowLocation, dialog.chkShowCharacter, dialog.chkShowStartFolder, dialog.chkShowWindowStyle}
                                     c.Checked = False
                                 Next
                                 dialog.cmdSave.PerformClick()
                                 dialog.Close()
                             End Sub)
                      main.mnuColumns.PerformClick()
                      ' The headers keep vColumns order, whatever order the dialog writes.
                      Assert.Equal({"Hotkey", "TargetPath"}, main.lvShortcuts.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
                      Assert.Equal({"Ctrl+Alt+E|/usr/bin/gedit"}, Ui.Rows(main))
                      ' The dialog writes its keys in its own order, which differs from vColumns;
                      ' FillShortcutListview only looks up each key's value.
                      Assert.Equal("[ShowColumns]|Location=False|Character=False|Hotkey=True|ShortcutFile=False|StartFolder=False|TargetPath=True|WindowStyle=False", Ini().Trim().Replace(vbLf, "|"))
                  End Sub)
    End Sub

    <Fact>
    Sub CreateShortcut_WritesTheLinkRemembersTheEntriesAndListsIt()
        InNewHome(Sub(home)
                      Dim main As frmShortcuts = StartMain()
                      ' Two answers are queued: one for the dialog, then Close for the message box
                      ' its Save shows.
                      Expect(Sub(f)
                                 Dim dialog As frmCreateShortcut = CType(f, frmCreateShortcut)
                                 dialog.txtFileName.Text = "Editor"
                                 dialog.txtTarget.Text = "/usr/bin/gedit"
                                 dialog.txtStartIn.Text = "/tmp"
                                 dialog.chkAlt.Checked = True
                                 dialog.chkShift.Checked = True
                                 dialog.txtCharacter.Text = "E"
                                 dialog.optionMaximized.Checked = True
                                 dialog.cmdSave.PerformClick()
                                 dialog.Close()
                             End Sub, Close)
                      main.mnuCreateShortcut.PerformClick()
                      ' Shown(0) is the dialog and Shown(1) the message box.
                      Assert.Contains("A shortcut named Editor.lnk with target /usr/bin/gedit has been placed on your desktop.", Shown(1))

                      ' Reads the file back the same way FillShortcutArray does.
                      Dim link As Object = CreateObject("WScript.Shell").CreateShortcut(home & "/Desktop/Editor.lnk")
                      ' Modifiers come out in Alt, Ctrl, Shift order, and Maximized is stored as
                      ' 3.
                      Assert.Equal({"/usr/bin/gedit", "Alt+Shift+E", "/tmp", "3"}, {link.TargetPath, link.Hotkey, link.WorkingDirectory, CStr(link.WindowStyle)})
                      ' The list already holds the new shortcut when the dialog returns.
                      Assert.Equal({"Editor.lnk|Desktop|Alt+Shift+E|E|/usr/bin/gedit|/tmp|Maximized"}, Ui.Rows(main))

                      ' Opening the dialog a second time shows the last entries again.
                      Expect(Sub(f)
                                 Dim dialog As frmCreateShortcut = CType(f, frmCreateShortcut)
                                 Assert.Equal({"Editor", "/usr/bin/gedit", "/tmp", "E"}, {dialog.txtFileName.Text, dialog.txtTarget.Text, dialog.txtStartIn.Text, dialog.txtCharacter.Text})
                                 Assert.True(dialog.chkAlt.Checked And Not dialog.chkCtrl.Checked And dialog.chkShift.Checked And dialog.optionMaximized.Checked)
                                 dialog.Close()
                             End Sub)
                      main.mnuCreateShortcut.PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Sub CreateShortcut_EachMistakeShowsAMessageAndWritesNothing()
        InNewHome(Sub(home)
                      Dim main As frmShortcuts = StartMain()
                      ' Each row holds a file name, a target, a character and part of the expected
                      ' message. Ctrl is always checked, so F5 with it is valid and only the field
                      ' named in the message is wrong.
                      Dim mistakes As String()() = {
                          ({"", "/usr/bin/gedit", "F5", "Please enter a valid name for the shortcut file"}),
                          ({"a/b", "/usr/bin/gedit", "F5", "is not a valid file name"}),
                          ({"Editor", "", "F5", "Please enter a valid target."}),
                          ({"Editor", "usr/bin/gedit", "F5", "is not a valid path name"}),
                          ({"Editor", "/usr/bin/gedit", "Z", "Please choose a valid shortcut key"})}
                      ' "a/b" fails because '/' cannot appear in a file name, "usr/bin/gedit" is
                      ' not rooted, and "Z" with only Ctrl has one modifier.
                      For Each mistake As String() In mistakes
                          Expect(Sub(f)
                                     Dim dialog As frmCreateShortcut = CType(f, frmCreateShortcut)
                                     dialog.txtFileName.Text = mistake(0)
                                     dialog.txtTarget.Text = mistake(1)
                                     dialog.chkCtrl.Checked = True
                                     dialog.txtCharacter.Text = mistake(2)
                                     dialog.cmdSave.PerformClick()
                                     dialog.Close()
                                 End Sub, Close)
                          ' The queued Close answers the message box after the dialog's own answer
                          ' has closed the dialog.
                          main.mnuCreateShortcut.PerformClick()
                          ' Shown.Last is this round's message.
                          Assert.Contains(mistake(3), Shown.Last())
                      Next
                      ' None of the mistakes lets a file reach the Desktop.
                      Assert.Empty(Directory.GetFiles(home & "/Desktop"))
                  End Sub)
    End Sub

    <Fact>
    Sub ChangeHotkey_SavesAValidHotkeyAndRefusesAnInvalidOne()
        InNewHome(Sub(home)
                      MakeShortcut(home & "/Desktop/Editor.lnk", "/usr/bin/gedit", "Ctrl+Alt+E", "/tmp", 1)
                      Dim main As frmShortcuts = StartMain()
                      ' Three rounds: a valid hotkey, one with a single modifier, and an empty
                      ' answer. Only the first changes the file.
                      For Each answer As String In {"Ctrl+Shift+K", "Ctrl+J", ""}
                          ' Reselected each round because the list is rebuilt after a save, and
                          ' the handler exits when nothing is selected.
                          main.lvShortcuts.Items(0).Selected = True
                          Dim shortcut As clsShortcut = CType(main.lvShortcuts.Items(0).Tag, clsShortcut)
                          Expect(Sub(f)
                                     ' The InputBox has one TextBox, and its accept button submits
                                     ' the text.
                                     f.Controls.OfType(Of TextBox)().Single().Text = answer
                                     f.AcceptButton.PerformClick()
                                 End Sub)
                          ' Only Ctrl+J brings up the refusal message box, which this answer
                          ' closes.
                          If answer = "Ctrl+J" Then Expect(Close)
                          main.mnuChangeHotkey.PerformClick()
                          ' After every round the file still holds Ctrl+Shift+K, so the refused
                          ' and empty answers wrote nothing.
                          Assert.Equal("Ctrl+Shift+K", CreateObject("WScript.Shell").CreateShortcut(home & "/Desktop/Editor.lnk").Hotkey)
                          ' Style 1 shows as Normal, and the Character cell follows the new
                          ' hotkey.
                          Assert.Equal({"Editor.lnk|Desktop|Ctrl+Shift+K|K|/usr/bin/gedit|/tmp|Normal"}, Ui.Rows(main))
                          ' The shortcut that was changed holds the new hotkey's parts too.
                          Assert.Equal("Ctrl+Shift+K", Hotkey_PartsToString(shortcut.Alt, shortcut.Ctrl, shortcut.Shift, shortcut.Character))
                      Next
                      ' The windows come in this order: input box, input box, refusal, input box,
                      ' so index 2 is the refusal.
                      Assert.Contains("Please choose a valid shortcut key", Shown(2))
                  End Sub)
    End Sub

    <Fact>
    Sub Register_WrongSerialOrEmptyNameChangesNothing_RightSerialRegisters()
        InNewHome(Sub(home)
                      Dim main As frmShortcuts = StartMain()
                      ' The entries are an empty last name, a wrong serial, and then
                      ' Register.SerNum.
                      For Each entry As String() In {({"Ann", "", Register.SerNum}), ({"Ann", "Lee", "123456"}), ({"Ann", "Lee", Register.SerNum})}
                          Expect(Sub(f)
                                     Dim dialog As frmRegister = CType(f, frmRegister)
                                     dialog.txtFirstName.Text = entry(0)
                                     dialog.txtLastName.Text = entry(1)
                                     dialog.txtSerialNumber.Text = entry(2)
                                     dialog.cmdRegister.PerformClick()
                                     dialog.Close()
                                 End Sub, Close)
                          main.mnuRegister.PerformClick()
                          ' The right serial ends the loop before the checks that nothing changed.
                          If entry(1) = "Lee" And entry(2) = Register.SerNum Then Exit For
                          Assert.NotEqual(Register.RegisteredKeyValue, Register.GetRKey())
                          Assert.Equal(Trial14, main.Text)
                          ' Failed attempts leave no INI file at all.
                          Assert.False(File.Exists(nortaliaINI.gsINIFile))
                      Next
                      ' Each round shows the dialog and then a message, so the messages sit at
                      ' indexes 1, 3 and 5.
                      Assert.Contains("Please enter a first and last name.", Shown(1))
                      Assert.Contains("This is not a valid serial number.", Shown(3))
                      Assert.Contains("Thank you for registering. Please restart the program.", Shown(5))
                      ' The registered key replaces the first-run key, the INI gains only a
                      ' [Register] section with the names, and the title loses the trial text.
                      Assert.Equal(Register.RegisteredKeyValue, Register.GetRKey())
                      Assert.Equal("[Register]|FirstName=Ann|LastName=Lee", Ini().Trim().Replace(vbLf, "|"))
                      Assert.Equal("Windows Shortcut Manager", main.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub About_ShowsTheVersionAndTheRegisteredName()
        InNewHome(Sub(home)
                      Dim main As frmShortcuts = StartMain()
                      Expect(Sub(f)
                                 ' While unregistered, the label shows only the version.
                                 Assert.Equal("Version 1.0.0", CType(f, frmAbout).lblVersion.Text)
                                 f.Close()
                             End Sub)
                      main.mnuAbout.PerformClick()
                      ' The names are written straight into the INI, and frmAbout reads them when
                      ' it next opens.
                      nortaliaINI.WriteString("Register", "FirstName", "Ann", nortaliaINI.gsINIFile)
                      nortaliaINI.WriteString("Register", "LastName", "Lee", nortaliaINI.gsINIFile)
                      Expect(Sub(f)
                                 Assert.Equal("Version 1.0.0 - Registered to Ann Lee", CType(f, frmAbout).lblVersion.Text)
                                 f.Close()
                             End Sub)
                      main.mnuAbout.PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Sub VisitElnoTro_HandsTheAddressToTheBrowser()
        InNewHome(Sub(home)
                      Dim main As frmShortcuts = StartMain()
                      ' Both dialogs have a button that hands an address to the browser launcher,
                      ' which logs to the XDG_OPEN_LOG file that InNewHome set.
                      Expect(Sub(f)
                                 CType(f, frmAbout).cmdVisitElnoTro.PerformClick()
                                 f.Close()
                             End Sub)
                      main.mnuAbout.PerformClick()
                      Expect(Sub(f)
                                 CType(f, frmRegister).cmdVisitElnoTro.PerformClick()
                                 f.Close()
                             End Sub)
                      main.mnuRegister.PerformClick()
                      Dim log As String = home & "/xdg-open.log"
                      ' The launch runs apart from this thread, so the log is polled up to 100
                      ' times at 50 ms, five seconds in all, until both lines appear.
                      For i As Integer = 1 To 100
                          If File.Exists(log) AndAlso File.ReadAllLines(log).Length = 2 Then Exit For
                          Threading.Thread.Sleep(50)
                      Next
                      ' Both buttons pass the same address.
                      Assert.Equal({"www.elnotro.com", "www.elnotro.com"}, File.ReadAllLines(log))
                  End Sub)
    End Sub

    <Fact>
    Sub ErrorDialog_ShowsMessageMemberAndStackAndCopiesThemToTheClipboard()
        InNewHome(Sub(home)
                      Dim shownText As String = ""
                      ' Queued before the error: the answer for the error dialog, then Close for
                      ' the clipboard confirmation.
                      Expect(Sub(f)
                                 shownText = CType(f, nortaliaExceptionForm).lblMessage.Text
                                 CType(f, nortaliaExceptionForm).cmdToClipboard.PerformClick()
                                 f.Close()
                             End Sub, Close)
                      Try
                          ' Reading a missing file throws, and the exception's message names the
                          ' file.
                          File.ReadAllText(home & "/missing.txt")
                      Catch ex As Exception
                          ' With an owner of Nothing, the dialog is shown over no window.
                          nortaliaUtils.ShowExceptionDialog(ex, Nothing)
                      End Try
                      Assert.Contains("missing.txt", shownText)
                      ' Expects a dashed line containing -Member-, then a non-blank line naming
                      ' the member where the error arose.
                      Assert.Matches("-Member-+\r\n\S.*\r\n", shownText)
                      Assert.Contains("at misaNia.Tests.JobTests", shownText)
                      ' The clipboard gets exactly the text that was shown.
                      Assert.Equal(shownText, Clipboard.GetText())
                      ' Shown(0) is the error dialog and Shown(1) the confirmation.
                      Assert.Contains("Error message copied to clipboard.", Shown(1))
                  End Sub)
    End Sub

End Class
