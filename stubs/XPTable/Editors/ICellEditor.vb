' Stands in for the XPTable grid library (not served by any registry): the cell editor type.
Namespace Editors

    ''' <summary>
    ''' An editor for the cells of a column. The program edits no cells in place (its columns give
    ''' no editor), so the interface has no members.
    ''' </summary>
    Public Interface ICellEditor
    End Interface

End Namespace
