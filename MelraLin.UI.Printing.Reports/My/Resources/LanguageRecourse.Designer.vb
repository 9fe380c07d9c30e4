Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the report plug-in's texts.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module LanguageRecourse

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Printing.Reports.LanguageRecourse", GetType(LanguageRecourse).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property AddressPrintHeaderTitle() As String
            Get
                Return ResourceManager.GetString("AddressPrintHeaderTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressPrinttDescription() As String
            Get
                Return ResourceManager.GetString("AddressPrinttDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressPrintTitle() As String
            Get
                Return ResourceManager.GetString("AddressPrintTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CustomReportPrintDescription() As String
            Get
                Return ResourceManager.GetString("CustomReportPrintDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CustomReportTitle() As String
            Get
                Return ResourceManager.GetString("CustomReportTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileNotSupported() As String
            Get
                Return ResourceManager.GetString("FileNotSupported", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxError() As String
            Get
                Return ResourceManager.GetString("MessageBoxError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenReportCompanyString() As String
            Get
                Return ResourceManager.GetString("OpenReportCompanyString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenReportContactString() As String
            Get
                Return ResourceManager.GetString("OpenReportContactString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenReportFileTitle() As String
            Get
                Return ResourceManager.GetString("OpenReportFileTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PhonePrintDesription() As String
            Get
                Return ResourceManager.GetString("PhonePrintDesription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PhonePrintHeaderTitle() As String
            Get
                Return ResourceManager.GetString("PhonePrintHeaderTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PhonePrintTitle() As String
            Get
                Return ResourceManager.GetString("PhonePrintTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReportCategory() As String
            Get
                Return ResourceManager.GetString("ReportCategory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReportDesignerFormTitle() As String
            Get
                Return ResourceManager.GetString("ReportDesignerFormTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReportPageString() As String
            Get
                Return ResourceManager.GetString("ReportPageString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReportProgressFormatStringToLong() As String
            Get
                Return ResourceManager.GetString("ReportProgressFormatStringToLong", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReportProgressPrepairContent() As String
            Get
                Return ResourceManager.GetString("ReportProgressPrepairContent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReportProgressStartPreview() As String
            Get
                Return ResourceManager.GetString("ReportProgressStartPreview", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UnableToOpenFile() As String
            Get
                Return ResourceManager.GetString("UnableToOpenFile", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
