Public Class clsShortcut

    Public Lnk As Object
    Public IsLocal As Boolean
    Public Location As String
    Public Target As String

    ' Important: only New and UpdateHotkey should set these
    Public Ctrl As Boolean
    Public Alt As Boolean
    Public Shift As Boolean
    Public Character As String             ' e.g., if user hits Ctrl+Alt+Z, Character would be "Z"

    Public Sub New(ByVal objlnk As Object, ByVal sLocation As String)

        Lnk = objlnk
        ' Lnk is late-bound, so a missing member fails only at run time. Only the file name is
        ' kept: C:\Apps\tool.exe gives tool.exe.
        Target = System.IO.Path.GetFileName(Lnk.TargetPath)        ' Points to the program you want to launch
        IsLocal = True
        Location = sLocation
        If IsLocal Then
            Call Hotkey_StringToParts(Lnk.Hotkey, Alt, Ctrl, Shift, Character)
        End If

    End Sub

    Public Sub Save()
        Lnk.save()
    End Sub

    Public Sub UpdateHotkey(ByVal sHotKeyString As String)

        Lnk.hotkey = sHotKeyString

        Call Hotkey_StringToParts(Lnk.Hotkey, Alt, Ctrl, Shift, Character)

    End Sub

End Class
