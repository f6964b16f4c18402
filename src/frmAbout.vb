' Sets the about box's version label when the form loads, adding the registered name read from the
' INI file's Register section. The OK button closes the form, and the other button opens a web
' page.
Imports misaNia.nortalia.nortaliaUtils
Imports misaNia.nortalia.nortaliaINI

Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sName As String
        Dim sLastName As String

        Try
            sName = GetString("Register", "FirstName", "", gsINIFile)
            sLastName = GetString("Register", "LastName", "", gsINIFile)

            ' Both names must be non-empty, so if FirstName is set but LastName is blank, the
            ' label shows only the version.
            If (sName <> "") And (sLastName <> "") Then
                lblVersion.Text = "Version " & Application.ProductVersion & " - Registered to " & sName & " " & sLastName
            Else
                lblVersion.Text = "Version " & Application.ProductVersion
            End If
        Catch ex As Exception
            ShowExceptionDialog(ex, Me)
        End Try

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdVisitElnoTro_Click(sender As Object, e As EventArgs) Handles cmdVisitElnoTro.Click
        Try
            ' The shell opens the address string, and any failure goes to the same exception
            ' dialog.
            Process.Start("www.elnotro.com")
        Catch ex As Exception
            ShowExceptionDialog(ex, Me)
        End Try
    End Sub
End Class
