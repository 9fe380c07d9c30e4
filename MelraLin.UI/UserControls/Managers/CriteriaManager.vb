' Shows the Critirea of an assigned EntityGroup in a list grid and lets the user add, edit and
' remove them. Assigning EntityGroup clears the selection and raises CriteriaChanged, which this
' class handles itself by reloading the grid. Clicking a row sets SelectedCriteria, whose private
' change event enables or disables the edit and remove buttons. Adding and editing both go through
' OpenEntity, which shows a modal criteria form chosen by EntityType and wires its save event to
' store the result, reload the grid and mark the group dirty.
Imports MelraLin.UI.Common.Extensions
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Forms.Criteria
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities

Namespace UserControls.Managers
Public Class CriteriaManager
    Private Event SelectedCriteriaChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CriteriaChanged(ByVal sender As Object, ByVal e As EventArgs)
    Private WithEvents _entityGroup As EntityGroup
    Private _selectedCriteria As Critirea

    Public Enum EntityTypes
        Contact = 0
        Company = 2
    End Enum

#Region "Constructor"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Registers the image, field, operator and values columns (the last three 150, 90 and 250
        ' wide), and only then calls LoadColumns.
        LstCriteria.AddColumn(EntityColumns.General_Image)
        LstCriteria.AddColumn(EntityColumns.Criteria_Field, 150, True, True)
        LstCriteria.AddColumn(EntityColumns.Criteria_Operator, 90)
        LstCriteria.AddColumn(EntityColumns.Criteria_Values, 250)
        LstCriteria.LoadColumns()

    End Sub
#End Region

#Region "Public properties"
    ''' <summary>
    ''' Returns Nothing while no EntityGroup is assigned, otherwise the group's Critiria, on which
    ''' the add, remove and clear calls below act.
    ''' </summary>
    Public ReadOnly Property CriteriaList() As IList(Of Critirea)
        Get
            If EntityGroup Is Nothing = False Then
                Return _entityGroup.Critiria
            Else
                Return Nothing
            End If
        End Get
    End Property
    Private Property SelectedCriteria() As Critirea
        Get
            Return _selectedCriteria
        End Get
        Set(ByVal value As Critirea)
            _selectedCriteria = value
            OnSelectedCriteriaChanged()
        End Set
    End Property
    ''' <summary>
    ''' Clearing the selection disables edit and remove, and CriteriaChanged makes LoadCriteriaList
    ''' rebind the grid to the new group.
    ''' </summary>
    Public Property EntityGroup() As EntityGroup
        Get
            Return _entityGroup
        End Get
        Set(ByVal value As EntityGroup)
            _entityGroup = value
            SelectedCriteria = Nothing
            OnCriteriaChanged()
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> Public Property EntityType() As EntityTypes = EntityTypes.Contact

#End Region

#Region "Methodes"
    Public Sub OnCriteriaChanged()
        RaiseEvent CriteriaChanged(Me, New EventArgs)
    End Sub
    Public Sub OnSelectedCriteriaChanged()
        RaiseEvent SelectedCriteriaChanged(Me, New EventArgs)
    End Sub
    Public Sub AddEntity()
        OpenEntity(Nothing)
    End Sub

    ''' <summary>
    ''' A Nothing argument opens an empty form for a new criterion, and the form type follows
    ''' EntityType.
    ''' </summary>
    Private Sub OpenEntity(ByVal ent As Critirea)
        Dim frm As FrmCriteria = Nothing
        If EntityType = EntityTypes.Contact Then
            frm = New FrmContactCriteria(ent)
        ElseIf EntityType = EntityTypes.Company Then
            frm = New FrmCompanyCriteria(ent)
        End If
        ' The save handlers run in the order added: add the form's Criteria unless already listed,
        ' reload the grid, then mark the group dirty.
        AddHandler frm.CriteriaSaved, Sub() CriteriaList.AddIfNotExists(frm.Criteria)
        AddHandler frm.CriteriaSaved, Sub() LoadCriteriaList()
        AddHandler frm.CriteriaSaved, Sub() EntityGroup.MarkDirty()
        ' When the form reports that its Criteria reference changed, that current reference is
        ' taken out of the list.
        AddHandler frm.CriteriaObjectReferenceChanged, Sub() CriteriaList.Remove(frm.Criteria)
        ' The handlers can fire only while the modal dialog is open, and the form is disposed once
        ' it closes.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Does nothing without a group, otherwise rebinds the grid and enables Remove All only when at
    ''' least one criterion remains.
    ''' </summary>
    Public Sub LoadCriteriaList() Handles Me.CriteriaChanged
        If CriteriaList Is Nothing = False Then
            LstCriteria.Entities = CriteriaList
            LstCriteria.LoadEntities()
            TlbCriteriaRemoveAll.Enabled = CriteriaList.Any
        End If
    End Sub
#End Region

#Region "Event Handlers"
    Private Sub TlbAddressRemoveAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlbCriteriaRemoveAll.Click
        CriteriaList.Clear()
        ' Clearing the selection disables the edit and remove buttons, since the removed rows can
        ' no longer be chosen.
        SelectedCriteria = Nothing
        EntityGroup.MarkDirty()
        LoadCriteriaList()
    End Sub

    Private Sub TlbAddressRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlbCriteriaRemove.Click
        ' Removes every row selected in the grid, then resets the single selection used by edit.
        For Each Item As Critirea In LstCriteria.GetSelectedEntities
            CriteriaList.Remove(Item)
        Next
        SelectedCriteria = Nothing
        EntityGroup.MarkDirty()
        LoadCriteriaList()
    End Sub
    Private Sub TlbAddressEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlbCriteriaEdit.Click
        ' Edit is ignored when no row has been clicked.
        If SelectedCriteria Is Nothing Then Exit Sub
        OpenEntity(SelectedCriteria)
    End Sub
    Private Sub TlbAddressNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlbCriteriaNew.Click
        OpenEntity(Nothing)
    End Sub
    Private Sub LstAddress_EntityBaseClicked(ByVal sender As Object, _
ByVal e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of Critirea)) Handles LstCriteria.EntityClicked
        SelectedCriteria = e.Object
    End Sub
    Private Sub LstAddress_EntityBaseDoubleClicked(ByVal sender As Object, _
ByVal e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of Critirea)) Handles LstCriteria.EntityDoubleClicked
        ' Opens SelectedCriteria, the value set by the click handler, rather than e.Object.
        OpenEntity(SelectedCriteria)
    End Sub
    Private Sub AddressManager_SelectedAddressChanged(ByVal sender As Object, _
ByVal e As EventArgs) Handles Me.SelectedCriteriaChanged
        ' Both buttons are enabled exactly when a criterion is selected.
        TlbCriteriaEdit.Enabled = SelectedCriteria Is Nothing = False
        TlbCriteriaRemove.Enabled = SelectedCriteria Is Nothing = False
    End Sub
#End Region

End Class
End Namespace
