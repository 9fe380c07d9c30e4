Imports XPTable
Imports XPTable.Events
Imports XPTable.Models

Namespace Controls.ExtendedBasis
    Public Class XPTableEx

        Inherits Table

        ''' <summary>
        ''' True keeps a dropped row in place. False disposes it after insertion.
        ''' </summary>
        Private _dragDropInsertRowOnDrop As Boolean = True

        Public Sub New()

        End Sub

        <System.ComponentModel.Browsable(True)> _
        Public Property DragDropInsertRowOnDrop As Boolean
            Get
                Return _dragDropInsertRowOnDrop
            End Get
            Set(value As Boolean)
                _dragDropInsertRowOnDrop = value
            End Set
        End Property

        '''<Summary>
        ''' Selects all items in the table
        '''</Summary>
        Public Sub SelectAllTable()
            Focus()
            TableModel.Selections.Clear()
            ' Rows are selected through column 0, matching how the other selection methods mark a
            ' row.
            TableModel.Selections.SelectCells(0, 0, Me.TableModel.Rows.Count, 0)

        End Sub
        '''<Summary>
        ''' Reverse the current selection of items
        '''</Summary>
        Public Sub ReverseSelection()
            Focus()
            ' The selected row indexes are captured first, because the selection is cleared before
            ' the inverse is built.
            Dim sel As New List(Of Integer)()
            ' 1st: Make list of selected indexes
            For i As Integer = 0 To SelectedItems.Length - 1
                sel.Add(SelectedItems(i).Index)
            Next i
            ' 2nd: Clear selections
            TableModel.Selections.Clear()

            ' 3rd: Select items that weren't selected
            For i As Integer = 0 To TableModel.Rows.Count - 1
                ' Example: with 5 rows where 1 and 3 are selected, rows 0, 2 and 4 end up
                ' selected.
                If Not sel.Contains(TableModel.Rows(i).Index) Then
                    TableModel.Selections.AddCell(i, 0)
                End If
            Next i

        End Sub

        '''<Summary>
        ''' Reverse the current checked state of items
        '''</Summary>
        Public Sub ReverseChecks()

            If TableModel.Rows.Count <> 0 Then
                For i As Integer = 0 To TableModel.Rows.Count - 1
                    ' Only the check box in column 0 is toggled. An empty table is left untouched.
                    TableModel.Rows(i).Cells(0).Checked = Not TableModel.Rows(i).Cells(0).Checked
                Next i

            End If

        End Sub

        Public Sub CheckAll(CheckState As Boolean)
            ' An empty table does nothing and does not take focus.
            If TableModel.Rows.Count <> 0 Then
                Focus()

                For i As Integer = 0 To TableModel.Rows.Count - 1
                    TableModel.Rows(i).Cells(0).Checked = CheckState


                Next i
            End If
        End Sub

        '''<Summary>
        '''Override MouseDown to handle right clicking
        '''</Summary>
        Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)

            ' The base handling runs first. With several rows selected, a right-click keeps that
            ' selection, and on empty space it clears the selection.
            MyBase.OnMouseDown(e)
            ' Check for right click and lack of multi-selection
            If e.Button = Windows.Forms.MouseButtons.Right And TableModel IsNot Nothing AndAlso SelectedItems.Length <= 1 Then
                ' Set a selection
                Focus()
                TableModel.Selections.Clear()
                If Not CellAt(e.X, e.Y) Is Nothing Then
                    TableModel.Selections.SelectCell(New CellPos(CellAt(e.X, e.Y).Row.Index, 0))
                End If
            End If

        End Sub

        Private Sub LstAvailableTags_DragDropRowInsertedAtEvent(destIndex As Integer) Handles MyBase.DragDropRowInsertedAtEvent
            ' Dispose of the row since we want to use it as the "cut" part of the "cut/paste" equivalent
            If Me.DragDropInsertRowOnDrop = False Then
                ' destIndex is the position where the table inserted the dropped row.
                Me.TableModel.Rows(destIndex).Dispose()

            End If

        End Sub


    End Class
End Namespace
