' Contact group entity with the same two construction paths as a company group: empty collections
' created at once, or Lazy providers that EntityGroup reads the first time tags, criteria or
' categories are requested.
Namespace Entities
    <Serializable()>
    Public Class ContactGroup : Inherits EntityGroup

        Public Sub New()
            MyBase.New()
            _tags = New EntityCollection(Of Tag)
            _criteria = New List(Of Query.Critirea)
            _columns = New EntityCollection(Of Query.EntityColumn)
            _categories = New EntityCollection(Of Category)
        End Sub

        Public Sub New(ByVal tagProvider As Lazy(Of IEntityCollection(Of Tag)), ByVal criteriaProvider As Lazy(Of IList(Of Query.Critirea)), ByVal categoryProvider As Lazy(Of IEntityCollection(Of Category)))
            MyBase.New()
            myTagProvider = tagProvider
            myCritireaProvider = criteriaProvider
            myCategoryProvider = categoryProvider
            ' Columns are never lazy-loaded, so both constructors create them here.
            _columns = New EntityCollection(Of Query.EntityColumn)
        End Sub

    End Class

End Namespace
