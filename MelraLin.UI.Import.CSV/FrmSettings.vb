Imports System.Text
Public Class FrmSettings

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        EncodingDisplayDict.Add(My.Resources.LanguageResource.SettingsDefault, Encoding.Default)
        ' The combo shows these keys in insertion order, and the selection handler looks the text
        ' back up here, so every name must be unique.
        EncodingDisplayDict.Add("ASCII", Encoding.ASCII)
        EncodingDisplayDict.Add("Unicode", Encoding.Unicode)
        EncodingDisplayDict.Add("UTF32", Encoding.UTF32)
        EncodingDisplayDict.Add("UTF7", Encoding.UTF7)
        EncodingDisplayDict.Add("UTF8", Encoding.UTF8)
        CmbEncoding.Items.AddRange(EncodingDisplayDict.Keys.ToArray)
        ' Selecting the first entry raises SelectedIndexChanged, which sets the encoding to
        ' Encoding.Default.
        CmbEncoding.SelectedIndex = 0

        TxtDelimiter.Text = Delimiter

    End Sub

    ''' <summary>
    ''' Contains mapping with displaystring to actual encoding
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly EncodingDisplayDict As New Dictionary(Of String, Encoding)
    Private _Delimiter As String = ";"
    ''' <summary>
    ''' Gets the Delimiter specified in the form
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Delimiter() As String
        Get
            Return _Delimiter
        End Get
    End Property
    Private _Encoding As Encoding = Encoding.Default
    ''' <summary>
    ''' Gets the encoding to use (IE file format)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Encoding() As Encoding
        Get
            Return _Encoding
        End Get
    End Property

    Private Sub TxtDelimiter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDelimiter.TextChanged
        ' This follows every edit, so the delimiter can be empty or several characters long, and
        ' it keeps the last text even after Cancel.
        _Delimiter = TxtDelimiter.Text
    End Sub

    Private Sub CmbEncoding_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbEncoding.SelectedIndexChanged
        ' With a drop-down list the text is always a key; if it is not, the previous encoding
        ' stays.
        If EncodingDisplayDict.ContainsKey(CmbEncoding.Text) Then
            _Encoding = EncodingDisplayDict(CmbEncoding.Text)
        End If
    End Sub


    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
