' Filter lines for contact reports: each line pairs a numeric field code with an operator and up
' to two expressions held in LineBase, and LineCollection holds a report's lines of any subtype.
' The enum value is what gets stored as the line's field number, while its name becomes the column
' name in generated SQL.
Namespace Reporting

    Public Class LineContact
        Inherits LineBase

        ''' <summary>
        ''' Every value here stays below 2000, the point at which loading switches to LineCompany,
        ''' so a new contact field numbered 2000 or higher would come back as a company line. Values
        ''' are not contiguous, so the stored number, not the position, identifies a field.
        ''' </summary>
        Enum Fields
            basis_title = 0
            basis_firstname = 1
            basis_middlename = 2
            basis_lastname = 3
            basis_initials_manual = 4
            basis_birddate = 5
            basis_sex = 6
            basis_nationality = 7
            basis_birdcountry = 8
            basis_birdplace = 9

            home_street = 10
            home_number = 11
            home_postal = 12
            home_place = 13
            home_region = 14
            home_country = 15
            home_telephone1 = 16
            home_telephone2 = 17
            home_telephone3 = 18
            home_fax = 19
            home_email = 20
            home_website = 21
            extra_comments = 22

            bool_birdday_calender = 23
            bool_favorite = 24
            ''' <summary>
            ''' Although named for companies, the 800 to 913 values are contact fields: company_name
            ''' is saved as 800 and reloaded as LineContact.
            ''' </summary>
            company_name = 800

            company_discription = 902
            company_number = 903
            company_street = 904
            company_postal = 905
            company_city = 906
            company_region = 907
            company_country = 908
            company_postoffice = 909
            company_telephone = 910
            company_email = 911
            company_website = 912
            company_fax = 913

            company_binding_occupation = 801
            company_binding_department = 802
            company_binding_phone = 803
            company_binding_email = 804

            has_picture = 1001
            has_groups_bindings = 1002
            has_company_bindings = 1003
        End Enum

        Public Sub New()
        End Sub

        Public Sub New(Field As LineContact.Fields)
            MyBase.m_field = Field
        End Sub

        Public Sub New(Field As LineContact.Fields, [Operator] As Operators)
            MyBase.m_field = Field
            MyBase.m_operator = [Operator]
        End Sub

        Public Sub New(Field As LineContact.Fields, [Operator] As Operators, Expression1 As String)
            MyBase.m_field = Field
            MyBase.m_operator = [Operator]
            MyBase.m_expression1 = Expression1
        End Sub

        Public Sub New(Field As LineContact.Fields, [Operator] As Operators, Expression1 As String, Expression2 As String)
            MyBase.m_field = Field
            MyBase.m_operator = [Operator]
            MyBase.m_expression1 = Expression1
            MyBase.m_expression2 = Expression2
        End Sub

        Public Property Field As LineContact.Fields
            Get
                Return m_field
            End Get
            Set(value As LineContact.Fields)
                m_field = value
            End Set
        End Property

        ''' <summary>
        ''' Turns the stored number back into the enum name, which generateSql wraps in lower(...)
        ''' as the column to compare; for example 5 gives "basis_birddate". A number with no
        ''' matching member gives its digits instead.
        ''' </summary>
        Public Overrides ReadOnly Property FieldName As String
            Get
                Return CType(m_field, LineContact.Fields).ToString
            End Get
        End Property

    End Class

    Public Class LineCollection
        Inherits List(Of LineBase)

        ''' <summary>
        ''' Items may be any LineBase subtype. The id of each element is read through LineBase.
        ''' </summary>
        Function GetIdList() As List(Of Integer)
            Dim objList As New List(Of Integer)

            For Each objT As LineBase In Me
                objList.Add(objT.m_ID)
            Next

            Return objList
        End Function

    End Class

End Namespace
