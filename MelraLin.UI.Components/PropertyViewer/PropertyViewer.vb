Namespace PropertyViewer
''' <summary>
''' A dialog showing the properties of an object in a property grid.
''' </summary>
Public Class PropertyViewer
    Inherits Form

    Private ReadOnly _grid As New PropertyGrid With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = My.Resources.CommonLanguage.Properties
        ClientSize = New Size(420, 520)
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        MinimizeBox = False
        Controls.Add(_grid)
    End Sub

    Public Property SelectedObject As Object
        Get
            Return _grid.SelectedObject
        End Get
        Set(ByVal value As Object)
            _grid.SelectedObject = value
        End Set
    End Property

End Class
End Namespace
