' Two IReport implementations, for contacts and for companies, that differ in the table expression
' they filter, the report_type they are saved under and what their results return. Each keeps the
' database id in m_id, where 0 means not yet stored; SaveReport, Delete, Exists and Refresh hand
' that id to ReportFunctions and ReportSelections, and getSqlCommand passes the object itself to
' ReportFunctions.generateSql. ReportCollection holds reports of either kind.
Imports System.Data.SQLite
Imports MelraLin.Lib.Contacts
Imports MelraLin.Lib.Companies

Namespace Reporting


    Public Class ReportContact
        Implements IReport

        Private m_id As Integer = 0
        Private m_name As String = Nothing
        ''' <summary>
        ''' Starts as an empty collection so a fresh report saves with no lines; setting ReportLines
        ''' to Nothing makes SaveReport throw in LineFunctions.SaveLines after the report row is
        ''' already committed.
        ''' </summary>
        Friend m_reportLines As New LineCollection

        Public Property Id As Integer Implements IReport.Id
            Get
                Return m_id
            End Get
            Set(value As Integer)
                m_id = value
            End Set
        End Property

        Public Property Name As String Implements IReport.Name
            Get
                Return m_name
            End Get
            Set(value As String)
                m_name = value
            End Set
        End Property

        Public Property ReportLines As LineCollection Implements IReport.ReportLines
            Get
                Return m_reportLines
            End Get
            Set(value As LineCollection)
                m_reportLines = value
            End Set
        End Property

        Friend ReadOnly Property ObjectsInternalTableName As String Implements IReport.ObjectsInternalTableName
            Get
                ' The LEFT JOINs keep contacts that have no company binding, with null company
                ' columns, and a contact bound to two companies yields two rows.
                Return "melralin_contacts LEFT JOIN melralin_company_bindings A ON A.contact_id=melralin_contacts.contact_id LEFT JOIN melralin_companies B ON A.company_id=B.company_id"
            End Get
        End Property

        ''' <summary>
        ''' Id 0 chooses an insert and stores the new rowid; any other id updates that row. Either
        ''' way every stored line is deleted and rewritten.
        ''' </summary>
        Function SaveReport() As Integer Implements IReport.SaveReport
            If m_id = 0 Then
                m_id = ReportFunctions.saveReport(Me, ReportFunctions.saveTypes.Insert)
            Else
                m_id = ReportFunctions.saveReport(Me, ReportFunctions.saveTypes.Update)
            End If
            Return m_id
        End Function

        ''' <summary>
        ''' Resetting to 0 means a later SaveReport inserts a fresh row with a new id rather than
        ''' updating the deleted one.
        ''' </summary>
        Sub Delete() Implements IReport.Delete
            ReportFunctions.deleteReport(m_id)
            m_id = 0
        End Sub

        ''' <summary>
        ''' An unsaved report with id 0 answers False without touching the database.
        ''' </summary>
        Function Exists() As Boolean Implements IReport.Exists
            If m_id = 0 Then
                Return False
            End If
            Return ReportFunctions.existsReport(m_id)
        End Function

        ''' <summary>
        ''' Returns a separate object loaded from the database rather than updating this one;
        ''' unsaved changes here are not in it, and Nothing means the row is gone.
        ''' </summary>
        Function Refresh() As IReport Implements IReport.Refresh
            If Not Exists() Then
                Return Nothing
            End If

            Return ReportSelections.selectReport(m_id)
        End Function

        Function getSqlCommand(selectString As String) As SQLiteCommand Implements IReport.getSqlCommand
            Return ReportFunctions.generateSql(Me, selectString)
        End Function

        Function getContacts() As ContactCollection
            Return ContactSelections.selectContactsByReport(m_id)
        End Function
   
    End Class

    Public Class ReportCompany
        Implements IReport

        Private m_id As Integer = 0
        Private m_name As String = Nothing
        Friend m_reportLines As New LineCollection

        Public Property Id As Integer Implements IReport.Id
            Get
                Return m_id
            End Get
            Set(value As Integer)
                m_id = value
            End Set
        End Property

        Public Property Name As String Implements IReport.Name
            Get
                Return m_name
            End Get
            Set(value As String)
                m_name = value
            End Set
        End Property

        Public Property ReportLines As LineCollection Implements IReport.ReportLines
            Get
                Return m_reportLines
            End Get
            Set(value As LineCollection)
                m_reportLines = value
            End Set
        End Property

        Friend ReadOnly Property ObjectsInternalTableName As String Implements IReport.ObjectsInternalTableName
            Get
                Return "melralin_companies"
            End Get
        End Property

        Function SaveReport() As Integer Implements IReport.SaveReport
            If m_id = 0 Then
                m_id = ReportFunctions.saveReport(Me, ReportFunctions.saveTypes.Insert)
            Else
                m_id = ReportFunctions.saveReport(Me, ReportFunctions.saveTypes.Update)
            End If
            Return m_id
        End Function

        ''' <summary>
        ''' Same id reset as the contact report: after Delete, Exists returns False without
        ''' querying.
        ''' </summary>
        Sub Delete() Implements IReport.Delete
            ReportFunctions.deleteReport(m_id)
            m_id = 0
        End Sub

        Function Exists() As Boolean Implements IReport.Exists
            If m_id = 0 Then
                Return False
            End If
            Return ReportFunctions.existsReport(m_id)
        End Function

        Function Refresh() As IReport Implements IReport.Refresh
            If Not Exists() Then
                Return Nothing
            End If

            Return ReportSelections.selectReport(m_id)
        End Function

        Function getSqlCommand(selectString As String) As SQLiteCommand Implements IReport.getSqlCommand
            Return ReportFunctions.generateSql(Me, selectString)
        End Function

        Function getCompanies() As CompanyCollection
            Return CompanySelections.selectCompaniesByReport(m_id)
        End Function

    End Class


    Public Class ReportCollection
        Inherits List(Of IReport)

        ''' <summary>
        ''' Ids come out in list order; reports not yet saved contribute 0.
        ''' </summary>
        Function GetIdList() As List(Of Integer)
            Dim objList As New List(Of Integer)

            For Each objR As IReport In Me
                objList.Add(objR.Id)
            Next

            Return objList
        End Function
    End Class

End Namespace
