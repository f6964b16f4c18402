Imports System.Runtime.InteropServices
Imports System.Collections.Specialized
Imports System.Text
Imports System.Windows.Forms

Namespace nortalia
''' <summary>
''' Manipulate .INI resource files
''' </summary>
Friend NotInheritable Class nortaliaINI

    ''' <summary>
    ''' The methods below take the file path as a parameter and do not read this field.
    ''' </summary>
    Public Shared gsINIFile As String


#Region "Win32 Function Declarations"

    ''' <summary>
    ''' The Unicode entry point is used, so nSize and the returned length count characters, not
    ''' bytes.
    ''' </summary>
    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function GetPrivateProfileString( _
    ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer
    End Function

    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function WritePrivateProfileString(ByVal lpAppName As String, _
                                                      ByVal lpKeyName As String, _
                                                      ByVal lpString As String, _
                                                      ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' No CharSet is given, so strings are passed as ANSI.
    ''' </summary>
    <DllImport("kernel32.dll")> _
    Private Shared Function GetPrivateProfileInt(ByVal lpAppName As String, _
                                                 ByVal lpKeyName As String, _
                                                 ByVal nDefault As Integer, _
                                                 ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' The ANSI entry point fills the buffer with bytes in the system's ANSI code page, which the
    ''' parsers below decode with Encoding.Default.
    ''' </summary>
    <DllImport("kernel32.dll")> _
    Private Shared Function GetPrivateProfileSection(ByVal lpAppName As String, _
                                                     ByVal ReturnBuffer() As Byte, _
                                                     ByVal nSize As Integer, _
                                                     ByVal lpFileName As String) As Integer
    End Function

    <DllImport("kernel32.dll")> _
    Private Shared Function WritePrivateProfileSection(ByVal lpSectionName As String, _
                                                       ByVal lpString As String, _
                                                       ByVal lpFileName As String) As Boolean
    End Function

    <DllImport("kernel32.dll")> _
    Private Shared Function GetPrivateProfileSectionNames(ByVal ReturnBuffer() As Byte, _
                                                          ByVal nSize As Integer, _
                                                          ByVal lpFileName As String) As Integer
    End Function


#End Region

    ''' <summary>
    ''' Only shared members exist, so no instance is ever created.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Read a String from a file
    ''' </summary>
    ''' <param name="Section">Section to read</param>
    ''' <param name="Key">Key to read</param>
    ''' <param name="nortaliaDefault">If empty return this default value</param>
    ''' <param name="sINIFile">.INI File to use</param>
    ''' <returns>String or nothing if error</returns>
    Public Shared Function GetString(ByVal Section As String, ByVal Key As String, ByVal nortaliaDefault As String, ByVal sINIFile As String) As String

        ' Values longer than 255 characters come back cut short, since the buffer holds 256
        ' characters including the terminating null.
        Try
            ' Read from INI file
            Dim sTemp As String = New [String](" "c, 256)
            Dim nLength As Integer
            ' The count excludes the terminating null. For a missing key it is the length of the
            ' default.
            nLength = GetPrivateProfileString(Section, Key, nortaliaDefault, sTemp, 256, sINIFile)
            If nLength > 0 Then
                Return sTemp.Substring(0, nLength)
            Else
                Return [String].Empty
            End If
        Catch ex As Exception
            ' The error is shown in a message box. Nothing is returned only when an exception
            ' occurred, and an empty string when nothing was read.
            CatchError(Nothing, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Read an Integer from the .INI file
    ''' </summary>
    ''' <param name="Section">Section to read</param>
    ''' <param name="Key">Key to read</param>
    ''' <param name="nortaliaDefault">If empty return this default value</param>
    ''' <param name="sINIFile">.INI File to use</param>
    ''' <returns>Integer or zero if error</returns>
    Public Shared Function GetInt(ByVal Section As String, ByVal Key As String, ByVal nortaliaDefault As Integer, ByVal sINIFile As String) As Integer
        ' A missing key yields the default. The zero returned on error cannot be told apart from a
        ' stored zero.
        Try
            ' Read from INI file
            Return GetPrivateProfileInt(Section, Key, nortaliaDefault, sINIFile)
        Catch ex As Exception
            CatchError(Nothing, ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Read a binary from a file
    ''' </summary>
    ''' <param name="Section">Section to read</param>
    ''' <param name="Key">Key to read</param>
    ''' <param name="nortaliaDefault">If empty return this default value</param>
    ''' <param name="sINIFile">.INI File to use</param>
    ''' <returns>True/False or false if error</returns>
    Public Shared Function GetBool(ByVal Section As String, ByVal Key As String, ByVal nortaliaDefault As Boolean, ByVal sINIFile As String) As Boolean
        Try
            Dim bOutBool As Boolean


            ' Read from INI file
            Dim sTemp As String = GetString(Section, Key, nortaliaDefault.ToString, sINIFile)

            ' TryParse ignores case, so "true" and "FALSE" work, but "1" or "yes" give False
            ' rather than the default.
            If Boolean.TryParse(sTemp, bOutBool) Then
                Return bOutBool
            Else
                Return False
            End If

        Catch ex As Exception
            CatchError(Nothing, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Write Boolean (True/False) to a .INI File
    ''' </summary>
    ''' <param name="Section">Section to write to</param>
    ''' <param name="Key">Key value</param>
    ''' <param name="Value">Value to write</param>
    ''' <param name="sINIFile">.INI file to use</param>
    Public Shared Sub WriteBool(ByVal Section As String, ByVal Key As String, ByVal Value As Boolean, ByVal sINIFile As String)
        ' Writes "True" or "False", which GetBool reads back.
        Try
            ' Write to INI file
            WriteString(Section, Key, Value.ToString, sINIFile)
            ' Flush Write Cache
            nortaliaINIFlush(sINIFile)
        Catch ex As Exception
            CatchError(Nothing, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Write String value to a .INI File
    ''' </summary>
    ''' <param name="Section">Section to write to</param>
    ''' <param name="Key">Name of key to write</param>
    ''' <param name="Value">Value to write</param>
    ''' <param name="sINIFile">.INI file to use</param>
    Public Shared Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal sINIFile As String)
        ' Passing Nothing as Value deletes the key. The API's return value is not checked, so only
        ' managed exceptions reach CatchError.
        Try
            ' Write to INI File
            WritePrivateProfileString(Section, Key, Value, sINIFile)
            ' Flush Write Cache
            nortaliaINIFlush(sINIFile)
        Catch ex As Exception
            CatchError(Nothing, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Write Integer value to a .INI file
    ''' </summary>
    ''' <param name="Section">Section to write to</param>
    ''' <param name="Key">Name of key to write</param>
    ''' <param name="Value">Value to write</param>
    ''' <param name="sINIFile">File to use</param>
    Public Shared Sub WriteInt(ByVal Section As String, ByVal Key As String, ByVal Value As Integer, ByVal sINIFile As String)
        Try
            ' Write to INI file
            WriteString(Section, Key, Value.ToString, sINIFile)
            ' Flush Write Cache
            nortaliaINIFlush(sINIFile)
        Catch ex As Exception
            CatchError(Nothing, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Flush write cache for a .INI file
    ''' </summary>
    ''' <param name="sINIFile">File to flush</param>
    Private Shared Sub nortaliaINIFlush(ByVal sINIFile As String)

        Try
            ' A call with all names set to Nothing makes Windows write its cached copy of the file
            ' to disk.
            WritePrivateProfileString(Nothing, Nothing, Nothing, sINIFile)
        Catch ex As Exception
            CatchError(Nothing, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Read a section out of a .INI file
    ''' </summary>
    ''' <param name="section">Section to read</param>
    ''' <param name="filename">File to use</param>
    ''' <returns>Section or nothing if error, empty string collection if none</returns>
    Public Shared Function GetSection(ByVal section As String, ByVal filename As String) As StringCollection

        Try
            ' Nothing means an exception occurred. An empty collection means the section is
            ' missing or empty.
            Dim itemCollection As StringCollection = New StringCollection()
            ' 32768 bytes. One byte less is passed as the size, and any longer section is cut
            ' short.
            Dim buffer As Byte() = New Byte(32767) {}
            Dim bufLen As Integer = 0

            ' Load the section data into Buffer the return length is the length of the section
            bufLen = GetPrivateProfileSection(section, buffer, buffer.GetUpperBound(0), filename)
            ' The data is a list of "key=value" entries, each ended by a zero byte, with an extra
            ' zero at the end. An entry is added when its zero is reached, and consecutive zeros
            ' add nothing.
            If bufLen > 0 Then
                Dim j As Integer
                Dim item As StringBuilder = New StringBuilder()
                Dim sText As String = Encoding.Default.GetString(buffer, 0, bufLen)

                ' Loop through the allocated buffer once
                For j = 0 To sText.Length - 1
                    ' You have a 0 and either the next item or a terminating 0
                    If sText(j) <> vbNullChar Then
                        ' Not a 0 then append the value
                        item.Append(sText(j))
                    Else
                        ' the character is a 0 so stop
                        If item.Length > 0 Then
                            ' Because there are two 0s together then we are done so add the item to the collection
                            itemCollection.Add(item.ToString())
                            ' A new builder starts the next entry.
                            item = New StringBuilder()
                        End If
                    End If
                Next
            End If
            Return itemCollection
        Catch ex As Exception
            CatchError(Nothing, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Write section to an .INI file
    ''' </summary>
    ''' <param name="filename">Full path</param>
    ''' <param name="section">Name of section</param>
    ''' <param name="items">Collection of which each item is of the form <key>=<value></param>
    ''' <returns>True if OK</returns>
    Public Shared Function WriteSection(ByVal filename As String, ByVal section As String, ByVal items As StringCollection) As Boolean
        ' The API replaces every key in the section with these items. For {"a=1","b=2"} the string
        ' built is "a=1\0b=2\0\0".
        Try
            Dim collectionBuilder As StringBuilder = New StringBuilder()
            Dim item As String

            ' Loop through the collection adding the String object plus the null char. ToString or
            ' a foreach loop could be used to iterate but then we wouldn't need the overloaded
            ' IEnumerator object so I did it this way instead.
            Dim enumerator As StringEnumerator = items.GetEnumerator()
            Do While enumerator.MoveNext()
                item = enumerator.Current
                collectionBuilder.Append(item)
                collectionBuilder.Append(vbNullChar)
            Loop
            'Terminate with extra empty string.
            collectionBuilder.Append(vbNullChar)

            ' The String is passed whole, including its embedded null characters.
            Return WritePrivateProfileSection(section, collectionBuilder.ToString(), filename)
        Catch ex As Exception
            CatchError(Nothing, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Get all section names from an .ini file	
    ''' </summary>
    ''' <returns>String Collection, nothing if error</returns>
    Public Shared Function GetSectionNames(ByVal filename As String) As StringCollection
        Try
            Dim itemCollection As StringCollection = New StringCollection()
            Dim buffer As Byte() = New Byte(32767) {}
            Dim bufLen As Integer = 0

            ' Load the section data into Buffer the return length is the length of the section
            bufLen = GetPrivateProfileSectionNames(buffer, buffer.GetUpperBound(0), filename)
            ' Same layout as in GetSection, but the entries are section names.
            If bufLen > 0 Then
                Dim j As Integer
                Dim item As StringBuilder = New StringBuilder()
                Dim sText As String = Encoding.Default.GetString(buffer, 0, bufLen)

                ' Loop through the allocated buffer once
                For j = 0 To sText.Length - 1
                    ' You have a 0 and either the next item or a terminating 0
                    If sText(j) <> vbNullChar Then
                        ' Not a 0 then append the value
                        item.Append(sText(j))
                    Else
                        ' the character is a 0 so stop
                        If item.Length > 0 Then
                            ' Because there are two 0s together then we are done so add the item to the collection
                            itemCollection.Add(item.ToString())
                            item = New StringBuilder()
                        End If
                    End If
                Next
            End If
            Return itemCollection
        Catch ex As Exception
            CatchError(Nothing, ex)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Delete Section from .INI file
    ''' </summary>
    ''' <param name="Section">Section to delete</param>
    ''' <param name="IniFile">.INI file to use</param>
    ''' <returns>Success</returns>
    Public Shared Function DeleteSection(ByVal Section As String, ByVal IniFile As String) As Integer

        ' A Nothing key name removes the whole section. A nonzero result means success.
        Try
            ' Delete from INI file
            Return WritePrivateProfileString(Section, Nothing, String.Empty, IniFile)
        Catch ex As Exception
            CatchError(Nothing, ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Delete a Key in the .INI file
    ''' </summary>
    ''' <param name="Section">Section to look in</param>
    ''' <param name="KeyName">Key name to delete</param>
    ''' <param name="IniFile">.INI file to use</param>
    ''' <returns>an Integer</returns>
    Public Shared Function DeleteKey(ByVal Section As String, ByVal KeyName As String, ByVal IniFile As String) As Integer

        ' A Nothing value removes only this key.
        Try
            ' Delete Key from INI file
            Return WritePrivateProfileString(Section, KeyName, Nothing, IniFile)
        Catch ex As Exception
            CatchError(Nothing, ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Return all key names from a given section of a .INI file
    ''' </summary>
    ''' <param name="section">The Section to read</param>
    ''' <param name="filename">The .INI file name and path</param>
    ''' <returns>Collection or nothing if error</returns>
    Public Shared Function GetKeyNames(ByVal section As String, ByVal filename As String) As StringCollection
        Try
            Dim itemCollection As StringCollection = New StringCollection()
            Dim iBufLen As Integer
            ' Must use fixed-length String for the Win32 API call.
            Dim sBuf As String = New String(" "c, 10256)
            Dim asSplit As String()
            Dim iCount As Integer

            ' A Nothing key name makes the API return every key name in the section, each followed
            ' by a null, with one more null after the last.
            iBufLen = GetPrivateProfileString(section, Nothing, Nothing, sBuf, sBuf.Length, filename)

            ' Loop stops at third before last to avoid the extraneous
            ' empty items and unused buffer at end of list.

            asSplit = sBuf.Split(ControlChars.NullChar)

            ' For keys a and b the buffer is "a\0b\0\0" plus spaces. Split gives
            ' {"a","b","",spaces}, length 4, so indexes 0 to 1 are taken.
            For iCount = 0 To asSplit.Length - 3
                itemCollection.Add(asSplit(iCount))
            Next

            Return itemCollection

        Catch ex As Exception
            CatchError(Nothing, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reports an error from this class in a modal message box. Every caller here passes Owner as
    ''' Nothing.
    ''' </summary>
    Private Shared Sub CatchError(ByVal Owner As IWin32Window, ByVal ex As Exception)
        Try
            Dim s As String
            Dim st As String 'string to the Style
            If ex.TargetSite IsNot Nothing Then
                s = "Member: " + ex.TargetSite.ToString
            Else
                s = "Member: None"
            End If

            If ex.TargetSite.DeclaringType IsNot Nothing Then
                s = s + "/n/rType: " + ex.TargetSite.DeclaringType.ToString
            Else
                s = s + "/n/rType: NA"
            End If

            s = s + "/n/rMember type: " + ex.TargetSite.MemberType.ToString

            If ex.Message IsNot Nothing Then
                s = s + "/n/rMessage: " + ex.Message
                st = "Message: " + ex.Message
            Else
                s = s + "/n/rMessage: None"
                st = String.Empty
            End If

            If ex.Source IsNot Nothing Then
                s = s + "/n/rSource: " + ex.Source
                st = st + "/n/rSource: " + ex.Source
            Else
                s = s + "/n/rSource: None"
                st = st + "/n/rSource: None"
            End If

            If ex.StackTrace IsNot Nothing Then
                s = s + "/n/rStack: " + ex.StackTrace
            Else
                s = s + "/n/rStack: None"
            End If

            If ex.HelpLink IsNot Nothing Then
                s = s + "/n/rHelp Link: " + ex.HelpLink
            Else
                s = s + "/n/rHelp Link: None"
            End If

            ' "/n/r" marks line breaks while the text is built, and each one becomes CR LF here.
            s = s.Replace("/n/r", vbCrLf)
            MessageBox.Show(Owner, s, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex2 As Exception
            ' Any failure while reporting is shown with its own message only.
            MessageBox.Show("Error in CatchError: " + ex2.Message)
        End Try

    End Sub
End Class
End Namespace
