' A dialog for choosing company export options. The checkboxes start from the defaults of a new
' CompanyOptions, and each checkbox change writes straight into that same object, which
' SelectedOptions returns. OK and Cancel only set DialogResult, so the caller has to check the
' result before using the options.
Imports MelraLin.UI.Export.Word.Processors

Namespace Forms
Public Class FrmCompanyExport
    Private cOptions As New Creator.Options.CompanyOptions
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ChkAllEmails.Checked = cOptions.IncludeAllEmails
        ChkIncludeComments.Checked = cOptions.IncludeComment
        ChkIncludeHeaderFooter.Checked = cOptions.IncludeHeaderAndFooter
        ' The handlers are attached after the initial Checked values are set, so loading the
        ' defaults does not trigger a write-back.
        AddHandler ChkAllEmails.CheckedChanged, AddressOf ChkAllEmails_CheckedChanged
        AddHandler ChkIncludeComments.CheckedChanged, AddressOf ChkIncludeComments_CheckedChanged
        AddHandler ChkIncludeHeaderFooter.CheckedChanged, AddressOf ChkIncludeHeaderFooter_CheckedChanged
        AddHandler BtnCancel.Click, AddressOf BtnCancel_Click
        AddHandler BtnOk.Click, AddressOf BtnOk_Click
    End Sub

    ''' <summary>
    ''' Returns the field that the checkbox handlers edit.
    ''' </summary>
    Public ReadOnly Property SelectedOptions As Creator.Options.CompanyOptions
        Get
            Return cOptions
        End Get
    End Property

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
    ''' On a modally shown form, setting DialogResult closes it and makes ShowDialog return this
    ''' value.
    ''' </summary>
    Private Sub BtnCancel_Click()
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnOk_Click()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
End Namespace
