' Stands in for the Word enumerations (Microsoft.Office.Interop.Word) that
' MelraLin.UI.Export.Word names; only the values it uses.

''' <summary>
''' Which header or footer of a section.
''' </summary>
Public Enum WdHeaderFooterIndex
    wdHeaderFooterPrimary
End Enum

''' <summary>
''' The alignment of a paragraph.
''' </summary>
Public Enum WdParagraphAlignment
    wdAlignParagraphLeft
    wdAlignParagraphCenter
End Enum

''' <summary>
''' The kind of field Fields.Add inserts.
''' </summary>
Public Enum WdFieldType
    wdFieldPage
    wdFieldNumPages
End Enum

''' <summary>
''' The part of the document a view edits.
''' </summary>
Public Enum WdSeekView
    wdSeekMainDocument
    wdSeekCurrentPageFooter
End Enum

''' <summary>
''' The kind of break Range.InsertBreak inserts.
''' </summary>
Public Enum WdBreakType
    wdPageBreak
End Enum
