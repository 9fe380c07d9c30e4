Namespace MatchingDataGrid.Editors
Public Class FrmGenderEditor

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler Me.Load, AddressOf FrmGenderEditor_Load
        AddHandler BtnOk.Click, AddressOf BtnOK_Click
        AddHandler BtnEmpty.Click, AddressOf BtnEmpty_Click
        ' Value casts the list position straight to Gender, so these items must stay in the order
        ' of the enum's numeric values.
        CmbGender.Items.Add(UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Gender.NA))
        CmbGender.Items.Add(UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Gender.Male))
        CmbGender.Items.Add(UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Gender.Female))
    End Sub

    ''' <summary>
    ''' Gets or sets the gender
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Value() As Domain.Enums.Gender
        Get
            ' With nothing selected, SelectedIndex is -1 and that number is returned as a Gender.
            Return CType(CmbGender.SelectedIndex, Domain.Enums.Gender)
        End Get
        Set(ByVal value As Domain.Enums.Gender)
            ' A value below -1 or above 2 makes the ComboBox throw; -1 clears the selection.
            CmbGender.SelectedIndex = CInt(value)
        End Set
    End Property
    Private _empty As Boolean = False
    ''' <summary>
    ''' Gets the empty (DBnull) value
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
        ' Closes with OK like BtnOk; Empty is what marks the value to be cleared.
        _empty = True
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub FrmGenderEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _empty = False
    End Sub
End Class
End Namespace
