' Makes a property category name a resource key, which is resolved through the shared language
' resources when the base category attribute requests its localized text.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Resources
Namespace Attributes
Public Class LocCategoryAttribute
    Inherits CategoryAttribute
    Public Sub New(ByVal c As String)
        MyBase.New(c)
    End Sub

    Protected Overrides Function GetLocalizedString(ByVal value As String) As String
        Return New ResourceManager("MelraLin.Printing.Labels.SheetEditor.CommonLanguage", Assembly.GetExecutingAssembly()).GetString(value)
    End Function
End Class
End Namespace
