Imports System.Drawing.Printing

''' <summary>
''' A print document for line reports in a fixed-width font. Each page shows the Title at the top of
''' the margins, then the text block that a derived class prepares (PrepareContent) and draws
''' (DrawText), and the page number (PageString) at the bottom right. The first line of each page's
''' text block is the column header, so a page holds LinesPerPage - 1 of the TotalLinesToPrint.
''' </summary>
Public Class DefaultDocument
    Inherits PrintDocument

    ''' <summary>
    ''' The messages of the last print run; a derived class adds to them while printing.
    ''' </summary>
    Protected _messages As New List(Of PrintMessage)

    Private _currentPage As Integer
    Private _linesPerPage As Integer
    Private _hardX As Integer
    Private _hardY As Integer

    Public Sub New()
        MyBase.New()
        Me.Font = New Font(FontFamily.GenericMonospace, 8)
    End Sub

    Public ReadOnly Property Messages As IEnumerable(Of PrintMessage)
        Get
            Return Me._messages
        End Get
    End Property

    ''' <summary>
    ''' Format of the page number: {0} is the page, {1} the number of pages.
    ''' </summary>
    Public Property PageString As String

    Public Property Title As String

    Public Property Font As Font

    ''' <summary>
    ''' Fills the cells of the report; ChrW(0) (Nothing) means spaces.
    ''' </summary>
    Public Property PadChar As Char

    ''' <summary>
    ''' The number of lines (records) the report prints over all its pages.
    ''' </summary>
    Public Property TotalLinesToPrint As Integer

    ''' <summary>
    ''' Lines of Font that fit in the text block of the page being printed, the header line included.
    ''' </summary>
    Public ReadOnly Property LinesPerPage As Integer
        Get
            Return Me._linesPerPage
        End Get
    End Property

    ''' <summary>
    ''' What to add to a page position to draw there: on paper the origin is the corner of the
    ''' printable area, so these are minus the printer's hard margins; 0 in a preview.
    ''' </summary>
    Public ReadOnly Property HardX As Integer
        Get
            Return Me._hardX
        End Get
    End Property

    Public ReadOnly Property HardY As Integer
        Get
            Return Me._hardY
        End Get
    End Property

    ''' <summary>
    ''' The page being printed, from 1.
    ''' </summary>
    Public ReadOnly Property CurrentPage As Integer
        Get
            Return Me._currentPage
        End Get
    End Property

    Public ReadOnly Property TotalPages As Integer
        Get
            If Me._linesPerPage <= 1 Then Return 1
            Return Math.Max(1, CInt(Math.Ceiling(Me.TotalLinesToPrint / (Me._linesPerPage - 1))))
        End Get
    End Property

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        Me._currentPage = 0
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim g As Graphics = e.Graphics
        Dim bounds As Rectangle = e.MarginBounds
        Me._currentPage += 1

        If Me.PrintController IsNot Nothing AndAlso Me.PrintController.IsPreview Then
            Me._hardX = 0
            Me._hardY = 0
        Else
            Me._hardX = -CInt(e.PageSettings.HardMarginX)
            Me._hardY = -CInt(e.PageSettings.HardMarginY)
        End If

        Dim lineHeight As Single = Me.Font.GetHeight(g)
        Dim y As Single = bounds.Top
        If Not String.IsNullOrEmpty(Me.Title) Then
            Using titleFont As New Font(Me.Font.FontFamily, Me.Font.Size * 1.5F, FontStyle.Bold)
                g.DrawString(Me.Title, titleFont, Brushes.Black, bounds.Left + Me.HardX, y + Me.HardY)
                y += titleFont.GetHeight(g) + lineHeight
            End Using
        End If

        ' The last line of the margins holds the page number, with a blank line above it.
        Me._linesPerPage = Math.Max(2, CInt(Math.Floor((bounds.Bottom - y) / lineHeight)) - 2)

        Me.PrepareContent(e)
        Me.DrawText(e, g, bounds.Left, CInt(y))

        If Not String.IsNullOrEmpty(Me.PageString) Then
            Dim page As String = String.Format(Me.PageString, Me.CurrentPage, Me.TotalPages)
            Dim width As Single = g.MeasureString(page, Me.Font).Width
            g.DrawString(page, Me.Font, Brushes.Black, bounds.Right - width + Me.HardX, bounds.Bottom - lineHeight + Me.HardY)
        End If
    End Sub

    ''' <summary>
    ''' Builds the text of the page about to be drawn.
    ''' </summary>
    Protected Overridable Sub PrepareContent(ByRef e As PrintPageEventArgs)
    End Sub

    ''' <summary>
    ''' Draws the page's text block with its top left corner at (xStart, yStart), page units; adds
    ''' HardX and HardY to reach the graphics' origin, and sets e.HasMorePages when more follows.
    ''' </summary>
    Protected Overridable Sub DrawText(ByRef e As PrintPageEventArgs, ByRef g As Graphics, ByVal xStart As Integer, ByVal yStart As Integer)
    End Sub

End Class
