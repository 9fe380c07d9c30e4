' Holds the four include flags for a contact export as plain Boolean properties with no
' validation. The export dialog reads them as its check-box defaults and overwrites them as the
' user toggles each box.
Namespace Options
Public Class ContactOptions

#Region "Declarations"
    ''' <summary>
    ''' Jobs is the only flag that starts True, so a fresh instance exports jobs but leaves out
    ''' addresses, emails and the comment.
    ''' </summary>
    Private _IncludeAllAddresses As Boolean = False
    Private _IncludeAllJobs As Boolean = True
    Private _IncludeAllEmails As Boolean = False
    Private _IncludeComment As Boolean = False
#End Region

#Region "Properties"

    Public Property IncludeAllAddresses() As Boolean
        Get
            Return _IncludeAllAddresses
        End Get
        Set(ByVal value As Boolean)
            _IncludeAllAddresses = value
        End Set
    End Property

    Public Property IncludeAllJobs() As Boolean
        Get
            Return _IncludeAllJobs
        End Get
        Set(ByVal value As Boolean)
            _IncludeAllJobs = value
        End Set
    End Property

    Public Property IncludeAllEmails() As Boolean
        Get
            Return _IncludeAllEmails
        End Get
        Set(ByVal value As Boolean)
            _IncludeAllEmails = value
        End Set
    End Property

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
