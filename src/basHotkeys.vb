Option Explicit On
Option Strict On


Module basHotkeys

    ''' <summary>
    ''' An empty string gives no modifiers and an empty Character, and text without a plus sign
    ''' becomes Character whole. Modifier names must match exactly, so "Control" is not recognised.
    ''' </summary>
    Public Sub Hotkey_StringToParts(ByVal FullString As String, ByRef Alt As Boolean, ByRef Ctrl As Boolean, ByRef Shift As Boolean, ByRef Character As String)

        ' FullString is expected to be something like ALT+SHIFT+Z, ALT+Z, CTRL+SHIFT+F7, etc.
        '   (can be in any case)

        Dim vArray() As String

        ' Split the shortcut string into an array
        vArray = Split(FullString.ToLower(), "+")
        ' Get the flags that are easier to get
        Alt = Array.IndexOf(vArray, "alt") > -1
        Ctrl = Array.IndexOf(vArray, "ctrl") > -1
        Shift = Array.IndexOf(vArray, "shift") > -1

        ' Get the main key by looking at the last value in the array
        Character = vArray(UBound(vArray)).ToUpper()

    End Sub

    ''' <summary>
    ''' Modifiers always come out in Alt, Ctrl, Shift order, e.g. Ctrl and Shift with "F7" give
    ''' "Ctrl+Shift+F7".
    ''' </summary>
    Public Function Hotkey_PartsToString(ByVal Alt As Boolean, ByVal Ctrl As Boolean, ByVal Shift As Boolean, ByVal Character As String) As String

        Dim sRetString As String = ""

        If Alt Then
            sRetString = "Alt"
        End If
        If Ctrl Then
            If sRetString <> "" Then
                sRetString = sRetString & "+Ctrl"
            Else
                sRetString = "Ctrl"
            End If
        End If
        If Shift Then
            If sRetString <> "" Then
                sRetString = sRetString & "+Shift"
            Else
                sRetString = "Shift"
            End If
        End If
        If sRetString <> "" Then
            sRetString = sRetString & "+" & Character
        Else
            sRetString = Character.ToUpper()
        End If

        Return sRetString

    End Function

    Public Function HotkeyStringIsValid(ByVal FullString As String) As Boolean

        Dim Alt As Boolean
        Dim Ctrl As Boolean
        Dim Shift As Boolean
        Dim Character As String = ""

        Hotkey_StringToParts(FullString, Alt, Ctrl, Shift, Character)
        Return HotkeyPartsAreValid(Alt, Ctrl, Shift, Character)

    End Function

    Public Function HotkeyPartsAreValid(ByVal Alt As Boolean, ByVal Ctrl As Boolean, ByVal Shift As Boolean, ByVal Character As String) As Boolean

        Dim iModifierCount As Integer = 0
        Dim sFunctionKey As String = ""
        Dim vFunctions As String()

        vFunctions = {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"}

        If Alt Then iModifierCount += 1
        If Ctrl Then iModifierCount += 1
        If Shift Then iModifierCount += 1

        ' Array.Find returns Nothing when no key matches, and VB compares Nothing as equal to an
        ' empty string, so the test below fails for anything but F1 to F12, in any case.
        sFunctionKey = Array.Find(vFunctions, Function(s As String) s.ToLower() = Character.ToLower())

        ' Special case: Function key with or without modifier.
        ' For more on hotkeys, see: http://msdn.microsoft.com/en-us/library/ms646351(VS.85).aspx

        ' If the main character is a function keys, this is allowed with or without modifier key(s)
        If sFunctionKey <> "" Then
            Return True
        End If

        ' Must be a single character with at least two modifier keys
        If Not (Character.Length = 1) Or (iModifierCount < 2) Then
            ' Apart from function keys, exactly one character and two or more modifiers are
            ' required: Ctrl+Z is rejected, Ctrl+Alt+Z is accepted.
            Return False
        End If

        ' Main character must be a letter or number
        If (((Character.ToUpper() < "A") Or (Character.ToUpper() > "Z")) And ((Character < "0") Or (Character > "9"))) Then
            Return False
        End If

        Return True

    End Function

End Module
