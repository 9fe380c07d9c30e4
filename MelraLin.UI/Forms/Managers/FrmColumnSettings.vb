' A dialog that edits the shared company and contact column defaults held by ColumnSettings, using
' two column editors and two sort editors bound to those objects. Edits are written directly into
' the shared objects; Save stores them, and Refresh reloads them, which is how Cancel and F5 throw
' edits away. A status label follows the dirty state through handlers attached in the constructor
' and removed on close.
Namespace Forms.Managers
Public Class FrmColumnSettings

    Sub New()
        InitializeComponent()

        LoadColumns()
        ' Both sets of defaults report to one handler, which then reads the combined dirty state.
        AddHandler CType(MelraLin.BLL.Settings.ColumnSettings.ContactDefaults, MelraLin.Domain.Validate.IDirty).DirtyStateChanged, AddressOf DirtyStateChanged
        AddHandler CType(MelraLin.BLL.Settings.ColumnSettings.CompanyDefaults, MelraLin.Domain.Validate.IDirty).DirtyStateChanged, AddressOf DirtyStateChanged
    End Sub

#Region "Methods"

    Private Sub LoadColumns()
        'When adding a new column of new you need to add it here manually
        CntColumnEditorCompany.Columns = MelraLin.BLL.Settings.ColumnSettings.CompanyDefaults.Columns
        CntColumnEditorContact.Columns = MelraLin.BLL.Settings.ColumnSettings.ContactDefaults.Columns
        'We can only load the columns AFTER the columns collection has been set
        CntColumnEditorCompany.LoadColumns()
        CntColumnEditorContact.LoadColumns()

        ' The sort editors get the whole defaults object rather than only its Columns collection.
        CntSortEditorCompany.Columnable = MelraLin.BLL.Settings.ColumnSettings.CompanyDefaults
        CntSortEditorContact.Columnable = MelraLin.BLL.Settings.ColumnSettings.ContactDefaults

        CntSortEditorCompany.LoadColumns()
        CntSortEditorContact.LoadColumns()
    End Sub

    Private Sub RefreshColumns()
        MelraLin.BLL.Settings.ColumnSettings.Refresh()
        ' Rebinds every editor to what ColumnSettings holds after the reload, so no stale edits
        ' stay on screen.
        LoadColumns()
    End Sub

    Private Sub SaveColumns()
        ' The non-short-circuit And runs all four Validate calls even after one returns False; if
        ' any fails, nothing is saved and the form stays open.
        If CntColumnEditorCompany.Validate() And CntColumnEditorContact.Validate() And CntSortEditorCompany.Validate() And CntSortEditorContact.Validate() Then
            MelraLin.BLL.Settings.ColumnSettings.Save()
            Me.Close()
        End If
    End Sub

    Private Sub RestoreDefaults()
        ' No is the default button, so pressing Enter does not reset anything; only the defaults
        ' on the selected tab are restored.
        If MessageBox.Show(My.Resources.CommonLanguage.ColumnSettingsReset, My.Resources.CommonLanguage.MessageBoxQuestion, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            If TabColumn.SelectedTab Is TabColumnContactDefault Then
                MelraLin.BLL.Settings.ColumnSettings.RestoreContactDefaults()
            ElseIf TabColumn.SelectedTab Is TabColumnCompanyDefault Then
                MelraLin.BLL.Settings.ColumnSettings.RestoreCompanyDefaults()
            End If
            LoadColumns()
        End If
    End Sub

#End Region

#Region "Eventhandlers"

    Private Sub DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Uses the overall IsDirty, so the label stays visible while either set has changes.
        StaColumnIsDirty.Visible = MelraLin.BLL.Settings.ColumnSettings.IsDirty()
    End Sub

    Private Sub FrmColumnSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control And e.KeyCode = Keys.S Then
            SaveColumns()
        ElseIf e.KeyCode = Keys.F5 Then
            RefreshColumns()
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel must reload, because the editors have already changed the shared objects.
        RefreshColumns()
        Me.Close()

    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        SaveColumns()

    End Sub

    Private Sub TlbColumnRestoreDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbColumnRestoreDefault.Click
        RestoreDefaults()

    End Sub

    Private Sub TlbColumnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbColumnRefresh.Click
        RefreshColumns()
    End Sub

    Private Sub FrmColumnSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The settings objects outlive this form, so the handlers are removed here or they would
        ' keep referring to the closed form.
        RemoveHandler CType(MelraLin.BLL.Settings.ColumnSettings.ContactDefaults, MelraLin.Domain.Validate.IDirty).DirtyStateChanged, AddressOf DirtyStateChanged
        RemoveHandler CType(MelraLin.BLL.Settings.ColumnSettings.CompanyDefaults, MelraLin.Domain.Validate.IDirty).DirtyStateChanged, AddressOf DirtyStateChanged
    End Sub

#End Region



End Class
End Namespace
