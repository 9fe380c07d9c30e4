' Lets the user pick which contact details a plain-text export includes. The form keeps one
' ContactOptions instance, copies its defaults into four check boxes when built, then writes each
' box's new state back into that instance as soon as it changes. OK and Cancel only set
' DialogResult, which closes a modal dialog, after which the caller reads SelectedOptions.
Imports MelraLin.UI.Export.PlainText.Options

Namespace Forms
Public Class FrmContactExport

#Region "Declarations"
    Private cOptions As New Options.ContactOptions
#End Region

#Region "Constructor"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ChkAllAddresses.Checked = cOptions.IncludeAllAddresses
        ChkAllJobs.Checked = cOptions.IncludeAllJobs
        ChkAllEmails.Checked = cOptions.IncludeAllEmails
        ChkIncludeComments.Checked = cOptions.IncludeComment

        ' Handlers are attached only after the boxes are initialized, so setting Checked above
        ' does not run them.
        AddHandler ChkAllAddresses.CheckedChanged, AddressOf ChkAllAddresses_CheckedChanged
        AddHandler ChkAllJobs.CheckedChanged, AddressOf ChkAllJobs_CheckedChanged
        AddHandler ChkAllEmails.CheckedChanged, AddressOf ChkAllEmails_CheckedChanged
        AddHandler ChkIncludeComments.CheckedChanged, AddressOf ChkIncludeComments_CheckedChanged
        AddHandler BtnCancel.Click, AddressOf BtnCancel_Click
        AddHandler BtnOk.Click, AddressOf BtnOk_Click
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns the live instance the handlers edit, so toggles made before Cancel remain; callers
    ''' should check DialogResult before using it.
    ''' </summary>
    Public ReadOnly Property SelectedOptions() As ContactOptions
        Get
            Return cOptions
        End Get
    End Property

#End Region

#Region "Event Handlers"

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

    Private Sub BtnCancel_Click()
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnOk_Click()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#End Region


End Class
End Namespace
