Namespace Processors.Creator.Options

''' <summary>
''' Options for the Creator of words from contact entities
''' </summary>
Public Class ContactOptions

#Region "Properties"

    ''' <summary>
    ''' Defaults: jobs and header/footer included; addresses, e-mails and comment left out.
    ''' </summary>
    Public Property IncludeAllAddresses As Boolean = False

    Public Property IncludeAllJobs As Boolean = True

    Public Property IncludeAllEmails As Boolean = False

    Public Property IncludeComment As Boolean = False

    Public Property IncludeHeaderAndFooter As Boolean = True

#End Region

End Class

End Namespace
