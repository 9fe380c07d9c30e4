' Treats the given text as a resource key and returns the matching string from the shared language
' resources each time the description is read, so the text follows the current UI culture.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Resources
Namespace Attributes
Public Class LocDescriptionAttribute
    Inherits DescriptionAttribute
    Private key As String

    Public Sub New(ByVal c As String)
        MyBase.New(c)
        key = c
    End Sub

    Public Overrides ReadOnly Property Description() As String
        Get
            Return New ResourceManager("MelraLin.Printing.Labels.SheetEditor.CommonLanguage", Assembly.GetExecutingAssembly()).GetString(key)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Description
    End Function
End Class
End Namespace
