Option Explicit On
Option Strict On
Option Infer On


Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Interfaces
Imports MelraLin.DAL.Settings
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Validate
Namespace Settings
''' <summary>
''' Represents the ColumnSettings.xml file. Contains all the Column
''' Settings for the application.
''' </summary>
Public Class ColumnSettings

    ''' <summary>
    ''' The Column Defaults of the Contact module.
    ''' </summary>
    ''' <value>ColumnDefaults.</value>
    ''' <returns>The Column Defaults of the Contact module.</returns>
    Public Shared ReadOnly Property ContactDefaults() As MelraLin.Domain.Interfaces.IColumnable
        Get
            ' Every member of this class goes through the one GetInstance object, so all callers
            ' share the same column state. Save and Refresh act on all of it at once.
            Return DAL.Settings.ColumnSettings.GetInstance.ContactDefaults
        End Get
    End Property

    ''' <summary>
    ''' The Column Defaults of the Company module.
    ''' </summary>
    ''' <value>ColumnDefaults.</value>
    ''' <returns>The Column Defaults of the Company module.</returns>
    Public Shared ReadOnly Property CompanyDefaults() As MelraLin.Domain.Interfaces.IColumnable
        Get
            Return DAL.Settings.ColumnSettings.GetInstance.CompanyDefaults
        End Get
    End Property

    ''' <summary>
    ''' Save the ColumnSettings.xml file to disk.
    ''' </summary>
    ''' <remarks>Use this method to save all the settings contained in all
    ''' instances of the class. Do not save for each instance.</remarks>
    Public Shared Sub Save()
        DAL.Settings.ColumnSettings.GetInstance.Save()
    End Sub

    ''' <summary>
    ''' Refresh the settings with the new values from the ColumnSettings.xml file 
    ''' on disk.
    ''' </summary>
    ''' <remarks>Use this method to refresh the settings for all the instances.
    ''' Do not refresh each instance- it causes a round trip to disk.</remarks>
    Public Shared Sub Refresh()
        DAL.Settings.ColumnSettings.GetInstance().Refresh()
    End Sub

    ''' <summary>
    ''' Gets a value indicating if this instance has been edited since the last save, or
    ''' refresh.
    ''' </summary>
    ''' <returns>Return True if at least one setting has been changed, otherwise false.  </returns>
    Public Shared Function IsDirty() As Boolean
        Return DAL.Settings.ColumnSettings.GetInstance.IsDirty()
    End Function

    ''' <summary>
    ''' Restores the contact columns to the application defaults
    ''' </summary>
    Public Shared Sub RestoreContactDefaults()
        With DAL.Settings.ColumnSettings.GetInstance.ContactDefaults
            ' SuspendEvents stays True across Clear and the Add calls. It is set back to False
            ' before MarkDirty, so keep that order.
            .Columns.SuspendEvents = True
            .Columns.Clear()
            ' The columns are stored in the order of these Add calls, so reordering these lines
            ' changes the default layout.
            .Columns.Add(New EntityColumn(EntityColumns.Contact_Lastname, 230))
            .Columns.Add(New EntityColumn(EntityColumns.Contact_Firstname, 105))
            .Columns.Add(New EntityColumn(EntityColumns.Contact_Middlename, 95))
            .Columns.Add(New EntityColumn(EntityColumns.Contact_Phone, 140))
            .Columns.Add(New EntityColumn(EntityColumns.Contact_Email_Address, 300))
            .Columns.SuspendEvents = False
            ' Restoring only changes the settings in memory. MarkDirty makes IsDirty return True,
            ' and nothing reaches disk until Save is called.
            .Columns.MarkDirty()
        End With
    End Sub

    ''' <summary>
    ''' Restores the company columns to the application defaults
    ''' </summary>
    Public Shared Sub RestoreCompanyDefaults()
        With DAL.Settings.ColumnSettings.GetInstance.CompanyDefaults
            .Columns.SuspendEvents = True
            .Columns.Clear()
            ' The company default has four columns, one fewer than the contact default.
            .Columns.Add(New EntityColumn(EntityColumns.Company_Name, 230))
            .Columns.Add(New EntityColumn(EntityColumns.Company_Address_City, 120))
            .Columns.Add(New EntityColumn(EntityColumns.Company_Phone, 140))
            .Columns.Add(New EntityColumn(EntityColumns.Company_Email_Address, 300))
            .Columns.SuspendEvents = False
            .Columns.MarkDirty()
        End With
    End Sub

End Class
End Namespace
