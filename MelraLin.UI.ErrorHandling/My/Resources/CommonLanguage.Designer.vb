' Strongly-typed access to CommonLanguage.resx (English texts, used in every culture).
Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource module, for looking up localized strings.
    '''</summary>
    Friend Module CommonLanguage

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.ErrorHandling.CommonLanguage", GetType(CommonLanguage).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ErrorApplicationWillBeClosed() As String
            Get
                Return ResourceManager.GetString("ErrorApplicationWillBeClosed")
            End Get
        End Property

        Friend ReadOnly Property ErrorMessage() As String
            Get
                Return ResourceManager.GetString("ErrorMessage")
            End Get
        End Property

        Friend ReadOnly Property ErrorStackTrace() As String
            Get
                Return ResourceManager.GetString("ErrorStackTrace")
            End Get
        End Property

        Friend ReadOnly Property ErrorReportTitle() As String
            Get
                Return ResourceManager.GetString("ErrorReportTitle")
            End Get
        End Property

        Friend ReadOnly Property ErrorReportExplain() As String
            Get
                Return ResourceManager.GetString("ErrorReportExplain")
            End Get
        End Property

        Friend ReadOnly Property ErrorReportName() As String
            Get
                Return ResourceManager.GetString("ErrorReportName")
            End Get
        End Property

        Friend ReadOnly Property ErrorReportEmail() As String
            Get
                Return ResourceManager.GetString("ErrorReportEmail")
            End Get
        End Property

        Friend ReadOnly Property ErrorReportExtra() As String
            Get
                Return ResourceManager.GetString("ErrorReportExtra")
            End Get
        End Property

        Friend ReadOnly Property ErrorReportSend() As String
            Get
                Return ResourceManager.GetString("ErrorReportSend")
            End Get
        End Property

        Friend ReadOnly Property ErrorReportCancel() As String
            Get
                Return ResourceManager.GetString("ErrorReportCancel")
            End Get
        End Property

        Friend ReadOnly Property ErrorReportSent() As String
            Get
                Return ResourceManager.GetString("ErrorReportSent")
            End Get
        End Property

    End Module
End Namespace
