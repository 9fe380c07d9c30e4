Namespace UserControls.Search
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressSearchControl
    Inherits System.Windows.Forms.UserControl

    'Contrôle substituant la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Forms
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Forms
    'Elle peut être modifiée à l'aide du Concepteur Windows Forms.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddressSearchControl))
        Me.GbxParameters = New System.Windows.Forms.GroupBox()
        Me.TlpParameters = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtPostOffice = New System.Windows.Forms.TextBox()
        Me.TxtRegion = New System.Windows.Forms.TextBox()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.TxtPostal = New System.Windows.Forms.TextBox()
        Me.TxtNumber = New System.Windows.Forms.TextBox()
        Me.LblNumber = New System.Windows.Forms.Label()
        Me.LblPostal = New System.Windows.Forms.Label()
        Me.LblCity = New System.Windows.Forms.Label()
        Me.LblRegion = New System.Windows.Forms.Label()
        Me.LblCountry = New System.Windows.Forms.Label()
        Me.LblPostOffice = New System.Windows.Forms.Label()
        Me.TxtStreet = New System.Windows.Forms.TextBox()
        Me.LblStreet = New System.Windows.Forms.Label()
        Me.CmbCountry = New MelraLin.UI.Components.Controls.ExtendedBasis.CountryComboBox()
        Me.GbxParameters.SuspendLayout()
        Me.TlpParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'GbxParameters
        '
        resources.ApplyResources(Me.GbxParameters, "GbxParameters")
        Me.GbxParameters.Controls.Add(Me.TlpParameters)
        Me.GbxParameters.Name = "GbxParameters"
        Me.GbxParameters.TabStop = False
        '
        'TlpParameters
        '
        resources.ApplyResources(Me.TlpParameters, "TlpParameters")
        Me.TlpParameters.Controls.Add(Me.TxtPostOffice, 1, 6)
        Me.TlpParameters.Controls.Add(Me.TxtRegion, 1, 4)
        Me.TlpParameters.Controls.Add(Me.TxtCity, 3, 2)
        Me.TlpParameters.Controls.Add(Me.TxtPostal, 1, 2)
        Me.TlpParameters.Controls.Add(Me.TxtNumber, 3, 0)
        Me.TlpParameters.Controls.Add(Me.LblNumber, 2, 0)
        Me.TlpParameters.Controls.Add(Me.LblPostal, 0, 2)
        Me.TlpParameters.Controls.Add(Me.LblCity, 2, 2)
        Me.TlpParameters.Controls.Add(Me.LblRegion, 0, 4)
        Me.TlpParameters.Controls.Add(Me.LblCountry, 0, 5)
        Me.TlpParameters.Controls.Add(Me.LblPostOffice, 0, 6)
        Me.TlpParameters.Controls.Add(Me.TxtStreet, 1, 0)
        Me.TlpParameters.Controls.Add(Me.LblStreet, 0, 0)
        Me.TlpParameters.Controls.Add(Me.CmbCountry, 1, 5)
        Me.TlpParameters.Name = "TlpParameters"
        '
        'TxtPostOffice
        '
        resources.ApplyResources(Me.TxtPostOffice, "TxtPostOffice")
        Me.TxtPostOffice.Name = "TxtPostOffice"
        '
        'TxtRegion
        '
        resources.ApplyResources(Me.TxtRegion, "TxtRegion")
        Me.TxtRegion.Name = "TxtRegion"
        '
        'TxtCity
        '
        resources.ApplyResources(Me.TxtCity, "TxtCity")
        Me.TlpParameters.SetColumnSpan(Me.TxtCity, 2)
        Me.TxtCity.Name = "TxtCity"
        '
        'TxtPostal
        '
        resources.ApplyResources(Me.TxtPostal, "TxtPostal")
        Me.TxtPostal.Name = "TxtPostal"
        '
        'TxtNumber
        '
        resources.ApplyResources(Me.TxtNumber, "TxtNumber")
        Me.TxtNumber.Name = "TxtNumber"
        '
        'LblNumber
        '
        resources.ApplyResources(Me.LblNumber, "LblNumber")
        Me.LblNumber.Name = "LblNumber"
        '
        'LblPostal
        '
        resources.ApplyResources(Me.LblPostal, "LblPostal")
        Me.LblPostal.Name = "LblPostal"
        '
        'LblCity
        '
        resources.ApplyResources(Me.LblCity, "LblCity")
        Me.LblCity.Name = "LblCity"
        '
        'LblRegion
        '
        resources.ApplyResources(Me.LblRegion, "LblRegion")
        Me.LblRegion.Name = "LblRegion"
        '
        'LblCountry
        '
        resources.ApplyResources(Me.LblCountry, "LblCountry")
        Me.LblCountry.Name = "LblCountry"
        '
        'LblPostOffice
        '
        resources.ApplyResources(Me.LblPostOffice, "LblPostOffice")
        Me.LblPostOffice.Name = "LblPostOffice"
        '
        'TxtStreet
        '
        resources.ApplyResources(Me.TxtStreet, "TxtStreet")
        Me.TxtStreet.Name = "TxtStreet"
        '
        'LblStreet
        '
        resources.ApplyResources(Me.LblStreet, "LblStreet")
        Me.LblStreet.Name = "LblStreet"
        '
        'CmbCountry
        '
        resources.ApplyResources(Me.CmbCountry, "CmbCountry")
        Me.CmbCountry.FormattingEnabled = True
        Me.CmbCountry.Name = "CmbCountry"
        '
        'AddressSearchControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxParameters)
        Me.Name = "AddressSearchControl"
        Me.GbxParameters.ResumeLayout(False)
        Me.TlpParameters.ResumeLayout(False)
        Me.TlpParameters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxParameters As System.Windows.Forms.GroupBox
    Friend WithEvents TlpParameters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtPostOffice As System.Windows.Forms.TextBox
    Friend WithEvents TxtRegion As System.Windows.Forms.TextBox
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents TxtPostal As System.Windows.Forms.TextBox
    Friend WithEvents TxtNumber As System.Windows.Forms.TextBox
    Friend WithEvents LblNumber As System.Windows.Forms.Label
    Friend WithEvents LblPostal As System.Windows.Forms.Label
    Friend WithEvents LblCity As System.Windows.Forms.Label
    Friend WithEvents LblRegion As System.Windows.Forms.Label
    Friend WithEvents LblCountry As System.Windows.Forms.Label
    Friend WithEvents LblPostOffice As System.Windows.Forms.Label
    Friend WithEvents TxtStreet As System.Windows.Forms.TextBox
    Friend WithEvents LblStreet As System.Windows.Forms.Label
    Friend WithEvents CmbCountry As MelraLin.UI.Components.Controls.ExtendedBasis.CountryComboBox

End Class
End Namespace
