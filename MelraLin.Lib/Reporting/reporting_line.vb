' Defines report filter lines, each pairing a numeric field code with a comparison operator and up
' to two expression strings. LineBase stores these values and leaves FieldName to subclasses,
' which turn the field code into a name. LineCompany restricts the field code to its Fields enum
' and names a field by the enum member that matches the stored number.
Imports System.Data.SQLite
Imports MelraLin.Lib.Database.Connection
Namespace Reporting
Public MustInherit Class LineBase
    Friend m_ID As Integer = 0, m_report_ID As Integer = 0, m_field As Integer = 0
    ''' <summary>
    ''' A new line compares with EQUALS unless an operator is given.
    ''' </summary>
    Friend m_operator As Operators = Operators.EQUALS, m_expression1 As String = Nothing, m_expression2 As String = Nothing
    ''' <summary>
    ''' Members carry explicit numbers, so the stored integer, not the declaration order, identifies
    ''' each operator; NONE is -1 and NOT_EQUALS_2 is 10.
    ''' </summary>
    Enum Operators
        NONE = -1
        EQUALS = 0
        NOT_EQUALS = 1
        NOT_EQUALS_2 = 10
        GREATER_THEN = 2
        GREATER_EQUALS_THEN = 3
        LESSER_THEN = 4
        LESSER_EQUALS_THEN = 5
        [LIKE] = 6
        LIKE_NOT = 7
        NULL = 8
        NOT_NULL = 9
    End Enum
    ''' <summary>
    ''' Each subclass decides how the stored field code becomes a name.
    ''' </summary>
    Public MustOverride ReadOnly Property FieldName() As String

    Public Sub New()

    End Sub
    Public Sub New(ByVal Field As Integer)
        m_field = Field
    End Sub
    Public Sub New(ByVal Field As Integer, ByVal [Operator] As Operators)
        m_field = Field
        m_operator = [Operator]
    End Sub
    Public Sub New(ByVal Field As Integer, ByVal [Operator] As Operators, ByVal Expression1 As String)
        m_field = Field
        m_operator = [Operator]
        m_expression1 = Expression1
    End Sub
    Public Sub New(ByVal Field As Integer, ByVal [Operator] As Operators, ByVal Expression1 As String, ByVal Expression2 As String)
        m_field = Field
        m_operator = [Operator]
        m_expression1 = Expression1
        m_expression2 = Expression2
    End Sub

    Public ReadOnly Property getID() As Integer
        Get
            Return m_ID
        End Get
    End Property

    Public Property [Operator]() As Operators
        Get
            Return m_operator
        End Get
        Set(ByVal value As Operators)
            m_operator = value
        End Set
    End Property

    Public Property Expression1() As String
        Get
            Return m_expression1
        End Get
        Set(ByVal value As String)
            m_expression1 = value
        End Set
    End Property

    Public Property Expression2() As String
        Get
            Return m_expression2
        End Get
        Set(ByVal value As String)
            m_expression2 = value
        End Set
    End Property
End Class

Public Class LineCompany
    Inherits LineBase
    Enum Fields
        ''' <summary>
        ''' Numbers, not declaration order, identify the fields: bool_favorite is 3001 even though
        ''' it is declared before company_name at 2001.
        ''' </summary>
        bool_favorite = 3001
        company_name = 2001
        company_discription = 2002
        company_branche = 2014
        company_street = 4001
        company_number = 4002
        company_postal = 4003
        company_city = 4004
        company_region = 4005
        company_country = 4006
        company_postoffice = 4007
        company_telephone = 4008
        company_email = 4009
        company_website = 4010
        company_fax = 4011
    End Enum
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Visual Basic does not inherit constructors, so LineCompany repeats them with Fields
    ''' arguments; each stores the enum's integer value in m_field.
    ''' </summary>
    Public Sub New(ByVal Field As Fields)
        m_field = Field
    End Sub
    Public Sub New(ByVal Field As Fields, ByVal [Operator] As Operators)
        m_field = Field
        m_operator = [Operator]
    End Sub
    Public Sub New(ByVal Field As Fields, ByVal [Operator] As Operators, ByVal Expression1 As String)
        m_field = Field
        m_operator = [Operator]
        m_expression1 = Expression1
    End Sub
    Public Sub New(ByVal Field As Fields, ByVal [Operator] As Operators, ByVal Expression1 As String, ByVal Expression2 As String)
        m_field = Field
        m_operator = [Operator]
        m_expression1 = Expression1
        m_expression2 = Expression2
    End Sub

    Public Property Field() As Fields
        Get
            Return CType(m_field, Fields)
        End Get
        Set(ByVal value As Fields)
            m_field = value
        End Set
    End Property

    Public Overrides ReadOnly Property FieldName() As String
        Get
            ' Casts the stored number back to Fields and returns the member's name, so 4004 gives
            ' "company_city". A number with no matching member gives its digits instead, so 9999
            ' gives "9999".
            Return CType(m_field, Fields).ToString
        End Get
    End Property
End Class
End Namespace
