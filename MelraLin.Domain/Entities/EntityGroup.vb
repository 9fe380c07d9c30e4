' Base for groups that carry view settings (sort column, sort order, filter switches) and four
' related collections: tags, criteria, categories and columns. Every setter goes through
' OnPropertyChanged, which sets the dirty flag and raises PropertyChanged. The subclass
' constructor either creates tags, criteria and categories or leaves them to a Lazy provider read
' on first access, while columns are always created by the subclass. Because the collection fields
' are WithEvents, a tag, category or column collection assigned to them, eager or lazy, has its
' DirtyStateChanged routed to SetDirty.
Imports System.ComponentModel

Namespace Entities
    <Serializable()>
    Public MustInherit Class EntityGroup : Inherits Group : Implements Interfaces.IColumnable

#Region "Dont try this at home - Build a property from internal field, and raise events - the ugly way"

        ''' <summary>
        ''' Writing these Friend fields directly, as other code in the assembly can, skips
        ''' OnPropertyChanged and so leaves the dirty flag untouched.
        ''' </summary>
        Friend _enableTagFilter As Boolean
        Friend _enableCategoryFilter As Boolean
        Friend _enableRulesFilter As Boolean
        Friend _enableCustomView As Boolean
        Friend _sortColumn As Enums.EntityColumns
        Friend _sortOrder As ListSortDirection

#End Region

        Public Sub New()
            MyBase.New()
        End Sub

        '  Collections define relationships to other objects
        '  When the object in the collections have been modified
        '  there needs to be a change of status on the containing object
        '  so that saving or persisting can be triggered if required
        '
        Friend WithEvents _tags As IEntityCollection(Of Tag)
        ''' <summary>
        ''' Criteria are not in SetDirty's Handles list, so editing them does not by itself mark the
        ''' group dirty.
        ''' </summary>
        Friend WithEvents _criteria As IList(Of Query.Critirea)
        Friend WithEvents _categories As IEntityCollection(Of Category)
        Friend WithEvents _columns As IEntityCollection(Of Query.EntityColumn)

        '  Providers will allow the lamdas to call out to the data
        '  layers repositories
        '
        Friend myTagProvider As Lazy(Of IEntityCollection(Of Tag))
        ''' <summary>
        ''' Lazy computes each provider's Value once and caches it, so every read returns the same
        ''' collection instance.
        ''' </summary>
        Friend myCritireaProvider As Lazy(Of IList(Of Query.Critirea))
        Friend myCategoryProvider As Lazy(Of IEntityCollection(Of Category))

        Public Property SortColumn As Enums.EntityColumns Implements Interfaces.IColumnable.SortColumn
            Get
                Return _sortColumn
            End Get
            Set(ByVal value As Enums.EntityColumns)
                _sortColumn = value
                ' The group is marked dirty on every assignment, even when the new value equals
                ' the old one.
                OnPropertyChanged("SortColumn")
            End Set
        End Property

        Public ReadOnly Property SortColumnField As String
            Get
                ' Recomputed on each read from the current sort column through the HelperColumn
                ' instance; nothing is cached here.
                Return Helpers.HelperColumn.GetInstance().GetDatabaseFieldByColumn(_sortColumn)
            End Get
        End Property

        Public Property SortOrder As System.ComponentModel.ListSortDirection Implements Interfaces.IColumnable.SortOrder
            Get
                Return _sortOrder
            End Get
            Set(ByVal value As System.ComponentModel.ListSortDirection)
                _sortOrder = value
                OnPropertyChanged("SortOrder")
            End Set
        End Property

        ''' <summary>
        ''' The four filter and view switches share one pattern: store the flag, then mark the group
        ''' dirty and notify listeners by property name.
        ''' </summary>
        Public Property EnableTagFilter As Boolean
            Get
                Return _enableTagFilter
            End Get
            Set(ByVal value As Boolean)
                _enableTagFilter = value
                OnPropertyChanged("EnableTagFilter")
            End Set
        End Property

        Public Property EnableCategoryFilter As Boolean
            Get
                Return _enableCategoryFilter
            End Get
            Set(ByVal value As Boolean)
                _enableCategoryFilter = value
                OnPropertyChanged("EnableCategoryFilter")
            End Set
        End Property

        Public Property EnableRulesFilter As Boolean
            Get
                Return _enableRulesFilter
            End Get
            Set(ByVal value As Boolean)
                _enableRulesFilter = value
                OnPropertyChanged("EnableRulesFilter")
            End Set
        End Property

        Public Property EnableCustomView As Boolean
            Get
                Return _enableCustomView
            End Get
            Set(ByVal value As Boolean)
                _enableCustomView = value
                OnPropertyChanged("EnableCustomView")
            End Set
        End Property

        Public ReadOnly Property Tags As IEntityCollection(Of Tag)
            Get
                ' Loads only while the field is still Nothing, and assigning through the
                ' WithEvents field attaches SetDirty to the loaded collection. With neither a
                ' provider nor an eager collection, the getter returns Nothing.
                If _tags Is Nothing AndAlso myTagProvider IsNot Nothing Then _tags = myTagProvider.Value
                Return _tags
            End Get
        End Property

        Public ReadOnly Property Critiria As IList(Of Query.Critirea)
            Get
                ' Same lazy pattern as Tags, but the loaded list is not watched for dirty changes.
                If _criteria Is Nothing AndAlso myCritireaProvider IsNot Nothing Then _criteria = myCritireaProvider.Value
                Return _criteria
            End Get
        End Property

        Public ReadOnly Property Categories As IEntityCollection(Of Category)
            Get
                If _categories Is Nothing AndAlso myCategoryProvider IsNot Nothing Then _categories = myCategoryProvider.Value
                Return _categories
            End Get
        End Property

        ''' <summary>
        ''' No provider exists for columns, so this returns whatever the subclass constructor
        ''' created.
        ''' </summary>
        Public ReadOnly Property Columns As IEntityCollection(Of Query.EntityColumn) Implements Interfaces.IColumnable.Columns
            Get
                Return _columns
            End Get
        End Property

        ''' <summary>
        ''' Passes a child collection's dirty change up to the group: whatever state the event
        ''' reports, the group is marked dirty.
        ''' </summary>
        Private Sub SetDirty(ByVal sender As Object, ByVal e As EventArgs) Handles _tags.DirtyStateChanged, _categories.DirtyStateChanged, _columns.DirtyStateChanged
            MarkDirty()
        End Sub

    End Class

End Namespace
