Option Explicit On
Option Strict On
Option Infer On
Imports System.Collections.Generic
Imports MelraLin.Domain.Entities


Namespace Settings
Public Class TreeSettings

    ''' <summary>
    ''' Save the treeSettings.xml file to disk.
    ''' </summary>
    ''' <remarks>Use this method to save all the settings contained in all
    ''' instances of the class. Do not save for each instance.</remarks>
    Public Shared Sub SaveSettings(ByVal expandedGroups As IEnumerable(Of Group))
        ' When the database is closed, this returns silently: nothing is saved and no error is
        ' raised.
        If Not Database.Settings.IsOpen Then Exit Sub
        DAL.Settings.TreeSettings.SaveSettings(expandedGroups)
    End Sub

    Public Shared Function GetSettings() As IEnumerable(Of Int32)
        Return DAL.Settings.TreeSettings.GetSettings()
    End Function


End Class

End Namespace
