' Collects the default address of each entry in Emails and, when OK is pressed, either copies them
' to the clipboard or opens the default mail application with them. Entries whose DefaultEmail is
' Nothing are skipped on every path. GetEmailListFlat builds one string for CopyToClipboard, while
' GetEmailListGrouped splits the addresses into chunks for OpenInDefaultMailApp, which sends each
' chunk to the field chosen by MailTypes. Emails must be set before OK is clicked, because it is
' read without a null check.
#Region "Imports"

Option Explicit On
Option Strict On
Imports MelraLin.Domain.Interfaces
Imports System.Text
#End Region
Namespace Forms.Dialogs
Public Class FrmBulkMail

#Region "Constructors"
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

#Region "Loader Procedure"

#End Region

#Region "Declarations"
    ''' <summary>
    ''' Picks which of the three recipient arguments of externSendMail receives each group of
    ''' addresses.
    ''' </summary>
    Public Enum MailTypes
        BCC
        CC
        [To]
    End Enum
#End Region

#Region " Properties "
    Public Property Emails() As IEnumerable(Of IEmailable)
#End Region

#Region "Methods"
    Private Sub CopyToClipboard(OnePerLine As Boolean)
        Dim clipboardText As String = Me.GetEmailListFlat(OnePerLine)
        ' Whitespace-only or empty text is not copied, so the clipboard keeps its previous
        ' contents when there are no addresses.
        If clipboardText IsNot Nothing AndAlso clipboardText.Trim <> String.Empty Then
            My.Computer.Clipboard.SetText(clipboardText)
        End If
    End Sub

    Private Function GetEmailListFlat(OnePerLine As Boolean) As String
        Dim fullEmailList As IEnumerable(Of String) = Me.Emails.Where(Function(emls As IEmailable) (emls.DefaultEmail IsNot Nothing)).Select(Function(emls As IEmailable) (emls.DefaultEmail.Email))
        Dim ClipboardText As New StringBuilder
        For Each email As String In fullEmailList
            ClipboardText.Append(email)
            If OnePerLine Then
                ClipboardText.Append(ControlChars.NewLine)
            Else
                ' The separator follows every address, including the last, so "a" and "b" give
                ' "a;b;" (or each address on its own line).
                ClipboardText.Append(";")
            End If
        Next
        Return ClipboardText.ToString
    End Function

    ''' <summary>
    ''' Splits addresses into strings of at most addressPerLine entries; these are joined with ";"
    ''' and a full group has no trailing separator.
    ''' </summary>
    Private Function GetEmailListGrouped(addressPerLine As Integer) As IEnumerable(Of String)
        Dim fullEmailList As IEnumerable(Of String) = Me.Emails.Where(Function(emls As IEmailable) (emls.DefaultEmail IsNot Nothing)).Select(Function(emls As IEmailable) (emls.DefaultEmail.Email))
        Dim ListOfClipBoards As New List(Of String)
        Dim ClipboardText As New StringBuilder
        Dim iCount As Integer = 1
        For Each email As String In fullEmailList
            ClipboardText.Append(email)
            ' iCount starts at 1, so with 2 per line the addresses a, b, c give "a;b", then c
            ' starts a new group.
            If iCount Mod addressPerLine = 0 Then
                ListOfClipBoards.Add(ClipboardText.ToString)
                ClipboardText.Clear()
            Else
                ClipboardText.Append(";")
            End If
            iCount += 1
        Next
        ' Adds the final partial group, which keeps its trailing ";": in the example above this is
        ' "c;".
        If ClipboardText.Length <> 0 Then
            ListOfClipBoards.Add(ClipboardText.ToString)
        End If
        Return ListOfClipBoards
    End Function

    Private Function OpenInDefaultMailApp(MailType As MailTypes) As Boolean
        Try
            ' The spinner allows 1 to 1000 and defaults to 60. At 60, 130 addresses open three
            ' messages with 60, 60 and 10 addresses.
            Dim MailTexts As IEnumerable(Of String) = Me.GetEmailListGrouped(CInt(Me.NudAddressesPerMail.Value))
            Dim MailExtern As New MelraLin.UI.Common.Extern.Mail(False)
            ' Each group opens its own message in the mail application.
            For Each MailText As String In MailTexts
                Select Case MailType
                    Case MailTypes.BCC
                        MailExtern.externSendMail(Nothing, Nothing, MailText)
                    Case MailTypes.CC
                        MailExtern.externSendMail(Nothing, MailText, Nothing)
                    Case MailTypes.To
                        MailExtern.externSendMail(MailText, Nothing, Nothing)
                End Select
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(My.Resources.CommonLanguage.MassMailOpenDefaultMailAppError & ControlChars.CrLf & ControlChars.CrLf & ex.Message, _
                            My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return False
        End Try
    End Function
#End Region

#Region "Control Event Handlers"
    ''' <summary>
    ''' Event for when to Release and Return Button gets Clicked.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click

        If Me.Emails.Count(Function(emls As IEmailable) emls.DefaultEmail IsNot Nothing) = 0 Then
            MessageBox.Show(My.Resources.CommonLanguage.MassMailOpenNoAddressesFound, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If

        ' Each checked option runs its action in this order before the form closes.
        If Me.RdbClipboard.Checked Then
            Me.CopyToClipboard(False)
        End If

        If Me.RdbClipboardOnePerLine.Checked Then
            Me.CopyToClipboard(True)
        End If

        If Me.RdbDefaultMailBcc.Checked Then
            Me.OpenInDefaultMailApp(MailTypes.BCC)
        End If

        If Me.RdbDefaultMailCc.Checked Then
            Me.OpenInDefaultMailApp(MailTypes.CC)
        End If

        If Me.RdbDefaultMailTo.Checked Then
            Me.OpenInDefaultMailApp(MailTypes.To)
        End If

        Me.Close()

    End Sub

#End Region

End Class
End Namespace
