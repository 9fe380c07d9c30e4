Imports MelraLin.Domain.Entities

Namespace UserControls.Edit
''' <summary>
''' General Picture Editor
''' </summary>
Partial Public Class PictureGeneralEditor
#Region "Declarations"
    ''' <summary>
    ''' Picture to be edited
    ''' </summary>
    Private WithEvents _picture As Picture

#End Region
#Region "Events"
    Public Event PictureChanged(ByVal sender As Object, ByVal e As EventArgs)

#End Region
#Region "Constructors"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

#End Region
#Region "Properties"
    ''' <summary>
    ''' Property: Picture to be edited
    ''' </summary>
    ''' <value>Picture</value>
    ''' <returns>Picture</returns>
    Public Property Picture() As Picture
        Get
            Return _picture
        End Get
        Set(ByVal value As Picture)
            _picture = value
            ' Raised on every assignment, even Nothing or the same picture; LoadPicture handles
            ' it.
            OnPictureChanged()
        End Set
    End Property

#End Region
#Region "Methods"
    ''' <summary>
    ''' Raise change event
    ''' </summary>
    Public Sub OnPictureChanged()
        RaiseEvent PictureChanged(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Load the current picture
    ''' </summary>
    Public Sub LoadPicture() Handles Me.PictureChanged
        ' With no picture, the box keeps the previous name.
        If _picture IsNot Nothing Then
            ' Setting Text fires TxtName_TextChanged, which writes this name straight back to the
            ' picture.
            TxtName.Text = _picture.Name
        End If
    End Sub

#End Region
#Region "Component Events"
    ''' <summary>
    ''' Copies the entered name to the picture
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtName.TextChanged
        If Picture IsNot Nothing Then
            ' Each keystroke writes through at once; nothing is held back for a save.
            Picture.Name = TxtName.Text
        End If
    End Sub

#End Region

End Class
End Namespace
