' Prints a list of entities as a fixed-width text table, one entity per line, spread over as many
' pages as it needs. A subclass supplies only GetValueString, which gives the text of one cell,
' and the caller fills Columns and Entities before printing. For each page, PrepareContent builds
' a header line and the body rows in two string buffers, starting at the entity index kept in
' offset. DrawText then draws both buffers and asks for another page if rows remain. OnBeginPrint
' resets that index, so every print run starts again at the first entity.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Library.Interfaces
Imports MelraLin.UI.Common
Imports MelraLin.UI.Library
Imports MelraLin.UI.Printing.Library
Imports MelraLin.Printing.Library
Imports MelraLin.UI.Printing.Reports.Entities
Imports System.Text

Namespace Documents
''' <summary>
''' T is the entity printed in each row, and P is the column type that carries the field, the
''' localized name and the width.
''' </summary>
Public MustInherit Class ReportDocument(Of T As {EntityBase}, P As {Column})
    Inherits DefaultDocument

#Region "Fields"

    Dim _entities As IEnumerable(Of T)
    ''' <summary>
    ''' Index into Entities of the first row on the next page; PrepareContent advances it after each
    ''' page.
    ''' </summary>
    Private offset As Integer = 0
    Private sbHeader As New StringBuilder
    Private sb As New StringBuilder
    ''' <summary>
    ''' Set by PrepareContent when rows were left over, and read by DrawText to ask for another
    ''' page.
    ''' </summary>
    Private morePages As Boolean = False

#End Region

#Region "Constructors"

    Sub New()
        MyBase.New()
        ' Starts empty; callers add columns in the order they should appear from left to right.
        Me.Columns = New List(Of P)
        MyBase.PageString = My.Resources.LanguageRecourse.ReportPageString
    End Sub

#End Region

#Region "Overrides"

    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(e)
        MyBase._messages.Clear()
        MyBase._messages.Add(New PrintMessage(String.Format(My.Resources.LanguageRecourse.ReportProgressStartPreview, Now.ToShortTimeString)))
        Me.morePages = False
        Me.offset = 0
    End Sub
    Protected Overrides Sub PrepareContent(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase._messages.Add(New PrintMessage(String.Format(My.Resources.LanguageRecourse.ReportProgressPrepairContent, Me.CurrentPage, TotalPages)))
        Dim line As Integer = 1
        morePages = False

        sbHeader.Clear()
        sb.Clear()

        ' The header and the body are drawn from the same point, so the body starts with an empty
        ' line to sit below the header.
        sb.AppendLine()
        For Each f In Me.Columns
            sbHeader.Append(Me.FormatString(f.NameLocalized, f.Width))

        Next
        For index As Integer = offset To Me.Entities.Count - 1
            Dim ent As T = Me.Entities(index)
            ' Stops before line reaches LinesPerPage, so a page holds at most LinesPerPage - 1
            ' rows. With LinesPerPage 5 and 10 entities, page one prints entities 0 to 3 and
            ' offset becomes 4.
            If line >= MyBase.LinesPerPage Then
                morePages = True
                Exit For
            Else
                For Each f In Me.Columns
                    sb.Append(Me.FormatString(GetValueString(f, ent), f.Width))

                Next
                sb.AppendLine()
            End If
            line += 1
        Next

        ' Exit For skips the increment, so line is one past the rows written. After 4 rows line is
        ' 5, and offset grows by 4.
        offset += (line - 1)

    End Sub
    Protected Overrides Sub DrawText(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef g As System.Drawing.Graphics, ByVal xStart As Integer, ByVal yStart As Integer)
        Using f As System.Drawing.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
            g.DrawString(sbHeader.ToString, f, System.Drawing.Brushes.Black, xStart + MyBase.HardX, yStart + MyBase.HardY)
        End Using
        g.DrawString(Me.sb.ToString, Me.Font, System.Drawing.Brushes.Black, xStart + MyBase.HardX, yStart + MyBase.HardY)

        ' Only sets HasMorePages and never clears it, so a page whose rows all fit ends the job
        ' with the event's default of False.
        If morePages Then
            e.HasMorePages = True
        End If
    End Sub
#End Region

#Region "Methods"

    Protected MustOverride Function GetValueString(ByVal f As P, ByVal ent As T) As String
    ''' <summary>
    ''' Every cell becomes exactly length characters plus one separating space. A longer string is
    ''' cut and logged with its overflow and page: "Mueller Holding" (15 characters) at width 10
    ''' gives "Mueller Ho " with an overflow of 5. Nothing gives a cell of fill characters only.
    ''' </summary>
    Protected Function FormatString(ByVal str As String, ByVal length As Integer) As String
        Dim append As String

        Dim fillChar As Char = Me.PadChar
        ' An unset PadChar equals Nothing, the zero character, so the cell falls back to a space.
        If fillChar = Nothing Then
            fillChar = " "c
        End If
        If str IsNot Nothing AndAlso str.Length > length Then
            MyBase._messages.Add(New PrintMessage(String.Format(My.Resources.LanguageRecourse.ReportProgressFormatStringToLong, _
                                                                New Object() {str, length, str.Length - length, Me.CurrentPage}), True))
            append = str.Substring(0, length) & Space(1)
        ElseIf str IsNot Nothing Then
            append = str.PadRight(length, fillChar) & Space(1)
        Else
            append = String.Empty.PadRight(length, fillChar) & Space(1)
        End If
        Return append
    End Function
#End Region


#Region "Properties"
    Public Property Columns As IList(Of P)
    Public Property Entities As IEnumerable(Of T)
        Get
            Return _entities
        End Get
        Set(value As IEnumerable(Of T))
            _entities = value
            ' Count runs through the whole sequence on assignment, so the total matches the
            ' entities as they were at that moment.
            Me.TotalLinesToPrint = _entities.Count
        End Set
    End Property

#End Region

End Class
End Namespace
