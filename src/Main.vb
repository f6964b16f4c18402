''' <summary>
''' Holds a public enumeration of window display styles, each with a fixed integer code.
''' </summary>
Module Main

    Public Enum eWindowStyle As Integer
        Normal = 1
        Maximized = 3
        Minimized = 7
    End Enum

End Module
