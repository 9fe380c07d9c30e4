' Keeps one shared pair of column settings, one for contacts and one for companies, each a
' ColumnDefaults built from three loader functions: the column list from ColumnDAL under a fixed
' key, and the sort column and sort order from Configuration. Callers get the object through
' GetInstance, edit either set, then call Save. Save writes back only the sets that report
' IsDirty, to both the column store and Configuration, and then refreshes them.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SQLite
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Settings
    Partial Public Class ColumnSettings

        Private Shared MyInstance As ColumnSettings
        Private _contactDefaults As ColumnDefaults
        Private _companyDefaults As ColumnDefaults
        ''' <summary>
        ''' Both loading and saving pass these keys to ColumnDAL; contacts and companies use
        ''' different values so their column lists are stored apart.
        ''' </summary>
        Private Const CONTACT_KEY As Integer = -1
        Private Const COMPANY_KEY As Integer = -2

#Region "Constructors"

        Private Sub New()
            Dim cDAL As New ColumnDAL
            ' Functions rather than values are handed over, and both sets of functions capture the
            ' one ColumnDAL instance created above.
            _contactDefaults = New ColumnDefaults(Function() cDAL.GetColumnsByKey(CONTACT_KEY), _
                                                   Function() Configuration.DefaultContactSortColumn, _
                                                   Function() Configuration.DefaultContactSortOrder)
            _companyDefaults = New ColumnDefaults(Function() cDAL.GetColumnsByKey(COMPANY_KEY), _
                                                   Function() Configuration.DefaultCompanySortColumn, _
                                                   Function() Configuration.DefaultCompanySortOrder)
        End Sub


#End Region

#Region "Properties"

        ''' <summary>
        ''' Gets the instance of This Class
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>This object implements the singleton pattern. this 
        ''' means that only one instance can be created in a process.</remarks>
        Public Shared Function GetInstance() As ColumnSettings
            ' The object is created on the first call only and every later call returns it, so
            ' edits made through ContactDefaults or CompanyDefaults stay pending until Save or
            ' Refresh.
            If MyInstance Is Nothing Then
                MyInstance = New ColumnSettings
            End If
            Return MyInstance
        End Function

        Public ReadOnly Property ContactDefaults As ColumnDefaults
            Get
                Return _contactDefaults
            End Get
        End Property

        Public ReadOnly Property CompanyDefaults As ColumnDefaults
            Get
                Return _companyDefaults
            End Get
        End Property

#End Region


#Region "Methods"

        Public Sub Save()
            Dim _cDAL As New ColumnDAL
            If _contactDefaults.IsDirty Then
                ' Columns go to the key-based store and the sort settings go to Configuration;
                ' Refresh runs only after both writes.
                _cDAL.Save(_contactDefaults.Columns, CONTACT_KEY)
                Configuration.DefaultContactSortColumn = _contactDefaults.SortColumn
                Configuration.DefaultContactSortOrder = _contactDefaults.SortOrder
                _contactDefaults.Refresh()
            End If

            If _companyDefaults.IsDirty Then
                _cDAL.Save(_companyDefaults.Columns, COMPANY_KEY)
                Configuration.DefaultCompanySortColumn = _companyDefaults.SortColumn
                Configuration.DefaultCompanySortOrder = _companyDefaults.SortOrder
                _companyDefaults.Refresh()
            End If
        End Sub

        Public Function IsDirty() As Boolean
            ' Or evaluates both sides, and the result is true when either set is dirty.
            Return CompanyDefaults.IsDirty Or ContactDefaults.IsDirty
        End Function
        Public Sub Refresh()
            _companyDefaults.Refresh()
            _contactDefaults.Refresh()
        End Sub
#End Region

#Region " Events "
        Public Shared Event DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region
    End Class

End Namespace
