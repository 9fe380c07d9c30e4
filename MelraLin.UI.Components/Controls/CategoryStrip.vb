' Paints a horizontal strip of equal-width tiles, one per category in the assigned collection.
' Each tile gets a diagonal gradient from the category color, a darker border and the category
' name in bold where available. Assigning CategoryList raises CategoryListChanged and then
' refreshes. The WithEvents field also triggers a refresh whenever the collection reports
' CollectionChanged. Refresh hides the control for a null or empty list and shows it otherwise,
' and OnPaint stops early in the same case.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL

Namespace Controls

    Public Class CategoryStrip
        Inherits Control

#Region "Private Fields"

        Private Const TEXT_OFFSET As Integer = 5

        Private Const SPACING_RIGHT As Integer = 1

        Public Event CategoryListChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ''' <summary>
        ''' Because the field is WithEvents, assigning a new collection moves the CollectionChanged
        ''' handler from the old collection to the new one.
        ''' </summary>
        Private WithEvents _categorylist As IEntityCollection(Of Category)

#End Region

#Region "Constructor"

        Public Sub New()

        End Sub

#End Region

#Region "Public Properties"

        Public Property CategoryList() As Domain.Entities.IEntityCollection(Of Domain.Entities.Category)
            Get
                Return _categorylist
            End Get
            Set(ByVal value As Domain.Entities.IEntityCollection(Of Domain.Entities.Category))
                _categorylist = value
                OnCategoryListChanged()
                ' Refreshing after the event lets visibility follow the new list.
                Me.Refresh()
            End Set
        End Property

#End Region

#Region "Public Methods"

        Public Sub OnCategoryListChanged()
            RaiseEvent CategoryListChanged(Me, New System.EventArgs())
        End Sub

        ''' <summary>
        ''' The base call invalidates and repaints the control, then visibility is set from whether
        ''' any categories exist.
        ''' </summary>
        Public Overrides Sub Refresh()
            MyBase.Refresh()

            If CategoryList Is Nothing OrElse CategoryList.Count = 0 Then
                Me.Hide()
            Else
                Me.Show()
            End If
        End Sub

        ''' <summary>
        ''' Unlike the CategoryList setter, this raises no CategoryListChanged and does not repaint;
        ''' it only detaches and hides.
        ''' </summary>
        Public Sub Clear()
            _categorylist = Nothing
            Me.Visible = False
        End Sub

#End Region

#Region "Overriden Methods"

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)

            Dim g As Graphics = e.Graphics
            g.Clear(Me.BackColor)

            If CategoryList Is Nothing OrElse CategoryList.Count = 0 Then
                Return
            End If

            Dim x As Integer = Me.Padding.Left
            Dim y As Integer = Me.Padding.Top
            ' SPACING_RIGHT keeps the last tile's right border inside the control, since
            ' DrawRectangle covers width plus one pixel.
            Dim width As Integer = Me.Width - Me.Padding.Left - Me.Padding.Right - SPACING_RIGHT
            Dim height As Integer = Me.Height - Me.Padding.Top - Me.Padding.Bottom
            ' The empty check above prevents division by zero here. For example, a Width of 200
            ' with no padding gives width 199; three categories make 66-pixel tiles at x 0, 66 and
            ' 132, and the remaining pixel stays unpainted.
            Dim category_width As Integer = width \ CategoryList.Count

            For Each category As Category In CategoryList
                Dim font_style As FontStyle = FontStyle.Regular

                Using font_family As FontFamily = New FontFamily(Me.DefaultFont.Name)
                    If font_family.IsStyleAvailable(FontStyle.Bold) Then
                        font_style = FontStyle.Bold
                    End If
                End Using

                Dim pen As Pen = New Pen(ControlPaint.Dark(category.Color, 0.5F), 1.0F)
                Dim brush As SolidBrush = New SolidBrush(ControlPaint.Dark(category.Color, 0.9F))
                Dim font As Font = New Font(MyBase.DefaultFont, font_style)
                ' The brush rectangle reaches 20 pixels below the tile, so the painted part stops
                ' short of pure WhiteSmoke.
                Dim linear_gradient As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New RectangleF(x, y, category_width, height + 20), category.Color, Color.WhiteSmoke, 45.0F)

                g.FillRectangle(linear_gradient, x, y, category_width, height)
                g.DrawRectangle(pen, x, y, category_width, height)
                ' This centers the text vertically. With a height of 24 and a font height of 13,
                ' the text sits (24-13)\2 = 5 pixels below y.
                g.DrawString(category.Name, font, brush, CSng(x + TEXT_OFFSET), CSng(y + ((height - font.Height) \ 2)))
                linear_gradient.Dispose()
                font.Dispose()
                brush.Dispose()
                pen.Dispose()
                x += category_width
            Next
        End Sub

#End Region

#Region "Events Methods"

        Private Sub _categorylist_CollectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _categorylist.CollectionChanged
            ' Any change to the collection repaints the strip and re-evaluates whether it is
            ' visible.
            Me.Refresh()
        End Sub

#End Region

    End Class

End Namespace
