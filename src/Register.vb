Option Explicit On
Imports Microsoft.Win32
Module Register
    Public Const nortaliaRegKeyName As String = "MartingaleNortalia"
    Public Const RegisteredKeyValue As String = "120162018899"
    Public Const ShortcutsSubkeyName As String = "Shortcuts"
    Public Const SerNum As String = "194855"
    Public Const MaxDays As Integer = 14
    Public giDaysLeft As Integer
    ''' <summary>
    ''' Save the 12-char key in the registry
    ''' </summary>
    ''' <param name="sValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetRKey(ByVal sValue As String) As Boolean
        Try
            Dim nortaliaSubkey, regkey As RegistryKey
            regkey = Registry.CurrentUser.OpenSubKey("Software", True)
            Dim SubName As String() = regkey.GetSubKeyNames
            If Not SubName.Contains(nortaliaRegKeyName) Then
                nortaliaSubkey = regkey.CreateSubKey(nortaliaRegKeyName) 'not there, create it
            Else
                nortaliaSubkey = regkey.OpenSubKey(nortaliaRegKeyName, True)
            End If
            nortaliaSubkey.SetValue(ShortcutsSubkeyName, sValue)
            regkey.Close()
            nortaliaSubkey.Close()
            Return True
        Catch ex As Exception
            nortalia.nortaliaUtils.ShowExceptionDialog(ex, Nothing)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Read the 12-char key from the registry
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRKey() As String
        Try
            Dim nortaliaSubkey, regkey As RegistryKey
            regkey = Registry.CurrentUser.OpenSubKey("Software", True)
            Dim SubName As String() = regkey.GetSubKeyNames
            Dim nortaliaKeyValue As String
            ' Key names match without regard to case (Mono returns them in lower case)
            If Not SubName.Contains(nortaliaRegKeyName, StringComparer.OrdinalIgnoreCase) Then
                nortaliaKeyValue = "" 'not there
            Else
                nortaliaSubkey = regkey.OpenSubKey(nortaliaRegKeyName, True)
                nortaliaKeyValue = CStr(nortaliaSubkey.GetValue(ShortcutsSubkeyName))
                nortaliaSubkey.Close()
            End If
            regkey.Close()
            Return nortaliaKeyValue
        Catch ex As Exception
            nortalia.nortaliaUtils.ShowExceptionDialog(ex, Nothing)
            Return "Error"
        End Try
    End Function
    Public Sub Unregister()
        ' Completely clean the registry
        Try
            Dim nortaliaSubkey, regkey As RegistryKey
            regkey = Registry.CurrentUser.OpenSubKey("Software", True)
            Dim SubName As String() = regkey.GetSubKeyNames
            If Not SubName.Contains(nortaliaRegKeyName) Then
               ' There isn't anything to delete
            Else
                nortaliaSubkey = regkey.OpenSubKey(nortaliaRegKeyName, True)
                nortaliaSubkey.DeleteSubKey(ShortcutsSubkeyName)
                nortaliaSubkey.Close()
            End If
            regkey.Close()
        Catch ex As Exception
            nortalia.nortaliaUtils.ShowExceptionDialog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' From regonly...see if this is the first time the user is running the program. If so, write the first time date 
    ''' to the registry along with the required key. If this isn't the first time, we have to process the key to see if
    ''' the program is registered, a trial period, or has expired.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckRegistrationStatusReg()
        '************
        'REGISTRY and KEY USAGE:
        'Key name (under Software) is MartingaleNortalia
        'Subkey name is Shortcuts
        'At the end of the 12-digit key, the 11th and 12th digits indicate paid registration:
        'If they are 99 this customer has purchased the program and there is no limitation
        'Any other value means the user is in trial mode
        'The 3rd and 4th digits are the month in which the user first ran the program.
        'The 7th and 8th digits are the day of the month on which the user first ran the program (before maybe downloading it).
        'The 11th and 12th digits are the last two digits of the year in which the user first ran the program.
        '
        'Display the remaining trial period days in the title bar at formopen
        '*************
        Dim FirstTimeDate, sKey As String
        sKey = GetRKey()
        If sKey = "" Then 'Maybe first time
            FirstTimeDate = "12" + Format(Month(Date.Today), "00") + "01" + Format(Microsoft.VisualBasic.DateAndTime.Day(Date.Today), "00") + "88" + DateAndTime.Year(Date.Today).ToString.Substring(2, 2)
            If SetRKey(FirstTimeDate) = False Then
                MsgBox("Error setting first time key.", MsgBoxStyle.Critical)
                Exit Sub
            Else
                giDaysLeft = MaxDays
            End If
        Else
            If sKey.Substring(10, 2) = "99" Then
                giDaysLeft = -1
            Else
                'Use the first time date to calculate the trial remaining days left--if it's only been used for a day or two,
                'the dates in nortaliaDate could indicate up to 30 days past the current month
                Dim nortaliaDate As String = sKey.Substring(2, 2) + "/" + sKey.Substring(6, 2) + "/" + sKey.Substring(10, 2)
                giDaysLeft = CInt(MaxDays - DateDiff(DateInterval.Day, CDate(nortaliaDate), Date.Today)) 'Will be negative if user keeps running.
                If giDaysLeft <= 0 Then
                    giDaysLeft = 0
                End If
            End If
        End If

        If giDaysLeft = 0 Then
            frmShortcuts.Text = "Windows Shortcut Manager--Trial Version Has Expired"
            Exit Sub
        Else
            If giDaysLeft = -1 Then
                frmShortcuts.Text = "Windows Shortcut Manager"
            Else
                frmShortcuts.Text = "Windows Shortcut Manager--Trial Version: " & CStr(giDaysLeft) & " days left - " & CStr(giDaysLeft)
            End If
        End If
    End Sub
End Module
