' Builds a desktop .lnk shortcut through the WScript.Shell COM object from a file name, target,
' start-in folder, optional hotkey and window style. The field values persist in the "Create"
' section of the INI file: LoadSettings fills the controls when the form loads, and SaveSettings
' writes them back on cancel and after each save attempt. The save button runs CreateShortcut,
' then asks frmShortcuts to rebuild its shortcut array and list view. CreateShortcut shows its own
' messages and returns quietly on bad input, so the settings save and list refresh run even when
' no link was written.
Imports misaNia.nortalia

Public Class frmCreateShortcut

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Settings are saved on cancel too, so the next opening of the form restores whatever was
        ' typed.
        SaveSettings()
        Me.Close()
    End Sub

    Private Sub frmCreateShortcut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSettings()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            CreateShortcut()                        ' do the real work here
            ' This runs after CreateShortcut whether it wrote a link or stopped at a validation
            ' message, because that method reports problems itself instead of throwing.
            SaveSettings()
            frmShortcuts.FillShortcutArray()
            frmShortcuts.FillShortcutListview()
        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub
#Region "Form_settings"
    Private Sub SaveSettings()
        Try
            Dim iWindowStyle As Integer
            ' Every key lives in the "Create" section, and LoadSettings reads back these same
            ' keys.
            nortaliaINI.WriteString("Create", "Filename", Me.txtFileName.Text, nortaliaINI.gsINIFile)
            nortaliaINI.WriteString("Create", "Target", Me.txtTarget.Text, nortaliaINI.gsINIFile)
            nortaliaINI.WriteString("Create", "StartIn", Me.txtStartIn.Text, nortaliaINI.gsINIFile)
            ' Booleans are stored as their ToString text and read back with GetBool.
            nortaliaINI.WriteString("Create", "Alt", Me.chkAlt.Checked.ToString, nortaliaINI.gsINIFile)
            nortaliaINI.WriteString("Create", "Ctrl", Me.chkCtrl.Checked.ToString, nortaliaINI.gsINIFile)
            nortaliaINI.WriteString("Create", "Shift", Me.chkShift.Checked.ToString, nortaliaINI.gsINIFile)
            nortaliaINI.WriteString("Create", "Character", Me.txtCharacter.Text, nortaliaINI.gsINIFile)
            ' These codes are the WScript.Shell WindowStyle values and must match the Select Case
            ' in LoadSettings.
            If (Me.optionNormal.Checked) Then
                iWindowStyle = Main.eWindowStyle.Normal
            ElseIf (Me.optionMaximized.Checked) Then
                iWindowStyle = Main.eWindowStyle.Maximized
            ElseIf (Me.optionMinimized.Checked) Then
                iWindowStyle = Main.eWindowStyle.Minimized
            Else
                ' If no option button is checked, Normal is stored.
                iWindowStyle = Main.eWindowStyle.Normal
            End If
            nortaliaINI.WriteInt("Create", "WindowStyle", iWindowStyle, nortaliaINI.gsINIFile)
        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try

    End Sub


    Private Sub LoadSettings()
        Try
            Me.txtFileName.Text = nortaliaINI.GetString("Create", "Filename", "", nortaliaINI.gsINIFile)
            Me.txtTarget.Text = nortaliaINI.GetString("Create", "Target", "", nortaliaINI.gsINIFile)
            Me.txtStartIn.Text = nortaliaINI.GetString("Create", "StartIn", "", nortaliaINI.gsINIFile)
            Me.chkAlt.Checked = nortaliaINI.GetBool("Create", "Alt", False, nortaliaINI.gsINIFile)
            Me.chkCtrl.Checked = nortaliaINI.GetBool("Create", "Ctrl", False, nortaliaINI.gsINIFile)
            Me.chkShift.Checked = nortaliaINI.GetBool("Create", "Shift", False, nortaliaINI.gsINIFile)
            Me.txtCharacter.Text = nortaliaINI.GetString("Create", "Character", "", nortaliaINI.gsINIFile)
            ' A missing key defaults to Normal, and any stored number that matches none of the
            ' three styles falls to Case Else, which also selects Normal.
            Select Case nortaliaINI.GetInt("Create", "WindowStyle", Main.eWindowStyle.Normal, nortaliaINI.gsINIFile)
                Case Main.eWindowStyle.Normal
                    Me.optionNormal.Checked = True

                Case Main.eWindowStyle.Minimized
                    Me.optionMinimized.Checked = True

                Case Main.eWindowStyle.Maximized
                    Me.optionMaximized.Checked = True

                Case Else
                    Me.optionNormal.Checked = True

            End Select
        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub
#End Region

#Region "Logic"

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Try

            Dim temp As String
            dialog_File.InitialDirectory = "c:\"
            dialog_File.Filter = "exe files (*.exe)|*.exe|All files (*.*)|*.*"
            ' FilterIndex is 1-based, so 2 starts the dialog on the "All files" filter rather than
            ' the exe filter.
            dialog_File.FilterIndex = 2
            ' This puts the process's current directory back to where it was after the dialog
            ' closes.
            dialog_File.RestoreDirectory = True
            If dialog_File.ShowDialog() = Windows.Forms.DialogResult.OK Then
                temp = dialog_File.FileName
            Else
                ' Cancelling the dialog clears the target instead of keeping the previous text.
                temp = ""
            End If
            txtTarget.Text = temp
        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try

    End Sub

    Private Sub CreateShortcut()
        Dim oShell As Object
        Dim oLink As Object
        Try
            Dim sHotkey As String = ""
            ' The link is always placed in the current user's Desktop folder.
            Dim sDesktop As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
            Dim sFile As String = txtFileName.Text
            ' check that sFile is non-empty and valid:
            If sFile = "" Then
                MsgBox("Please enter a valid name for the shortcut file (no extension).", vbExclamation)
                Exit Sub
            End If
            ' The name is checked before ".lnk" is appended, so the check sees only what the user
            ' typed.
            If nortaliaUtils.File_IsValidFileName(sFile) = False Then
                MsgBox("name " & sFile & " is not a valid file name.", vbExclamation)
                Exit Sub
            End If
            ' check that name ends in ".lnk" and add it if absent
            If txtFileName.Text.ToLower.EndsWith(".lnk") = False Then
                sFile = sFile & ".lnk"
            End If

            Dim Fullname As String = sDesktop & "\" & sFile
            If System.IO.File.Exists(Fullname) Then
                ' Answering No abandons the whole operation and leaves the existing file
                ' untouched.
                If MsgBox("The shortcut file " & Fullname & " is in use. Overwrite?", vbQuestion Or vbYesNo) = vbNo Then
                    Exit Sub
                End If
            End If
            Dim sTarget As String = txtTarget.Text
            If sTarget = "" Then
                MsgBox("Please enter a valid target.", vbExclamation)
                Exit Sub
            End If
            If nortaliaUtils.File_IsValidFQPath(sTarget) = False Then
                MsgBox("Target " & sTarget & " is not a valid path name.", vbExclamation)
                Exit Sub
            End If
            ' A hotkey is built only when at least one modifier is ticked or a character is
            ' entered; if all of these are blank, the link gets no hotkey.
            If Me.chkAlt.Checked = False And Me.chkCtrl.Checked = False And Me.chkShift.Checked = False And Me.txtCharacter.Text = "" Then
                ' no hotkey user preference to write
                sHotkey = ""
            Else    ' build a combined string for the hotkey
                sHotkey = basHotkeys.Hotkey_PartsToString(Me.chkAlt.Checked, Me.chkCtrl.Checked, Me.chkShift.Checked, Me.txtCharacter.Text)
                ' The combined string has to pass HotkeyStringIsValid, otherwise nothing is
                ' written.
                If basHotkeys.HotkeyStringIsValid(sHotkey) = False Then
                    MsgBox("Please choose a valid shortcut key; either a function key (F1-F12) or a letter or digit with at least two modifiers from Alt, Ctrl and Shift", vbExclamation)
                    Exit Sub
                End If
            End If

            ' Late binding through Object is used, so the property names below are resolved only
            ' at run time.
            oShell = CreateObject("WScript.Shell")                                          'get a handle for shell object
            ' This returns a link object for the path, but nothing is written to disk until save
            ' is called.
            oLink = oShell.CreateShortcut(sDesktop & "\" & sFile)
            'the link object has properties which map to the Properties dialog box for shortcuts
            'first, the simplest one -- path to invoked program
            oLink.TargetPath = sTarget

            ' hotkey
            If sHotkey <> "" Then
                oLink.Hotkey = sHotkey
            End If

            ' start in -- blank is allowed
            If txtStartIn.Text <> "" Then
                ' A blank start-in folder leaves WorkingDirectory unset on the link.
                oLink.WorkingDirectory = txtStartIn.Text
            End If

            ' window style
            If Me.optionNormal.Checked Then
                oLink.WindowStyle = Main.eWindowStyle.Normal
            ElseIf Me.optionMaximized.Checked Then
                oLink.WindowStyle = Main.eWindowStyle.Maximized
            ElseIf Me.optionMinimized.Checked Then
                oLink.WindowStyle = Main.eWindowStyle.Minimized
            Else
                oLink.WindowStyle = Main.eWindowStyle.Normal          ' by default
            End If

            ' The .lnk file is written here; if the file already existed, it is replaced.
            oLink.save()
            oLink = Nothing
            oShell = Nothing
            MsgBox("A shortcut named " & sFile & " with target " & sTarget & " has been placed on your desktop.", vbInformation)

        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub
#End Region

End Class
