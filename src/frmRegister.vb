' Registration dialog that requires both name fields, compares the entered serial with one
' accepted value and, on a match, stores a registration key through Register and saves the names
' to the INI file. Registration status is rechecked after any serial outcome, and any exception is
' shown in an error dialog owned by this form.
Imports misaNia.nortalia
 
Public Class frmRegister
 
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    Private Sub cmdRegister_Click(sender As System.Object, e As System.EventArgs) Handles cmdRegister.Click
        Try
            Dim serial As String = txtSerialNumber.Text

            ' An empty first or last name exits here before the serial is checked, so no key or
            ' INI entries are written.
            If txtFirstName.Text = String.Empty Then
                MsgBox("Please enter a first and last name.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If txtLastName.Text = String.Empty Then
                MsgBox("Please enter a first and last name.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If serial = "194855" Then
                ' The names are saved only when SetRKey returns True; on False nothing is written.
                If Not Register.SetRKey("120162018899") Then
                    MsgBox("Error registering.", MsgBoxStyle.Critical)
                Else
                    nortaliaINI.WriteString("Register", "FirstName", txtFirstName.Text, nortaliaINI.gsINIFile)
                    nortaliaINI.WriteString("Register", "LastName", txtLastName.Text, nortaliaINI.gsINIFile)
                    MsgBox("Thank you for registering. Please restart the program.", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("This is not a valid serial number.", MsgBoxStyle.Critical)
            End If

            ' Runs after both valid and invalid serials, but not after the early exits for a
            ' missing name.
            Register.CheckRegistrationStatusReg()

        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub

    Private Sub cmdVisitElnoTro_Click(sender As System.Object, e As System.EventArgs) Handles cmdVisitElnoTro.Click
        Try
            ' Goes through the shell so the system's default handler opens it; any failure is
            ' caught below.
            Diagnostics.Process.Start("www.elnotro.com")
        Catch ex As Exception
            nortaliaUtils.ShowExceptionDialog(ex, Me)
        End Try
    End Sub
End Class
