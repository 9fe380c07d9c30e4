Namespace Content
    ''' <summary>
    ''' What one label shows. LabelDocument draws each item of its Content list into the next free
    ''' label of the sheet.
    ''' </summary>
    Public Interface IContent
        ''' <summary>
        ''' Draws the content into the label; drawing is clipped to bounds (page units, 1/100 inch).
        ''' </summary>
        Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
    End Interface
End Namespace
