Namespace Contacts
Public Class ContactCollection
    Inherits System.Collections.Generic.List(Of Contact)

    Public Overloads Sub Add(contactId As Integer)
        ' selectContact returns Nothing for an id without a record, and that adds nothing.
        Dim found As Contact = ContactSelections.selectContact(contactId)
        If found IsNot Nothing Then Add(found)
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
