Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Test helpers: every test runs on one UI thread, as the program's forms do, in a new home (empty
''' Desktop, settings folder and registry key), and answers in turn the modal windows that it opens.
''' A modal window that no answer was queued for is closed and fails the test.
''' </summary>
Friend Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New List(Of Form)
    Private ReadOnly Unexpected As New List(Of String)
    Private AnswerFailure As ExceptionDispatchInfo
    Private Poller As System.Windows.Forms.Timer

    ''' <summary>Title and text of each window answered in the current test, in order</summary>
    Public ReadOnly Shown As New List(Of String)

    Sub New()
        Dim t As New Thread(Sub()
                                For Each a As Action In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub

    ''' <summary>Runs body(home folder) on the UI thread in a new home.</summary>
    Sub InNewHome(ByVal body As Action(Of String))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim home As String = Path.Combine(Path.GetTempPath(), "misaNia-test-" & Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(home, "Desktop"))
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(home, "Desktop"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(home, "config"))
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Path.Combine(home, "xdg-open.log"))
        Registry.CurrentUser.OpenSubKey("Software", True).DeleteSubKeyTree(Register.nortaliaRegKeyName, False)

        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             Shown.Clear()
                             Unexpected.Clear()
                             AnswerFailure = Nothing
                             Poll()
                             body(home)
                             If AnswerFailure IsNot Nothing Then AnswerFailure.Throw()
                             Assert.Empty(Unexpected)
                             Assert.Empty(Answers)
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             Poller.Dispose()
                             Answers.Clear()
                             For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 f.Dispose()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        Directory.Delete(home, True)
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The main window, shown as My.Application shows it at start</summary>
    Function StartMain() As frmShortcuts
        Dim main As frmShortcuts = Global.misaNia.My.MyProject.Forms.frmShortcuts
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Queues answers, each for the next modal window that opens.</summary>
    Sub Expect(ByVal ParamArray answer() As Action(Of Form))
        For Each a As Action(Of Form) In answer
            Answers.Enqueue(a)
        Next
    End Sub

    ''' <summary>Answer that closes a message box or dialog</summary>
    Public ReadOnly Close As Action(Of Form) = Sub(f) f.Close()

    ''' <summary>Title and text of a window: a message box's message, else its controls' texts</summary>
    Function TextOf(ByVal f As Form) As String
        Dim message As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If message IsNot Nothing Then
            Return f.Text & ": " & CStr(message.GetValue(f))
        End If
        Return f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text))
    End Function

    ''' <summary>Rows of the main list, each row's texts joined by "|"</summary>
    Function Rows(ByVal main As frmShortcuts) As List(Of String)
        Return main.lvShortcuts.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToList()
    End Function

    ''' <summary>Writes a shortcut through WScript.Shell, as a Windows user would have it.</summary>
    Sub MakeShortcut(ByVal file As String, ByVal target As String, ByVal hotkey As String, ByVal startIn As String, ByVal style As Integer)
        Dim link As Object = CreateObject("WScript.Shell").CreateShortcut(file)
        link.TargetPath = target
        link.Hotkey = hotkey
        link.WorkingDirectory = startIn
        link.WindowStyle = style
        link.Save()
    End Sub

    ' A new poller each time a window is answered, so that a window the answer itself opens is
    ' answered too.
    Private Sub Poll()
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Visible AndAlso Not Answered.Contains(o))
                               If f Is Nothing Then Return
                               t.Dispose()
                               Answered.Add(f)
                               Poll()
                               Shown.Add(TextOf(f))
                               If Answers.Count = 0 Then
                                   Unexpected.Add(TextOf(f))
                                   f.Close()
                               Else
                                   ' WinForms swallows what an event handler throws, so a failed
                                   ' assertion in an answer is kept for the test.
                                   Try
                                       Answers.Dequeue()(f)
                                   Catch ex As Exception
                                       If AnswerFailure Is Nothing Then AnswerFailure = ExceptionDispatchInfo.Capture(ex)
                                       f.Close()
                                   End Try
                               End If
                           End Sub
        Poller = t
        t.Start()
    End Sub

End Module
