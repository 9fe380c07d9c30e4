' Builds the picture table's rows on the background loader. Each Picture in Entities becomes one
' Row tagged with the entity, and PictureTableFiller fills one cell per ColumnMap key. The row
' holding the DefaultPicture object is shown in bold, and progress is reported after each row.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.TableFillers
Imports XPTable.Models
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Common.Globalization
Imports System.Drawing
Imports System.Windows.Forms
Imports MelraLin.UI.Common

Namespace Controls.Tables
Public Class PictureTable
    Inherits EntityTable(Of Picture)

#Region "Properties"

    Private _defaultPicture As Picture
    Public Property DefaultPicture() As Picture
        Get
            Return _defaultPicture
        End Get
        Set(ByVal value As Picture)
            _defaultPicture = value
        End Set
    End Property
#End Region

    Friend Overrides Sub LoadEntitiesInBackGround(percentPerEntityBase As Double, ByRef stopWatch As Stopwatch)
        Dim percent As Double
        Dim df As New PictureTableFiller

        For Each entity As Picture In Entities

            Dim row As New Row
            row.Tag = entity

            For Each mapping In ColumnMap
                df.LoadCell(entity, row, mapping.Key)
            Next
            ' picture selection
            If DefaultPicture Is Nothing = False AndAlso DefaultPicture Is entity Then
                Dim rowstyle As New XPTable.Models.RowStyle
                rowstyle.Font = New Font(System.Windows.Forms.Control.DefaultFont, FontStyle.Bold)
                row.RowStyle = rowstyle
            End If

            MyBase.TableModel.Rows.Add(row)
            'report progress
            percent += percentPerEntityBase
            ' With 3 pictures and a base of 33.33, CInt rounds to 33, 67 and 100, so only 33 and
            ' 67 are reported.
            If CInt(percent) <> 100 Then
                BackGroundWorkerLoader.ReportProgress(CInt(percent), stopWatch)
            End If
        Next
    End Sub
End Class
End Namespace
