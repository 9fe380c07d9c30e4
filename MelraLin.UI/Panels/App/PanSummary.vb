Imports MelraLin.Domain
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Extensions.Extensions
Imports MelraLin.UI.Components.UserControls
Imports MelraLin.UI.UserControls
Imports MelraLin.UI.Panels.Entities

Namespace Panels.App
''' <summary>
''' A class that represents a panel that shows the summary of an entity.
''' </summary>
Partial Public Class PanSummary
    Inherits PanBase

#Region "Properties"
    Private WithEvents EntityFormPool As EntityFormManager

    Public ReadOnly Property SummaryTab As MelraLin.UI.UserControls.Edit.SummaryTab
        Get
            Return Me.TabSummary
        End Get
    End Property

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Create a new instance of a <see cref="PanSummary"/> class.
    ''' </summary> 
    Sub New(ByRef frmPool As EntityFormManager, ByVal panelPool As EntityListManager)
        MyBase.New(frmPool, panelPool)
        Me.EntityFormPool = frmPool
        Me.InitializeComponent()

        ' Assigned after InitializeComponent, because the designer code sets the tab's form pool
        ' to Nothing.
        Me.TabSummary.EntityFormPool = Me.EntityFormPool
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Reloads the summary of whatever entity the tab currently holds.
    ''' </summary>
    Public Overrides Sub RefreshEntities()
        Me.TabSummary.LoadSummary()
    End Sub

    Public Sub Clear()
        Me.TabSummary.ClearSummary()
    End Sub
#End Region

End Class
End Namespace
