Option Strict On
Option Explicit On

Namespace Forms.Dialogs
Public Class FrmDeleteMultiple
#Region "Constructors"
    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The warning icon is set in code rather than taken from the form's resources.
        Me.PicImage.Image = SystemIcons.Warning.ToBitmap
    End Sub

    ''' <summary>
    ''' Primary Constructor.
    ''' </summary>
    Public Sub New(entityTextList As IList(Of String))
        Me.New()
        Me.EntityText = entityTextList
        ' The list is filled for display only; its SelectionMode of None stops items from being
        ' picked (binding a DataSource selects the first item, which Mono refuses in that mode).
        Me.LstEntities.Items.AddRange(entityTextList.ToArray)
        Me.BtnNo.Focus()
    End Sub
#End Region

#Region "Declarations"
    Private _EntityText As IList(Of String)
#End Region

#Region "Properties"
    Public Property EntityText() As IList(Of String)
        Get
            Return Me._EntityText
        End Get
        Set(value As IList(Of String))
            Me._EntityText = value
        End Set
    End Property
#End Region

#Region "Control Event Handlers"
    ''' <summary>
    ''' Event for when Yes Button gets Clicked.
    ''' </summary>
    Private Sub BtnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click
        ' Setting DialogResult closes the modal dialog. Callers should treat anything other than
        ' Yes as a refusal, because closing the window returns Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    ''' <summary>
    ''' Event for when No Button gets Clicked.
    ''' </summary>
    Private Sub BtnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
#End Region
End Class
End Namespace
