Namespace Panels.App
Partial Public Class PanHome
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanHome))
        Me.CntAddressBookHome = New MelraLin.UI.Components.UserControls.AddressBookHome()
        Me.SuspendLayout()
        '
        'CntAddressBookHome
        '
        resources.ApplyResources(Me.CntAddressBookHome, "CntAddressBookHome")
        Me.CntAddressBookHome.Name = "CntAddressBookHome"
        '
        'PanHome
        '
        resources.ApplyResources(Me, "$this")
        Me.CloseButton = False
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.CntAddressBookHome)
        Me.DoubleBuffered = True
        Me.Name = "PanHome"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CntAddressBookHome As MelraLin.UI.Components.UserControls.AddressBookHome
End Class
End Namespace
