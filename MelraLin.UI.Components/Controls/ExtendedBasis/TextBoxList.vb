' A multiline text box whose Text property reads and writes its content as a list of strings, one
' per line.
Imports System.ComponentModel

Namespace Controls.ExtendedBasis
    Public Class TextboxList

        Inherits TextBox

        Sub New()
            MyBase.New()
            MyBase.Multiline = True
        End Sub

        <Browsable(False)>
        Public Overloads Property Text() As IList(Of String)
            Get
                Return FormatList()
            End Get
            Set(value As IList(Of String))
                MyBase.Lines = value.ToArray
            End Set
        End Property

        ''' <summary>
        ''' Blank and whitespace-only lines are dropped and the rest are trimmed, so Lines {" a ",
        ''' "", "b"} read back as {"a", "b"}.
        ''' </summary>
        Private Function FormatList() As IList(Of String)
            Dim mylist As New List(Of String)
            For Each line As String In MyBase.Lines
                If Not String.IsNullOrWhiteSpace(line) Then
                    mylist.Add(line.Trim)
                End If
            Next
            Return mylist
        End Function


    End Class


End Namespace
