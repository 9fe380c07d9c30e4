' Lists the Company properties that a criterion on this form can target. Each AddField call pairs
' a lambda path into Company with the value type of that path, including nested paths through
' DefaultAddress and DefaultEmail. LoadFields registers these fields and Name as the default, then
' hands over to the base form. The second constructor passes an existing criterion on to the base
' form.
Imports MelraLin.UI.Forms


Namespace Forms.Criteria
Public Class FrmCompanyCriteria
    Inherits FrmCriteria

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Takes an existing criterion and gives it to the base form unchanged.
    ''' </summary>
    Public Sub New(ByVal crit As Domain.Query.Critirea)
        MyBase.New(crit)
    End Sub

    ''' <summary>
    ''' The GetType argument always matches the lambda's result type, such as Integer for Id and
    ''' DateTime for Modified and Created.
    ''' </summary>
    Friend Overrides Sub LoadFields()
        'misc
        AddField(Of Domain.Entities.Company, String)(Function(x) x.Name, GetType(String))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.Branche, GetType(String))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.Description, GetType(String))

        'address
        AddField(Of Domain.Entities.Company, Integer)(Function(x) x.DefaultAddress.Id, GetType(Integer))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.DefaultAddress.Street, GetType(String))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.DefaultAddress.Number, GetType(String))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.DefaultAddress.Postal, GetType(String))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.DefaultAddress.City, GetType(String))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.DefaultAddress.Region, GetType(String))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.DefaultAddress.Country, GetType(String))

        'phone
        AddField(Of Domain.Entities.Company, String)(Function(x) x.Phone, GetType(String))

        'email
        AddField(Of Domain.Entities.Company, Integer)(Function(x) x.DefaultEmail.Id, GetType(Integer))
        AddField(Of Domain.Entities.Company, String)(Function(x) x.DefaultEmail.Email, GetType(String))

        AddField(Of Domain.Entities.Company, String)(Function(x) x.Website, GetType(String))

        AddField(Of Domain.Entities.Company, String)(Function(x) x.Comment, GetType(String))


        'system
        AddField(Of Domain.Entities.Company, Integer)(Function(x) x.Id, GetType(Integer))

        AddField(Of Domain.Entities.Company, DateTime)(Function(x) x.Modified, GetType(DateTime))
        AddField(Of Domain.Entities.Company, DateTime)(Function(x) x.Created, GetType(DateTime))

        'sets the default field
        DefaultField(Of Domain.Entities.Company, String)(Function(x) x.Name)
        MyBase.LoadFields()
    End Sub

End Class
End Namespace
