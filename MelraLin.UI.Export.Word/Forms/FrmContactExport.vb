' A dialog for choosing contact export options: addresses, jobs, emails, comments and
' header/footer. Each checkbox starts from a new ContactOptions and writes its state back to that
' object whenever it changes. SelectedOptions returns that object, and OK or Cancel only set
' DialogResult. Because the options are already updated while the user clicks, the caller should
' read them only after ShowDialog returns OK.
Imports MelraLin.UI.Export.Word.Processors
Namespace Forms
Public Class FrmContactExport
    Private cOptions As New Creator.Options.ContactOptions
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ChkAllAddresses.Checked = cOptions.IncludeAllAddresses
        ChkAllJobs.Checked = cOptions.IncludeAllJobs
        ChkAllEmails.Checked = cOptions.IncludeAllEmails
        ChkIncludeComments.Checked = cOptions.IncludeComment
        ChkIncludeHeaderFooter.Checked = cOptions.IncludeHeaderAndFooter
        ' The handlers are wired only after the defaults are copied into the checkboxes, so that
        ' initial setup does not fire them.
        AddHandler ChkAllAddresses.CheckedChanged, AddressOf ChkAllAddresses_CheckedChanged
        AddHandler ChkAllJobs.CheckedChanged, AddressOf ChkAllJobs_CheckedChanged
        AddHandler ChkAllEmails.CheckedChanged, AddressOf ChkAllEmails_CheckedChanged
        AddHandler ChkIncludeComments.CheckedChanged, AddressOf ChkIncludeComments_CheckedChanged
        AddHandler ChkIncludeHeaderFooter.CheckedChanged, AddressOf ChkIncludeHeaderFooter_CheckedChanged
        AddHandler BtnCancel.Click, AddressOf BtnCancel_Click
        AddHandler BtnOk.Click, AddressOf BtnOk_Click
    End Sub

    ''' <summary>
    ''' Returns the same object the checkbox handlers update, reflecting every change made so far.
    ''' </summary>
    Public ReadOnly Property SelectedOptions As Creator.Options.ContactOptions
        Get
            Return cOptions
        End Get
    End Property

    Private Sub ChkAllAddresses_CheckedChanged()
        cOptions.IncludeAllAddresses = ChkAllAddresses.Checked
    End Sub

    Private Sub ChkAllJobs_CheckedChanged()
        cOptions.IncludeAllJobs = ChkAllJobs.Checked
    End Sub

    Private Sub ChkAllEmails_CheckedChanged()
        cOptions.IncludeAllEmails = ChkAllEmails.Checked
    End Sub

    Private Sub ChkIncludeComments_CheckedChanged()
        cOptions.IncludeComment = ChkIncludeComments.Checked
    End Sub

    Private Sub ChkIncludeHeaderFooter_CheckedChanged()
        cOptions.IncludeHeaderAndFooter = ChkIncludeHeaderFooter.Checked
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog and returns this value to the
    ''' caller.
    ''' </summary>
    Private Sub BtnCancel_Click()
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnOk_Click()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
End Namespace
