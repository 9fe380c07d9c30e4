Namespace Addresses

    ''' <summary>
    ''' A postal address. It is used as the Address field of Company.
    ''' </summary>
    Public Class Address

#Region "Variables"

        ''' <summary>
        ''' Fields are Friend, so code in the same assembly can assign them directly and skip the
        ''' setters' normalization, as the seven-argument constructor does. Each starts as Nothing,
        ''' meaning that part is unset.
        ''' </summary>
        Friend m_Street As String = Nothing
        Friend m_Number As String = Nothing
        Friend m_Postal As String = Nothing
        Friend m_City As String = Nothing
        Friend m_Region As String = Nothing
        Friend m_Country As String = Nothing
        Friend m_PostOffice As String = Nothing

#End Region

#Region "New and What not"

        ''' <summary>
        ''' Leaves all seven parts as Nothing; filling them through the properties afterwards
        ''' applies the empty-to-Nothing rule to each one.
        ''' </summary>
        Sub New()

        End Sub

        ''' <summary>
        ''' Place is stored as City. This constructor assigns the fields directly, so "" or
        ''' whitespace is kept as given. The property setters would turn those into Nothing.
        ''' </summary>
        Sub New(ByVal Street As String, ByVal Number As String, ByVal Postal As String, ByVal Place As String, ByVal Region As String, ByVal Country As String, ByVal PostOffice As String)
            m_Street = Street
            m_Number = Number
            m_Postal = Postal
            m_City = Place
            m_Region = Region
            m_Country = Country
            m_PostOffice = PostOffice
        End Sub

#End Region

#Region "Properties"

        Public Property Street() As String
            Get
                ' Returns Nothing for an unset street, so callers should test for Nothing before
                ' string operations such as Trim or Length.
                Return m_Street
            End Get
            Set(ByVal value As String)
                ' Empty or whitespace-only input is stored as Nothing, the same as in the Company
                ' setters.
                m_Street = MelraLin.Lib.QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Number() As String
            Get
                Return m_Number
            End Get
            Set(ByVal value As String)
                ' Number is held as a String rather than an integer, so no numeric parsing happens
                ' here.
                m_Number = MelraLin.Lib.QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Postal() As String
            Get
                Return m_Postal
            End Get
            Set(ByVal value As String)
                m_Postal = MelraLin.Lib.QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property City() As String
            Get
                Return m_City
            End Get
            Set(ByVal value As String)
                ' This is the same field the constructor fills from its Place argument, so City
                ' reads back what was passed as Place.
                m_City = MelraLin.Lib.QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Region() As String
            Get
                Return m_Region
            End Get
            Set(ByVal value As String)
                m_Region = MelraLin.Lib.QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Country() As String
            Get
                Return m_Country
            End Get
            Set(ByVal value As String)
                m_Country = MelraLin.Lib.QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property PostOffice() As String
            Get
                Return m_PostOffice
            End Get
            Set(ByVal value As String)
                m_PostOffice = MelraLin.Lib.QueryFunctions.validateStringInput(value)
            End Set
        End Property

        ''' <summary>
        ''' Object.ToString yields the type's full name rather than any address parts, so a display
        ''' string has to be built from the properties.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return MyBase.ToString()
        End Function

#End Region

    End Class

End Namespace
