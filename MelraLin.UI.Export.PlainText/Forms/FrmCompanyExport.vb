Imports MelraLin.UI.Export.PlainText.Options

Namespace Forms
''' <summary>
''' Modal dialog that edits a CompanyOptions instance; callers read SelectedOptions only after
''' ShowDialog returns OK.
''' </summary>
Public Class FrmCompanyExport

    Private cOptions As New Options.CompanyOptions

    Public Sub New()
        InitializeComponent()

        ChkAllEmails.Checked = cOptions.IncludeAllEmails
        ChkIncludeComments.Checked = cOptions.IncludeComment

        ' Attached after seeding, so seeding never writes back into cOptions.
        AddHandler ChkAllEmails.CheckedChanged, Sub() cOptions.IncludeAllEmails = ChkAllEmails.Checked
        AddHandler ChkIncludeComments.CheckedChanged, Sub() cOptions.IncludeComment = ChkIncludeComments.Checked
        AddHandler BtnCancel.Click, Sub() DialogResult = Windows.Forms.DialogResult.Cancel
        AddHandler BtnOk.Click, Sub() DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Public ReadOnly Property SelectedOptions() As CompanyOptions
        Get
            Return cOptions
        End Get
    End Property

End Class
End Namespace
