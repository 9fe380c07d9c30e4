Namespace Global.MelraLin.UI.Settings

''' <summary>
''' The titles offered in the contact editor (Mr., Dr. ...), kept as one option of Options.db with
''' the titles separated by ";". None are stored at first.
''' </summary>
Public Class Titles

    Public Shared Property Titles() As IEnumerable(Of String)
        Get
            Return Configuration.GetValue(Of String)("Titles", String.Empty).Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
        End Get
        Set(ByVal value As IEnumerable(Of String))
            Configuration.SetValue("Titles", String.Join(";", value))
        End Set
    End Property

End Class

End Namespace
