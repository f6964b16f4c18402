Imports System.IO
Imports System.Windows.Forms

Namespace nortalia
''' <summary>
''' Shared helpers for the forms: the error dialog and file name checks
''' </summary>
Friend NotInheritable Class nortaliaUtils

    ''' <summary>
    ''' Only shared members exist, so no instance is ever created.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Show an exception in nortaliaExceptionForm as a modal dialog
    ''' </summary>
    ''' <param name="ex">The exception</param>
    ''' <param name="Owner">Window to show the dialog over, or Nothing</param>
    Public Shared Sub ShowExceptionDialog(ByVal ex As Exception, ByVal Owner As IWin32Window)
        Using frm As New nortaliaExceptionForm(ex)
            frm.ShowDialog(Owner)
        End Using
    End Sub

    ''' <summary>
    ''' True for a non-empty file name (no folder) that holds no character a file name may not hold
    ''' </summary>
    Public Shared Function File_IsValidFileName(ByVal sName As String) As Boolean
        Return sName <> "" AndAlso sName.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function

    ''' <summary>
    ''' True for a fully qualified (rooted) path that holds no character a path may not hold
    ''' </summary>
    Public Shared Function File_IsValidFQPath(ByVal sPath As String) As Boolean
        Return sPath <> "" AndAlso sPath.IndexOfAny(Path.GetInvalidPathChars()) < 0 AndAlso Path.IsPathRooted(sPath)
    End Function

End Class
End Namespace
