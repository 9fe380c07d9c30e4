Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the label plug-in's texts.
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
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Printing.Labels.LanguageRecourse", GetType(LanguageRecourse).Assembly)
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

        Friend ReadOnly Property FileNotSupported() As String
            Get
                Return ResourceManager.GetString("FileNotSupported", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LabelBrowserLabel() As String
            Get
                Return ResourceManager.GetString("LabelBrowserLabel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LabelBrowserLabelsize() As String
            Get
                Return ResourceManager.GetString("LabelBrowserLabelsize", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LabelCategory() As String
            Get
                Return ResourceManager.GetString("LabelCategory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LabelPrintDesription() As String
            Get
                Return ResourceManager.GetString("LabelPrintDesription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LabelPrintTitle() As String
            Get
                Return ResourceManager.GetString("LabelPrintTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxError() As String
            Get
                Return ResourceManager.GetString("MessageBoxError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenLabelFileString() As String
            Get
                Return ResourceManager.GetString("OpenLabelFileString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenLabelFileTitle() As String
            Get
                Return ResourceManager.GetString("OpenLabelFileTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolLower() As String
            Get
                Return ResourceManager.GetString("ToolLower", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolTrim() As String
            Get
                Return ResourceManager.GetString("ToolTrim", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolUpper() As String
            Get
                Return ResourceManager.GetString("ToolUpper", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UnableRetrieveLabelObject() As String
            Get
                Return ResourceManager.GetString("UnableRetrieveLabelObject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UnableToOpenFile() As String
            Get
                Return ResourceManager.GetString("UnableToOpenFile", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
