Imports MelraLin.UI.Common.CountryInfo.Helpers

Namespace MatchingDataGrid.Editors
Public Class FrmCountryEditor

    ''' <summary>
    ''' Creates a new editor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        If Not Me.DesignMode Then
            'Set autocomplete
            AddHandler CmbCountry.KeyPress, AddressOf MelraLin.UI.Common.Helpers.ComboboxFunctions.AutoCompleteLimitToList
            ' Add any initialization after the InitializeComponent() call.
            AddHandler Me.Load, AddressOf FrmGenderEditor_Load
            ' BtnOk has no preset DialogResult, so this handler sets OK, which closes the modal
            ' dialog.
            AddHandler BtnOk.Click, AddressOf BtnOK_Click
            AddHandler BtnEmpty.Click, AddressOf BtnEmpty_Click
        End If

    End Sub
    ''' <summary>
    ''' Gets or sets the value to be selected
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Value() As String
        Get
            Return CmbCountry.GetSelectedCountryCode
        End Get
        Set(ByVal value As String)
            ' Takes a country code and shows the matching country name; the getter returns the
            ' code of the current selection.
            CmbCountry.Text = CountryHelper.GetCountryByCode(value)
        End Set
    End Property
    Private _empty As Boolean = False
    ''' <summary>
    ''' Gets indication wether empty was selected
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Empty() As Boolean
        Get
            Return _empty
        End Get
    End Property

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BtnEmpty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Empty also closes with OK, so callers must check Empty to tell it from a chosen value.
        _empty = True
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub FrmGenderEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Reset on each Load so a reused editor starts not empty.
        _empty = False
    End Sub
End Class
End Namespace
