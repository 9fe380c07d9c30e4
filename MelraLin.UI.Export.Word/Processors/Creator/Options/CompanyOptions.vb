Namespace Processors.Creator.Options

''' <summary>
''' Options for the Creator of words from Company entities
''' </summary>
Public Class CompanyOptions

#Region "Properties"

    ''' <summary>
    ''' Defaults: employees and comment left out; all e-mails and header/footer included.
    ''' </summary>
    Public Property IncludeAllEmplyees As Boolean = False

    Public Property IncludeAllEmails As Boolean = True

    Public Property IncludeComment As Boolean = False

    Public Property IncludeHeaderAndFooter As Boolean = True

#End Region

End Class

End Namespace
