' Stand-in for the Windows Script Host's COM object "WScript.Shell", for systems without COM:
' CreateObject("WScript.Shell") finds this class by its ProgId. Only what misaNia calls is here:
' CreateShortcut and the shortcut's TargetPath, Hotkey, WorkingDirectory, WindowStyle, FullName
' and Save. A shortcut file is kept as plain "Name=Value" lines, not in the Windows .lnk format.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("WScript.Shell")>
Public Class Shell

    ''' <summary>
    ''' The shortcut at sPath, with the values of the file when it exists; nothing is written
    ''' until Save.
    ''' </summary>
    Public Function CreateShortcut(ByVal sPath As String) As Shortcut
        Return New Shortcut(sPath)
    End Function

End Class

<ComVisible(True)>
Public Class Shortcut

    Public ReadOnly Property FullName As String
    Public Property TargetPath As String = ""
    Public Property Hotkey As String = ""
    Public Property WorkingDirectory As String = ""
    Public Property WindowStyle As Integer = 1

    Friend Sub New(ByVal sPath As String)
        FullName = sPath
        If Not File.Exists(sPath) Then
            Return
        End If
        For Each sLine As String In File.ReadAllLines(sPath)
            Dim iEquals As Integer = sLine.IndexOf("="c)
            If iEquals < 0 Then
                Continue For
            End If
            Dim sValue As String = sLine.Substring(iEquals + 1)
            Select Case sLine.Substring(0, iEquals)
                Case "TargetPath"
                    TargetPath = sValue
                Case "Hotkey"
                    Hotkey = sValue
                Case "WorkingDirectory"
                    WorkingDirectory = sValue
                Case "WindowStyle"
                    WindowStyle = Integer.Parse(sValue)
            End Select
        Next
    End Sub

    Public Sub Save()
        File.WriteAllLines(FullName, New List(Of String) From {
            "TargetPath=" & TargetPath,
            "Hotkey=" & Hotkey,
            "WorkingDirectory=" & WorkingDirectory,
            "WindowStyle=" & WindowStyle})
    End Sub

End Class
