Namespace Panels.App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanSummary
    Inherits PanBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanSummary))
        Me.TabSummary = New MelraLin.UI.UserControls.Edit.SummaryTab()
        Me.SuspendLayout()
        '
        'TabSummary
        '
        resources.ApplyResources(Me.TabSummary, "TabSummary")
        Me.TabSummary.Entity = Nothing
        Me.TabSummary.EntityFormPool = Nothing
        Me.TabSummary.Name = "TabSummary"
        Me.TabSummary.ShowCategories = True
        Me.TabSummary.ShowEditControls = True
        Me.TabSummary.ShowGridlines = True
        Me.TabSummary.ShowPicture = True
        '
        'PanSummary
        '
        Me.AutoHideButtonVisible = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabSummary)
        Me.DockAreas = CType(((((WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockRight) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockTop) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockBottom) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.DoubleBuffered = True
        Me.HideOnClose = True
        Me.Name = "PanSummary"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TabSummary As MelraLin.UI.UserControls.Edit.SummaryTab
End Class
End Namespace
