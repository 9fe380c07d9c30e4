Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocationControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LocationControl))
        Me.TlbLocation = New System.Windows.Forms.ToolStrip()
        Me.TlbLocationOpenInBrowser = New System.Windows.Forms.ToolStripButton()
        Me.TlbLocationSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbLocationRefresh = New System.Windows.Forms.ToolStripButton()
        Me.CntWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.TlbLocation.SuspendLayout()
        Me.SuspendLayout()
        '
        'TlbLocation
        '
        resources.ApplyResources(Me.TlbLocation, "TlbLocation")
        Me.TlbLocation.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbLocation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbLocationOpenInBrowser, Me.TlbLocationSep1, Me.TlbLocationRefresh})
        Me.TlbLocation.Name = "TlbLocation"
        '
        'TlbLocationOpenInBrowser
        '
        Me.TlbLocationOpenInBrowser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TlbLocationOpenInBrowser, "TlbLocationOpenInBrowser")
        Me.TlbLocationOpenInBrowser.Name = "TlbLocationOpenInBrowser"
        '
        'TlbLocationSep1
        '
        Me.TlbLocationSep1.Name = "TlbLocationSep1"
        resources.ApplyResources(Me.TlbLocationSep1, "TlbLocationSep1")
        '
        'TlbLocationRefresh
        '
        Me.TlbLocationRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TlbLocationRefresh, "TlbLocationRefresh")
        Me.TlbLocationRefresh.Name = "TlbLocationRefresh"
        '
        'CntWebBrowser
        '
        Me.CntWebBrowser.AllowWebBrowserDrop = False
        resources.ApplyResources(Me.CntWebBrowser, "CntWebBrowser")
        Me.CntWebBrowser.IsWebBrowserContextMenuEnabled = False
        Me.CntWebBrowser.Name = "CntWebBrowser"
        Me.CntWebBrowser.ScriptErrorsSuppressed = True
        Me.CntWebBrowser.ScrollBarsEnabled = False
        Me.CntWebBrowser.Url = New System.Uri("", System.UriKind.Relative)
        '
        'LocationControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CntWebBrowser)
        Me.Controls.Add(Me.TlbLocation)
        Me.Name = "LocationControl"
        Me.TlbLocation.ResumeLayout(False)
        Me.TlbLocation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TlbLocation As System.Windows.Forms.ToolStrip
    Friend WithEvents TlbLocationOpenInBrowser As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbLocationSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbLocationRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents CntWebBrowser As System.Windows.Forms.WebBrowser
End Class
End Namespace
