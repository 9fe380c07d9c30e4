Namespace Contacts
Public Class ContactCollection
    Inherits System.Collections.Generic.List(Of Contact)

    Public Overloads Sub Add(contactId As Integer)
        ' selectContact can return Nothing, and that value is added to the list as it is.
        Add(ContactSelections.selectContact(contactId))
    End Sub
    Public Function GetIdList() As Generic.List(Of Integer)
        Dim l As New Generic.List(Of Integer)
        ' Unsaved contacts contribute an id of 0.
        For Each i In Me
            l.Add(i.m_ID)
        Next
        Return l
    End Function
End Class
End Namespace
