' Seven checkboxes mirror seven Boolean keys in the ShowColumns section of the INI file named by
' nortaliaINI.gsINIFile. Loading the form reads the keys into the checkboxes, and Save writes them
' back and then has frmShortcuts refill its list view. Closing writes nothing.
Imports misaNia.nortalia

Public Class frmColumnsToShow

    Private Sub frmColumnsToShow_Load(sender As Object, e As EventArgs) Handles Me.Load
        GetCurrentSettings()
    End Sub

    ''' <summary>
    ''' Runs on every load, so the checkboxes always reflect the file rather than edits that were
    ''' never saved.
    ''' </summary>
    Private Sub GetCurrentSettings()

        Try
            With Me
                .chkShowLocation.Checked = nortaliaINI.GetBool("ShowColumns", "Location", True, nortaliaINI.gsINIFile)
                .chkShowCharacter.Checked = nortaliaINI.GetBool("ShowColumns", "Character", True, nortaliaINI.gsINIFile)
                .chkShowHotkey.Checked = nortaliaINI.GetBool("ShowColumns", "Hotkey", True, nortaliaINI.gsINIFile)
                .chkShowShortcutFile.Checked = nortaliaINI.GetBool("ShowColumns", "ShortcutFile", True, nortaliaINI.gsINIFile)
                .chkShowStartFolder.Checked = nortaliaINI.GetBool("ShowColumns", "StartFolder", True, nortaliaINI.gsINIFile)
                .chkShowTargetPath.Checked = nortaliaINI.GetBool("ShowColumns", "TargetPath", True, nortaliaINI.gsINIFile)
                .chkShowWindowStyle.Checked = nortaliaINI.GetBool("ShowColumns", "WindowStyle", True, nortaliaINI.gsINIFile)
            End With

        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the same seven keys that GetCurrentSettings reads. A key added or renamed here must
    ''' also change there, or the two will disagree.
    ''' </summary>
    Private Sub SaveSettings()

        Try
            With Me
                nortaliaINI.WriteBool("ShowColumns", "Location", .chkShowLocation.Checked, nortaliaINI.gsINIFile)
                nortaliaINI.WriteBool("ShowColumns", "Character", .chkShowCharacter.Checked, nortaliaINI.gsINIFile)
                nortaliaINI.WriteBool("ShowColumns", "Hotkey", .chkShowHotkey.Checked, nortaliaINI.gsINIFile)
                nortaliaINI.WriteBool("ShowColumns", "ShortcutFile", .chkShowShortcutFile.Checked, nortaliaINI.gsINIFile)
                nortaliaINI.WriteBool("ShowColumns", "StartFolder", .chkShowStartFolder.Checked, nortaliaINI.gsINIFile)
                nortaliaINI.WriteBool("ShowColumns", "TargetPath", .chkShowTargetPath.Checked, nortaliaINI.gsINIFile)
                nortaliaINI.WriteBool("ShowColumns", "WindowStyle", .chkShowWindowStyle.Checked, nortaliaINI.gsINIFile)
            End With

        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        Try
            ' SaveSettings catches and shows its own exceptions. A failed write therefore still
            ' goes on to the refill below.
            SaveSettings()
            ' Must come after the save, so the list view rebuilds from the values just written.
            frmShortcuts.FillShortcutListview()
        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Checkbox changes not saved first are dropped.
        Me.Close()
    End Sub

End Class
