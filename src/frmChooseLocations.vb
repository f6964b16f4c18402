' Lets the user choose which search locations are enabled, stored as six boolean keys under the
' "SearchLocations" section of the INI file named by nortaliaINI.gsINIFile. On load the checkboxes
' are filled from that file, and Save writes them back, then has frmShortcuts reload its shortcut
' list. Each checkbox uses the same key name in both methods, so adding a location means editing
' both.
Imports misaNia.nortalia

Public Class frmChooseLocations

    Private Sub cmdClose_Click(sender As Object, e As System.EventArgs) Handles cmdClose.Click
        ' Closing discards checkbox changes unless Save was clicked first.
        Me.Close()
    End Sub

    Private Sub GetCurrentSettings()
        Try
            ' Each read passes True as its fallback value.
            Me.chkSearchCommonStartMenu.Checked = nortaliaINI.GetBool("SearchLocations", "CommonStartMenu", True, nortaliaINI.gsINIFile)
            Me.chkSearchStartMenu.Checked = nortaliaINI.GetBool("SearchLocations", "StartMenu", True, nortaliaINI.gsINIFile)
            Me.chkSearchStartup.Checked = nortaliaINI.GetBool("SearchLocations", "Startup", True, nortaliaINI.gsINIFile)
            Me.chkSearchCommonStartup.Checked = nortaliaINI.GetBool("SearchLocations", "CommonStartup", True, nortaliaINI.gsINIFile)
            Me.chkSearchFavorites.Checked = nortaliaINI.GetBool("SearchLocations", "Favorites", True, nortaliaINI.gsINIFile)
            Me.chkSearchDesktop.Checked = nortaliaINI.GetBool("SearchLocations", "Desktop", True, nortaliaINI.gsINIFile)

        Catch ex As Exception
            ' An exception stops the remaining reads, leaving later checkboxes in their designer
            ' state.
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub

    Private Sub SaveSettings()
        Try
            nortaliaINI.WriteBool("SearchLocations", "CommonStartMenu", Me.chkSearchCommonStartMenu.Checked, nortaliaINI.gsINIFile)
            nortaliaINI.WriteBool("SearchLocations", "StartMenu", Me.chkSearchStartMenu.Checked, nortaliaINI.gsINIFile)
            nortaliaINI.WriteBool("SearchLocations", "Startup", Me.chkSearchStartup.Checked, nortaliaINI.gsINIFile)
            nortaliaINI.WriteBool("SearchLocations", "CommonStartup", Me.chkSearchCommonStartup.Checked, nortaliaINI.gsINIFile)
            nortaliaINI.WriteBool("SearchLocations", "Favorites", Me.chkSearchFavorites.Checked, nortaliaINI.gsINIFile)
            nortaliaINI.WriteBool("SearchLocations", "Desktop", Me.chkSearchDesktop.Checked, nortaliaINI.gsINIFile)

        Catch ex As Exception
            ' A failure here skips the remaining writes, so the file can hold a mix of old and new
            ' values.
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub

    Private Sub frmChooseLocations_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        GetCurrentSettings()
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        ' Save the user settings
        Try
            SaveSettings()
            ' SaveSettings handles its own exceptions, so this refresh still runs after a failed
            ' write.
            frmShortcuts.GetAndShowShortcuts()

        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub


End Class
