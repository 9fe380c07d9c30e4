' Describes one printable contact report column: the ReportFields value it shows and its width,
' which assigning Field sets from the length of the field's localized header text. The fields fall
' into numbered blocks: personal, communication, address, job, company and company address. The
' contact designer form offers one instance per enum value, and Clone carries the field and width
' into a new instance.
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Printing.Reports.Entities

Namespace Entities

    Public Class ContactColumn

        Inherits Column

#Region " Enums "

        ''' <summary>
        ''' Implicit members count on from the last explicit value: Birthday to BankAccount run 100
        ''' to 110, Phone to IM 200 to 205, Job_Title to Job_Email 400 to 405, and Company_Number to
        ''' Company_AdditionalInfo 700 to 708. The communication and address numbers match
        ''' CompanyColumn's, e.g. Email is 202 and City is 303 in both, and each company address
        ''' member is its plain address counterpart plus 400.
        ''' </summary>
        Public Enum ReportFields

            'personal
            FullName = 1
            FirstName = 2
            MiddleName = 3
            LastName = 4
            Initials = 5
            Title = 6

            FullNameInitials = 10

            Birthday = 100
            Age
            Anniversary
            Nationality
            Nationality_ISO2
            BirthCountry
            BirthCountry_ISO2
            BirthPlace
            NIN
            Gender
            BankAccount

            'communication
            Phone = 200
            Mobile
            Email
            Website
            Fax
            IM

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

            'job
            Job_Title = 400
            Job_Department
            Job_Description
            Job_Phone
            Job_Mobile
            Job_Email

            'company
            Company_Name = 500
            Company_Description
            Company_Brache

            Company_Phone = 600
            Company_Email
            Company_Website
            Company_Fax

            'company address
            Company_Number = 700
            Company_Street
            Company_Postal
            Company_City
            Company_Region
            Company_Country
            Company_Country_ISO2
            Company_PostOffice
            Company_AdditionalInfo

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
                ' Only a nonzero field triggers sizing; no member is zero, so this skips just the
                ' default value left by the parameterless constructor.
                If Value <> Nothing Then
                    Dim localizedHeaderText As String = Me.NameLocalized()

                    ' With no localized text the enum name sets the width, e.g. Nationality_ISO2
                    ' gives 16.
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
        Public Sub New(ByVal field As ReportFields, ByVal width As Integer)
            ' Field must come first, since its setter resets Width to the header width; the
            ' explicit width then overrides it.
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
            ' Returns the enum's integer value, e.g. Company_City gives 703.
            Return Field
        End Function

        ''' <summary>
        ''' The constructor recomputes the header width from Field, then applies the copied Width.
        ''' </summary>
        Public Overrides Function Clone() As Column
            Return New ContactColumn(Me.Field, Me.Width)
        End Function

#End Region

    End Class

End Namespace
