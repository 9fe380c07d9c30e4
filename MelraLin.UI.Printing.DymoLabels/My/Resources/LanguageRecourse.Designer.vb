Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the label printer plug-in's texts.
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
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Printing.DymoLabels.LanguageRecourse", GetType(LanguageRecourse).Assembly)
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

        Friend ReadOnly Property DymoCategory() As String
            Get
                Return ResourceManager.GetString("DymoCategory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DymoPrintDesription() As String
            Get
                Return ResourceManager.GetString("DymoPrintDesription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DymoPrintTitle() As String
            Get
                Return ResourceManager.GetString("DymoPrintTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxError() As String
            Get
                Return ResourceManager.GetString("MessageBoxError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxInformation() As String
            Get
                Return ResourceManager.GetString("MessageBoxInformation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoDymoPrintersFound() As String
            Get
                Return ResourceManager.GetString("NoDymoPrintersFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PrintersFormTitle() As String
            Get
                Return ResourceManager.GetString("PrintersFormTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UnableToLoadXMLMessage() As String
            Get
                Return ResourceManager.GetString("UnableToLoadXMLMessage", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
