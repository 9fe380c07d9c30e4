Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the LanguageRecourse resources (LanguageRecourse.resx).
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module LanguageRecourse

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Export.Word.LanguageRecourse", GetType(LanguageRecourse).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property DocumentCreatorAllAddresses() As String
            Get
                Return ResourceManager.GetString("DocumentCreatorAllAddresses", Culture)
            End Get
        End Property

        Friend ReadOnly Property DocumentCreatorAllEmails() As String
            Get
                Return ResourceManager.GetString("DocumentCreatorAllEmails", Culture)
            End Get
        End Property

        Friend ReadOnly Property DocumentCreatorAllJobs() As String
            Get
                Return ResourceManager.GetString("DocumentCreatorAllJobs", Culture)
            End Get
        End Property

        Friend ReadOnly Property DocumentCreatorCompanyData() As String
            Get
                Return ResourceManager.GetString("DocumentCreatorCompanyData", Culture)
            End Get
        End Property

        Friend ReadOnly Property DocumentCreatorContactData() As String
            Get
                Return ResourceManager.GetString("DocumentCreatorContactData", Culture)
            End Get
        End Property

        Friend ReadOnly Property DocumentCreatorJobData() As String
            Get
                Return ResourceManager.GetString("DocumentCreatorJobData", Culture)
            End Get
        End Property

        Friend ReadOnly Property DocumentCreatorPersonalData() As String
            Get
                Return ResourceManager.GetString("DocumentCreatorPersonalData", Culture)
            End Get
        End Property

        Friend ReadOnly Property DocumentCreatorPersonalString() As String
            Get
                Return ResourceManager.GetString("DocumentCreatorPersonalString", Culture)
            End Get
        End Property

        Friend ReadOnly Property ExportCategory() As String
            Get
                Return ResourceManager.GetString("ExportCategory", Culture)
            End Get
        End Property

        Friend ReadOnly Property ExportFieldMergeDescription() As String
            Get
                Return ResourceManager.GetString("ExportFieldMergeDescription", Culture)
            End Get
        End Property

        Friend ReadOnly Property ExportFieldMergeTitle() As String
            Get
                Return ResourceManager.GetString("ExportFieldMergeTitle", Culture)
            End Get
        End Property

        Friend ReadOnly Property ExportWordDescription() As String
            Get
                Return ResourceManager.GetString("ExportWordDescription", Culture)
            End Get
        End Property

        Friend ReadOnly Property ExportWordTitle() As String
            Get
                Return ResourceManager.GetString("ExportWordTitle", Culture)
            End Get
        End Property

        Friend ReadOnly Property LocateWordNotFoundDescription() As String
            Get
                Return ResourceManager.GetString("LocateWordNotFoundDescription", Culture)
            End Get
        End Property

        Friend ReadOnly Property LocateWordNotFoundTitile() As String
            Get
                Return ResourceManager.GetString("LocateWordNotFoundTitile", Culture)
            End Get
        End Property

        Friend ReadOnly Property ProgressFormCompanyTitle() As String
            Get
                Return ResourceManager.GetString("ProgressFormCompanyTitle", Culture)
            End Get
        End Property

        Friend ReadOnly Property ProgressFormContactsTitle() As String
            Get
                Return ResourceManager.GetString("ProgressFormContactsTitle", Culture)
            End Get
        End Property

        Friend ReadOnly Property WordOpenDialogFilter() As String
            Get
                Return ResourceManager.GetString("WordOpenDialogFilter", Culture)
            End Get
        End Property

    End Module
End Namespace
