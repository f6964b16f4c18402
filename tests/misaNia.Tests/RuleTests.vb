Imports misaNia.nortalia

''' <summary>
''' The rules that the jobs rest on: hotkeys, the INI file, the trial key and file name checks.
''' </summary>
Public Class RuleTests

    ''' <summary>The first-run key that CheckRegistrationStatusReg writes for a day</summary>
    Friend Shared Function FirstRunKey(ByVal day As Date) As String
        ' Builds the key from the two-digit month, day and year, each placed after a fixed pair of
        ' digits, twelve characters in all. The tests compare it with Register.GetRKey().
        Return "12" & day.ToString("MM") & "01" & day.ToString("dd") & "88" & day.ToString("yy")
    End Function

    <Fact>
    Sub Hotkey_StringToParts_IgnoresCaseAndOrder()
        Dim alt, ctrl, shift As Boolean
        Dim character As String = Nothing
        ' Modifier names match in any case and any position. The test expects the last part, as
        ' written, to become the character.
        Hotkey_StringToParts("shift+z+CTRL", alt, ctrl, shift, character)
        Assert.Equal({False, True, True}, {alt, ctrl, shift})
        Assert.Equal("CTRL", character)
        ' The ByRef flags are overwritten on each call, so F12 clears the flags set by the call
        ' before.
        Hotkey_StringToParts("f12", alt, ctrl, shift, character)
        Assert.Equal({False, False, False, True}, {alt, ctrl, shift, character = "F12"})
        ' An empty string gives no modifiers and an empty character.
        Hotkey_StringToParts("", alt, ctrl, shift, character)
        Assert.Equal({False, False, False, True}, {alt, ctrl, shift, character = ""})
    End Sub

    <Fact>
    Sub Hotkey_PartsToString_PutsModifiersInAltCtrlShiftOrder()
        ' Modifiers are always written in Alt, Ctrl, Shift order.
        Assert.Equal("Alt+Ctrl+Shift+Z", Hotkey_PartsToString(True, True, True, "Z"))
        Assert.Equal("Ctrl+Shift+F7", Hotkey_PartsToString(False, True, True, "F7"))
        ' The character comes out in upper case: f3 gives F3.
        Assert.Equal("F3", Hotkey_PartsToString(False, False, False, "f3"))
    End Sub

    ''' <summary>
    ''' Function keys F1 to F12 pass alone or with modifiers, and a letter or digit needs two
    ''' modifiers. % and F13 are outside the allowed keys, and an empty string fails.
    ''' </summary>
    <Theory>
    <InlineData("F1", True), InlineData("f12", True), InlineData("Ctrl+F5", True),
     InlineData("Ctrl+Alt+Z", True), InlineData("Alt+Shift+7", True), InlineData("Ctrl+Z", False),
     InlineData("Ctrl+Alt+%", False), InlineData("Ctrl+Alt+F13", False), InlineData("", False)>
    Sub HotkeyStringIsValid_FunctionKeysOrALetterOrDigitWithTwoModifiers(ByVal hotkey As String, ByVal valid As Boolean)
        Assert.Equal(valid, HotkeyStringIsValid(hotkey))
    End Sub

    <Fact>
    Sub Ini_MissingKeyGivesTheDefault_WrittenValueReadsBackAndReplaces_NothingDeletes()
        InNewHome(Sub(home)
                      Dim file As String = home & "/rules.ini"
                      ' A file that does not exist yet gives each default.
                      Assert.Equal("none", nortaliaINI.GetString("S", "Name", "none", file))
                      Assert.Equal(7, nortaliaINI.GetInt("S", "Count", 7, file))
                      Assert.True(nortaliaINI.GetBool("S", "Flag", True, file))

                      nortaliaINI.WriteString("S", "Name", "first", file)
                      ' The second write replaces the first rather than adding a line.
                      nortaliaINI.WriteString("S", "Name", "second value", file)
                      nortaliaINI.WriteInt("S", "Count", 42, file)
                      ' Flag in section T is separate from Flag in S, which still reads its
                      ' default True.
                      nortaliaINI.WriteBool("T", "Flag", False, file)
                      Assert.Equal("second value", nortaliaINI.GetString("S", "Name", "none", file))
                      Assert.Equal(42, nortaliaINI.GetInt("S", "Count", 7, file))
                      Assert.False(nortaliaINI.GetBool("T", "Flag", True, file))
                      Assert.True(nortaliaINI.GetBool("S", "Flag", True, file))

                      ' Writing Nothing removes the key, so the default returns, while the other
                      ' keys in the section stay.
                      nortaliaINI.WriteString("S", "Name", Nothing, file)
                      Assert.Equal("none", nortaliaINI.GetString("S", "Name", "none", file))
                      Assert.Equal(42, nortaliaINI.GetInt("S", "Count", 7, file))
                  End Sub)
    End Sub

    <Fact>
    Sub Register_FirstRunKeyDaysLeftAndRegisteredKey()
        InNewHome(Sub(home)
                      ' A new home has no key, so the first check writes today's first-run key and
                      ' gives 14 days.
                      Register.CheckRegistrationStatusReg()
                      Assert.Equal(FirstRunKey(Date.Today), Register.GetRKey())
                      Assert.Equal(14, giDaysLeft)

                      ' Five days back leaves 14 − 5 = 9, which appears twice in the default
                      ' instance's title.
                      Register.SetRKey(FirstRunKey(Date.Today.AddDays(-5)))
                      Register.CheckRegistrationStatusReg()
                      Assert.Equal(9, giDaysLeft)
                      Assert.Equal("Windows Shortcut Manager--Trial Version: 9 days left - 9", Global.misaNia.My.MyProject.Forms.frmShortcuts.Text)

                      ' Fourteen days back leaves 0, the expired state.
                      Register.SetRKey(FirstRunKey(Date.Today.AddDays(-14)))
                      Register.CheckRegistrationStatusReg()
                      Assert.Equal(0, giDaysLeft)

                      ' The registered key gives -1 and a title without the trial text.
                      Register.SetRKey(Register.RegisteredKeyValue)
                      Register.CheckRegistrationStatusReg()
                      Assert.Equal(-1, giDaysLeft)
                      Assert.Equal("Windows Shortcut Manager", Global.misaNia.My.MyProject.Forms.frmShortcuts.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub FileNamesAndFullyQualifiedPaths()
        Assert.True(nortaliaUtils.File_IsValidFileName("My Expenses.lnk"))
        Assert.False(nortaliaUtils.File_IsValidFileName(""))
        ' '/' is not allowed in a file name.
        Assert.False(nortaliaUtils.File_IsValidFileName("docs/letter"))
        Assert.True(nortaliaUtils.File_IsValidFQPath("/usr/bin/gedit"))
        ' A relative path is refused because it is not rooted.
        Assert.False(nortaliaUtils.File_IsValidFQPath("bin/gedit"))
        ' A NUL character is not allowed in a path.
        Assert.False(nortaliaUtils.File_IsValidFQPath("/usr/bin/a" & ChrW(0)))
    End Sub

End Class
