' Looks up a display name in the shared language resources each time it is read, adding a
' Property_ prefix to the key, so the key Width reads the resource Property_Width.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Resources
Namespace Attributes
Public Class LocDisplayNameAttribute
    Inherits DisplayNameAttribute
    Private key As String

    Public Sub New(ByVal c As String)
        MyBase.New(c)
        key = c
    End Sub

    Public Overrides ReadOnly Property DisplayName() As String
        Get
            Return New ResourceManager("MelraLin.Printing.Labels.SheetEditor.CommonLanguage", Assembly.GetExecutingAssembly()).GetString("Property_" & key)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return DisplayName
    End Function
End Class
End Namespace
