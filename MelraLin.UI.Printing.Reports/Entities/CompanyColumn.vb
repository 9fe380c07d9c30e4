' Describes one printable company report column: the ReportFields value it shows and its width,
' which assigning Field sets from the length of the field's localized header text. The designer
' forms build one instance per enum value as the choices to offer. Clone copies the field and
' width into a fresh instance.
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Printing.Reports.Entities

Namespace Entities

    Public Class CompanyColumn

        Inherits Column

#Region " Enums "

        ''' <summary>
        ''' Members without an explicit number take the previous value plus one, so Brache is 3,
        ''' Website and Fax are 203 and 204, and Street to AdditionalInfo run 301 to 308; FieldId
        ''' exposes these numbers.
        ''' </summary>
        Public Enum ReportFields
            CompanyName = 1
            Description
            Brache
            'communication
            Phone = 200
            Email = 202
            Website
            Fax
            'address
            Number = 300
            Street
            Postal
            City
            Region
            Country
            Country_ISO2
            PostOffice
            AdditionalInfo
        End Enum

#End Region

#Region " Properties "

        Private _field As ReportFields
        Public Property Field() As ReportFields
            Get
                Return _field
            End Get
            Set(ByVal Value As ReportFields)
                _field = Value
                ' Nothing here is the enum's zero value, which no member has, so only a real field
                ' triggers sizing; the parameterless constructor leaves _field at zero and Width
                ' unset.
                If Value <> Nothing Then
                    Dim localizedHeaderText As String = Me.NameLocalized()

                    ' Falls back to the enum name when no localized text comes back, e.g. Email
                    ' then gives a width of 5.
                    If String.IsNullOrEmpty(localizedHeaderText) Then
                        HeaderTextWidth = _field.ToString.Length
                    Else
                        HeaderTextWidth = localizedHeaderText.ToString.Length
                    End If
                    Me.Width = HeaderTextWidth
                End If
            End Set
        End Property

#End Region

#Region " Constructors "
        Public Sub New()
        End Sub
        Public Sub New(ByVal field As ReportFields)
            Me.Field = field
        End Sub
        ''' <summary>
        ''' Field is assigned first because its setter overwrites Width; the explicit width then
        ''' wins.
        ''' </summary>
        Public Sub New(ByVal field As ReportFields, ByVal width As Integer)
            Me.Field = field
            Me.Width = width
        End Sub

#End Region

#Region " Methods "

        Public Overrides Function Name() As String
            Return Field.ToString()
        End Function

        Public Overrides Function NameLocalized() As String
            Return EnumHelper.GetLocalizedEnumString(Field)
        End Function

        Public Overrides Function DisplayNameLocalized() As String
            Return EnumHelper.GetLocalizedEnumDisplayString(Field)
        End Function

        Public Overrides Function FieldId() As Integer
            Return Field
        End Function

        Public Overrides Function Clone() As Column
            Return New CompanyColumn(Me.Field, Me.Width)
        End Function

#End Region

    End Class

End Namespace
