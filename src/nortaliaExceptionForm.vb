Imports System
Imports System.Windows.Forms

''' <summary>
''' Modal dialog that lists an exception's details and can copy the same text to the clipboard.
''' </summary>
Public Class nortaliaExceptionForm

    ''' <summary>
    ''' Must not be Nothing: the Load handler reads its members without a check.
    ''' </summary>
    Private ex As Exception     'Private for this form
    Private msMessage As String 'Message

    ''' <summary>
    ''' Open this form
    ''' </summary>
    ''' <param name="_ex">The exception</param>
    ''' <param name="Title">Error title</param>
    Public Sub New(ByVal _ex As Exception, Optional ByVal Title As String = "[TitleIsMissing]")
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ex = _ex    'Copy

        ' A caller who passes this exact text also gets the product-name caption.
        If Title = "[TitleIsMissing]" Then
            Me.Text = Application.ProductName + " Error"
        Else
            Me.Text = Title     'Set the form caption
        End If

    End Sub

    ''' <summary>
    ''' Display exception
    ''' </summary>
    Private Sub nortaliaExceptionForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DisplayMessage()    'Show the message
    End Sub

    ''' <summary>
    ''' Display exception message
    ''' </summary>
    Private Sub DisplayMessage()
        ' Each heading is framed by 20 dashes on both sides, e.g.
        ' "--------------------Source--------------------".
        Dim sTxt As String = ""
        Dim sUnderline As String = "--------------------"

        sTxt = sTxt + sUnderline + "Message" + sUnderline + vbCrLf
        If ex.Message IsNot Nothing Then
            sTxt = sTxt + ex.Message + vbCrLf
        Else
            sTxt = sTxt + "None" + vbCrLf
        End If

        sTxt = sTxt + sUnderline + "Member" + sUnderline + vbCrLf
        If ex.TargetSite IsNot Nothing Then
            sTxt = sTxt + ex.TargetSite.ToString + vbCrLf
        Else
            sTxt = sTxt + "None" + vbCrLf
        End If

        sTxt = sTxt + sUnderline + "Target Site Type" + sUnderline + vbCrLf
        If ex.TargetSite IsNot Nothing AndAlso ex.TargetSite.DeclaringType IsNot Nothing Then
            sTxt = sTxt + ex.TargetSite.DeclaringType.ToString + vbCrLf
        Else
            sTxt = sTxt + "NA" + vbCrLf
        End If

        sTxt = sTxt + sUnderline + "Member Type" + sUnderline + vbCrLf
        If ex.TargetSite IsNot Nothing Then
            sTxt = sTxt + ex.TargetSite.MemberType.ToString + vbCrLf
        Else
            sTxt = sTxt + "NA" + vbCrLf
        End If

        sTxt = sTxt + sUnderline + "Source" + sUnderline + vbCrLf
        If ex.Source IsNot Nothing Then
            sTxt = sTxt + ex.Source + vbCrLf
        Else
            sTxt = sTxt + "None" + vbCrLf
        End If

        sTxt = sTxt + sUnderline + "Help Link" + sUnderline + vbCrLf
        If ex.HelpLink IsNot Nothing Then
            sTxt = sTxt + ex.HelpLink + vbCrLf
        Else
            sTxt = sTxt + "None" + vbCrLf
        End If

        sTxt = sTxt + sUnderline + "Stack Trace" + sUnderline + vbCrLf
        If ex.StackTrace IsNot Nothing Then
            Dim s As String
            ' Every frame of the stack trace is followed by a blank line so frames stand apart in
            ' the label.
            s = Replace(ex.StackTrace, vbCrLf, vbCrLf + vbCrLf)
            sTxt = sTxt + s + vbCrLf
        Else
            sTxt = sTxt + "None" + vbCrLf
        End If

        sTxt = sTxt + sUnderline + "END" + sUnderline

        ' Kept so the clipboard gets exactly the text shown. It is set in Load, before the button
        ' can be clicked.
        msMessage = sTxt
        lblMessage.Text = sTxt
    End Sub

    ''' <summary>
    ''' Close
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()  'Close the form
    End Sub

    ''' <summary>
    ''' When clicked, copy the error and paste it to the clipboard
    ''' </summary>
    Private Sub cmdToClipboard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdToClipboard.Click
        ' Clipboard calls need the UI thread, which runs as STA in Windows Forms.
        Clipboard.Clear()               'Remove anything in the clipboard
        Clipboard.SetText(msMessage)    'Paste into clipboard 
        MessageBox.Show("Error message copied to clipboard.", "Message Copied to Clipboard", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Nothing doing
    ''' </summary>
    Private Sub lblMessage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblMessage.Click
    End Sub

End Class
