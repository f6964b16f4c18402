Imports System.IO
Imports misaNia.nortalia

''' <summary>
''' Main window: it keeps ShortcutArray and the list view in step, and turns the create and
''' change-hotkey commands on or off from giDaysLeft, which Register.CheckRegistrationStatusReg
''' sets.
''' </summary>
Public Class frmShortcuts

    ''' <summary>
    ''' One entry for each .lnk file found in the locations to search
    ''' </summary>
    Public ShortcutArray As New List(Of clsShortcut)

    ' The [SearchLocations] keys, as frmChooseLocations writes them; each names an Environment.SpecialFolder.
    Private ReadOnly vLocations As String() = {"CommonStartMenu", "StartMenu", "Startup", "CommonStartup", "Favorites", "Desktop"}
    ' The [ShowColumns] keys, as frmColumnsToShow writes them, in the order the columns are shown.
    Private ReadOnly vColumns As String() = {"ShortcutFile", "Location", "Hotkey", "Character", "TargetPath", "StartFolder", "WindowStyle"}

    Private Sub frmShortcuts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' gsINIFile is set before anything else because FillShortcutArray and
            ' FillShortcutListview read [SearchLocations] and [ShowColumns] from it.
            ' CreateDirectory does nothing when the folder already exists.
            Dim sFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "misaNia")
            Directory.CreateDirectory(sFolder)
            nortaliaINI.gsINIFile = Path.Combine(sFolder, "misaNia.ini")

            ' Sets giDaysLeft and the window title. The tests show 14 on a first run, 0 once the
            ' trial is over and -1 when registered.
            Register.CheckRegistrationStatusReg()
            ' An expired trial still lists shortcuts and opens the settings, About and Register.
            mnuCreateShortcut.Enabled = (giDaysLeft <> 0)
            ' A registered copy (-1) and a running trial both keep these two commands.
            mnuChangeHotkey.Enabled = (giDaysLeft <> 0)

            GetAndShowShortcuts()
        Catch ex As Exception
            ' Any failure while loading is shown over this window, and the form still opens with
            ' whatever the list held when the error arose.
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The array must be refilled before the list, which builds its rows from ShortcutArray.
    ''' mnuChangeHotkey_Click calls this after saving, so the rows show the file as it was written.
    ''' </summary>
    Public Sub GetAndShowShortcuts()
        FillShortcutArray()
        FillShortcutListview()
    End Sub

    ''' <summary>
    ''' Reads every .lnk file (subfolders included) in each location that [SearchLocations] enables.
    ''' </summary>
    Public Sub FillShortcutArray()
        ' A late-bound COM object, looked up by ProgId. One instance serves every file, and the
        ' CreateShortcut call below depends on late binding.
        Dim oShell As Object = CreateObject("WScript.Shell")
        Dim sFolder As String

        ' Cleared first so that each call replaces the entries rather than appending duplicates.
        ShortcutArray.Clear()
        For Each sLocation As String In vLocations
            ' The default True makes a missing key count as enabled, so with no INI file all six
            ' locations are searched.
            If nortaliaINI.GetBool("SearchLocations", sLocation, True, nortaliaINI.gsINIFile) Then
                ' Enum.Parse works only because each vLocations entry is a SpecialFolder member
                ' name; a name that is not a member would throw ArgumentException.
                sFolder = Environment.GetFolderPath(CType([Enum].Parse(GetType(Environment.SpecialFolder), sLocation), Environment.SpecialFolder))
                ' A location with no folder on this machine is skipped.
                If sFolder <> "" AndAlso Directory.Exists(sFolder) Then
                    ' AllDirectories takes .lnk files from subfolders too. The order is whatever
                    ' GetFiles returns, which is why the tests sort the rows.
                    For Each sFile As String In Directory.GetFiles(sFolder, "*.lnk", SearchOption.AllDirectories)
                        ' The location key, not the folder path, is stored, and it is what the
                        ' Location column shows.
                        ShortcutArray.Add(New clsShortcut(oShell.CreateShortcut(sFile), sLocation))
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows one column for each [ShowColumns] key that is True and one row for each shortcut.
    ''' </summary>
    Public Sub FillShortcutListview()
        ' Holds the shown keys in vColumns order, so each row's values line up with the headers
        ' added below.
        Dim vShown As New List(Of String)
        Dim vValues As List(Of String)

        lvShortcuts.BeginUpdate()
        ' ListView.Clear drops the columns as well as the items, so the header set is rebuilt from
        ' [ShowColumns] on every call.
        lvShortcuts.Clear()
        For Each sColumn As String In vColumns
            If nortaliaINI.GetBool("ShowColumns", sColumn, True, nortaliaINI.gsINIFile) Then
                vShown.Add(sColumn)
                ' The key itself is the header text, and every column starts 95 pixels wide.
                lvShortcuts.Columns.Add(sColumn, 95)
            End If
        Next
        For Each oShortcut As clsShortcut In ShortcutArray
            vValues = New List(Of String)
            For Each sColumn As String In vShown
                vValues.Add(ColumnValue(oShortcut, sColumn))
            Next
            ' Tag keeps the clsShortcut so mnuChangeHotkey_Click can get it back from the selected
            ' row. With only Hotkey and TargetPath shown, a row reads {"Ctrl+Alt+E",
            ' "/usr/bin/gedit"}.
            lvShortcuts.Items.Add(New ListViewItem(vValues.ToArray())).Tag = oShortcut
        Next
        lvShortcuts.EndUpdate()
    End Sub

    ''' <summary>
    ''' Maps a [ShowColumns] key to the cell text. "WindowStyle" and any unknown key fall to Case
    ''' Else.
    ''' </summary>
    Private Function ColumnValue(ByVal oShortcut As clsShortcut, ByVal sColumn As String) As String
        With oShortcut
            Select Case sColumn
                Case "ShortcutFile"
                    Return Path.GetFileName(.Lnk.FullName)
                Case "Location"
                    Return .Location
                Case "Hotkey"
                    Return .Lnk.Hotkey
                Case "Character"
                    ' The tests show "E" for Ctrl+Alt+E and "F7" for F7, that is, the hotkey
                    ' without its modifiers.
                    Return .Character
                Case "TargetPath"
                    Return .Lnk.TargetPath
                Case "StartFolder"
                    Return .Lnk.WorkingDirectory
                Case Else
                    ' Gives the eWindowStyle member name for the stored integer: 1 shows Normal, 3
                    ' Maximized and 7 Minimized. A number with no member gives Nothing, which
                    ' shows as an empty cell.
                    Return [Enum].GetName(GetType(Main.eWindowStyle), .Lnk.WindowStyle)
            End Select
        End With
    End Function

    ''' <summary>
    ''' One handler serves five menu items. The sender picks the dialog, and any sender not matched
    ''' earlier opens frmAbout.
    ''' </summary>
    Private Sub mnuDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateShortcut.Click, mnuLocations.Click, mnuColumns.Click, mnuRegister.Click, mnuAbout.Click
        Try
            Dim frm As Form
            If sender Is mnuCreateShortcut Then
                frm = New frmCreateShortcut
            ElseIf sender Is mnuLocations Then
                frm = New frmChooseLocations
            ElseIf sender Is mnuColumns Then
                frm = New frmColumnsToShow
            ElseIf sender Is mnuRegister Then
                frm = New frmRegister
            Else
                frm = New frmAbout
            End If
            ' A form shown with ShowDialog is not disposed on close, so Using disposes it once the
            ' modal loop returns. The main list is not refreshed here.
            Using frm
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub

    Private Sub mnuChangeHotkey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangeHotkey.Click
        Try
            If lvShortcuts.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            ' Only the first selected row is used; FillShortcutListview set its Tag.
            Dim oShortcut As clsShortcut = CType(lvShortcuts.SelectedItems(0).Tag, clsShortcut)
            ' The current hotkey is the default answer, and InputBox returns "" on Cancel.
            Dim sHotkey As String = InputBox("New hotkey for " & Path.GetFileName(oShortcut.Lnk.FullName) & " (e.g. Ctrl+Alt+Z or F7):", "Change Hotkey", oShortcut.Lnk.Hotkey)
            ' An empty answer (or Cancel) leaves the shortcut as it is.
            If sHotkey = "" Then
                Exit Sub
            End If
            ' Per the tests, F1 to F12 pass alone, while a letter or digit needs two of Alt, Ctrl
            ' and Shift, so Ctrl+Z is refused.
            If basHotkeys.HotkeyStringIsValid(sHotkey) = False Then
                MsgBox("Please choose a valid shortcut key; either a function key (F1-F12) or a letter or digit with at least two modifiers from Alt, Ctrl and Shift", vbExclamation)
                Exit Sub
            End If
            ' The in-memory object changes first, Save writes it to the file, and then the list is
            ' rebuilt from disk, so its rows hold new clsShortcut objects.
            oShortcut.UpdateHotkey(sHotkey)
            oShortcut.Save()
            GetAndShowShortcuts()
        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub

    Private Sub lvShortcuts_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvShortcuts.DoubleClick
        ' Checked here so that a double-click cannot change a hotkey once the trial has run out.
        If mnuChangeHotkey.Enabled Then
            mnuChangeHotkey_Click(sender, e)
        End If
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

End Class
