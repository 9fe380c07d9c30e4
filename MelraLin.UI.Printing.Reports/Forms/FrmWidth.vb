Namespace Forms

''' <summary>
''' Dialog for picking a column width. NewValue holds the picked width after OK and the original
''' width after Cancel.
''' </summary>
Public Class FrmWidth

    ''' <summary>
    ''' Constructor that initializes the form.
    ''' </summary>
    ''' <param name="curWidth">The current width of the column</param>
    ''' <param name="headerTextWidth">The minimum width of the column (cannot be smaller)</param>
    Public Sub New(ByVal curWidth As Int32, ByVal headerTextWidth As Int32)
        InitializeComponent()

        ' Subscribe to Click events
        AddHandler BtnOk.Click,
            Sub() DialogResult = System.Windows.Forms.DialogResult.OK
        ' Cancel puts the value passed in back, so NewValue reports the unchanged width however
        ' the dialog is closed.
        AddHandler BtnCancel.Click,
            Sub()
                NupWidth.Value = OldValue
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            End Sub

        OldValue = curWidth

        NupWidth.Minimum = headerTextWidth
        NupWidth.Value = curWidth
        TxtMinWidth.Text = headerTextWidth

        NupWidth.Focus()

        ' Selecting the whole number lets the user type over it directly.
        NupWidth.Select(0, NupWidth.Value.ToString.Length)
    End Sub

    Private OldValue As Int32

    ''' <summary>
    ''' Returns the picked width
    ''' </summary>
    ''' <value>The picked value from the numericUpDown</value>
    ''' <returns>The picked value from the numericUpDown</returns>
    Public ReadOnly Property NewValue() As Int32
        Get
            Return NupWidth.Value
        End Get
    End Property

End Class
End Namespace
