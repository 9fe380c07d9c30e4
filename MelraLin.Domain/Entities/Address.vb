Imports MelraLin.Domain.Helpers

Namespace Entities

    ''' <summary>
    ''' One postal address with a two-letter country code and a usage count.
    ''' </summary>
    <Serializable()> _
    Public Class Address
        Inherits EntityBase
        ''' <summary>
        ''' The fields are Friend, so code elsewhere in the assembly can write them directly, which
        ''' skips the setter's filtering and raises no change notification.
        ''' </summary>
        Friend _street As String
        Friend _number As String
        Friend _postal As String
        Friend _city As String
        Friend _region As String
        Friend _country As String
        Friend _postoffice As String
        Friend _additionalLine As String
        ''' <summary>
        ''' No setter exists for this count, so only assembly code writing this field changes it; a
        ''' new Address starts at 0.
        ''' </summary>
        Friend _timesUsed As Integer

        ''' <summary>
        ''' Every string field starts as Nothing until a setter or assembly code assigns it.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Property Street As String
            Get
                Return _street
            End Get
            Set(ByVal value As String)
                ' Each setter stores the helper's result, not the raw value, and then raises the
                ' notification; the name passed must match the property name, so a rename has to
                ' update both.
                _street = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Street")
            End Set
        End Property
        Public Property Number As String
            Get
                Return _number
            End Get
            Set(ByVal value As String)
                _number = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Number")
            End Set
        End Property
        Public Property Postal As String
            Get
                Return _postal
            End Get
            Set(ByVal value As String)
                _postal = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Postal")
            End Set
        End Property
        Public Property City As String
            Get
                Return _city
            End Get
            Set(ByVal value As String)
                _city = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("City")
            End Set
        End Property
        Public Property Region As String
            Get
                Return _region
            End Get
            Set(ByVal value As String)
                _region = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Region")
            End Set
        End Property
        ''' <summary>
        ''' The two-letter country code.
        ''' </summary>
        Public Property Country As String
            Get
                Return _country
            End Get
            Set(ByVal value As String)
                _country = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Country")
            End Set
        End Property
        Public Property PostOffice As String
            Get
                Return _postoffice
            End Get
            Set(ByVal value As String)
                _postoffice = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("PostOffice")
            End Set
        End Property
        Public Property AdditionalInfo As String
            Get
                Return _additionalLine
            End Get
            Set(ByVal value As String)
                ' The property is AdditionalInfo but the field is _additionalLine; the
                ' notification uses the property name.
                _additionalLine = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("AdditionalInfo")
            End Set
        End Property
        Public ReadOnly Property TimesUsed As Integer
            Get
                Return _timesUsed
            End Get
        End Property

        ''' <summary>The address as one line of text, e.g. "Main 1, 8011 AB Zwolle"; missing parts are left out.</summary>
        Public Overrides Function ToString() As String
            ' VB's & treats Nothing as an empty string, so each part is trimmed and dropped if
            ' blank. For example, Street "Main", Number Nothing, Postal Nothing and City "Zwolle"
            ' become "Main" and "Zwolle", joined as "Main, Zwolle". If every part is blank, the
            ' result is an empty string. Region, Country, PostOffice and AdditionalInfo never
            ' appear in the text.
            Return String.Join(", ", {Trim(Street & " " & Number), Trim(Postal & " " & City)}.Where(Function(p) p <> ""))
        End Function

    End Class

End Namespace
