''' <summary>
''' One test for each job, through the program's own forms as it joins them.
''' </summary>
Public Class JobTests

    <Fact>
    Sub Start_NewHomeShowsTrialDaysLeft()
        InNewHome(Sub(home)
                      Dim main As frmShortcuts = StartMain()
                      Assert.Equal("Windows Shortcut Manager--Trial Version: 14 days left - 14", main.Text)
                      Assert.True(main.mnuCreateShortcut.Enabled)
                      Assert.True(main.mnuChangeHotkey.Enabled)
                  End Sub)
    End Sub

End Class
