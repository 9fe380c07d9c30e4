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
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Export.PlainText.LanguageRecourse", GetType(LanguageRecourse).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property AllAddresses() As String
            Get
                Return ResourceManager.GetString("AllAddresses", Culture)
            End Get
        End Property

        Friend ReadOnly Property AllEmails() As String
            Get
                Return ResourceManager.GetString("AllEmails", Culture)
            End Get
        End Property

        Friend ReadOnly Property AllJobs() As String
            Get
                Return ResourceManager.GetString("AllJobs", Culture)
            End Get
        End Property

        Friend ReadOnly Property ContactContactData() As String
            Get
                Return ResourceManager.GetString("ContactContactData", Culture)
            End Get
        End Property

        Friend ReadOnly Property ContactPersonalData() As String
            Get
                Return ResourceManager.GetString("ContactPersonalData", Culture)
            End Get
        End Property

        Friend ReadOnly Property ExportCategory() As String
            Get
                Return ResourceManager.GetString("ExportCategory", Culture)
            End Get
        End Property

        Friend ReadOnly Property Personal() As String
            Get
                Return ResourceManager.GetString("Personal", Culture)
            End Get
        End Property

        Friend ReadOnly Property PlainTextExportDescription() As String
            Get
                Return ResourceManager.GetString("PlainTextExportDescription", Culture)
            End Get
        End Property

        Friend ReadOnly Property PlainTextExportTitle() As String
            Get
                Return ResourceManager.GetString("PlainTextExportTitle", Culture)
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

    End Module
End Namespace
