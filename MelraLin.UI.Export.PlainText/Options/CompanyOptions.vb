Namespace Options
''' <summary>
''' Export choices for a company, mirroring ContactOptions.
''' </summary>
Public Class CompanyOptions

#Region "Declarations"
    ''' <summary>
    ''' Employees stay out of an export until this is set, since the field starts False.
    ''' </summary>
    Private _IncludeAllEmplyees As Boolean = False
    ''' <summary>
    ''' Emails are the only section included by default here.
    ''' </summary>
    Private _IncludeAllEmails As Boolean = True
    ''' <summary>
    ''' The comment section is likewise off by default.
    ''' </summary>
    Private _IncludeComment As Boolean = False
#End Region

#Region "Properties"

    ''' <summary>
    ''' A plain wrapper over its field that does no validation and has no side effects.
    ''' </summary>
    Public Property IncludeAllEmplyees() As Boolean
        Get
            Return _IncludeAllEmplyees
        End Get
        Set(ByVal value As Boolean)
            _IncludeAllEmplyees = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this False turns off every section on a new instance, since the other two flags
    ''' start False.
    ''' </summary>
    Public Property IncludeAllEmails() As Boolean
        Get
            Return _IncludeAllEmails
        End Get
        Set(ByVal value As Boolean)
            _IncludeAllEmails = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the field directly, so the last value assigned is the one returned.
    ''' </summary>
    Public Property IncludeComment() As Boolean
        Get
            Return _IncludeComment
        End Get
        Set(ByVal value As Boolean)
            _IncludeComment = value
        End Set
    End Property

#End Region

End Class
End Namespace
