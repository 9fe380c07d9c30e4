Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddressEditor))
        Me.GbxAddress = New System.Windows.Forms.GroupBox
        Me.PicImage = New System.Windows.Forms.PictureBox
        Me.TlpAddress = New System.Windows.Forms.TableLayoutPanel
        Me.TxtPostOffice = New System.Windows.Forms.TextBox
        Me.TxtRegion = New System.Windows.Forms.TextBox
        Me.TxtCity = New System.Windows.Forms.TextBox
        Me.TxtPostal = New System.Windows.Forms.TextBox
        Me.TxtNumber = New System.Windows.Forms.TextBox
        Me.LblNumber = New System.Windows.Forms.Label
        Me.LblPostal = New System.Windows.Forms.Label
        Me.LblCity = New System.Windows.Forms.Label
        Me.LblRegion = New System.Windows.Forms.Label
        Me.LblCountry = New System.Windows.Forms.Label
        Me.LblPostOffice = New System.Windows.Forms.Label
        Me.TxtStreet = New System.Windows.Forms.TextBox
        Me.LblStreet = New System.Windows.Forms.Label
        Me.CmbCountry = New MelraLin.UI.Components.Controls.ExtendedBasis.CountryComboBox
        Me.LblAdditionalInfo = New System.Windows.Forms.Label
        Me.TxtAdditionalInfo = New System.Windows.Forms.TextBox
        Me.GbxAddress.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TlpAddress.SuspendLayout()
        Me.SuspendLayout()
        '
        'GbxAddress
        '
        resources.ApplyResources(Me.GbxAddress, "GbxAddress")
        Me.GbxAddress.Controls.Add(Me.PicImage)
        Me.GbxAddress.Controls.Add(Me.TlpAddress)
        Me.GbxAddress.Name = "GbxAddress"
        Me.GbxAddress.TabStop = False
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'TlpAddress
        '
        resources.ApplyResources(Me.TlpAddress, "TlpAddress")
        Me.TlpAddress.Controls.Add(Me.TxtPostOffice, 1, 6)
        Me.TlpAddress.Controls.Add(Me.TxtRegion, 1, 4)
        Me.TlpAddress.Controls.Add(Me.TxtCity, 1, 3)
        Me.TlpAddress.Controls.Add(Me.TxtPostal, 1, 2)
        Me.TlpAddress.Controls.Add(Me.TxtNumber, 1, 1)
        Me.TlpAddress.Controls.Add(Me.LblNumber, 0, 1)
        Me.TlpAddress.Controls.Add(Me.LblPostal, 0, 2)
        Me.TlpAddress.Controls.Add(Me.LblCity, 0, 3)
        Me.TlpAddress.Controls.Add(Me.LblRegion, 0, 4)
        Me.TlpAddress.Controls.Add(Me.LblCountry, 0, 5)
        Me.TlpAddress.Controls.Add(Me.LblPostOffice, 0, 6)
        Me.TlpAddress.Controls.Add(Me.TxtStreet, 1, 0)
        Me.TlpAddress.Controls.Add(Me.LblStreet, 0, 0)
        Me.TlpAddress.Controls.Add(Me.CmbCountry, 1, 5)
        Me.TlpAddress.Controls.Add(Me.LblAdditionalInfo, 0, 8)
        Me.TlpAddress.Controls.Add(Me.TxtAdditionalInfo, 1, 8)
        Me.TlpAddress.Name = "TlpAddress"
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
        'LblAdditionalInfo
        '
        resources.ApplyResources(Me.LblAdditionalInfo, "LblAdditionalInfo")
        Me.LblAdditionalInfo.Name = "LblAdditionalInfo"
        '
        'TxtAdditionalInfo
        '
        resources.ApplyResources(Me.TxtAdditionalInfo, "TxtAdditionalInfo")
        Me.TxtAdditionalInfo.Name = "TxtAdditionalInfo"
        '
        'AddressEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxAddress)
        Me.Name = "AddressEditor"
        Me.GbxAddress.ResumeLayout(False)
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TlpAddress.ResumeLayout(False)
        Me.TlpAddress.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxAddress As System.Windows.Forms.GroupBox
    Friend WithEvents TlpAddress As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblStreet As System.Windows.Forms.Label
    Friend WithEvents LblNumber As System.Windows.Forms.Label
    Friend WithEvents TxtPostOffice As System.Windows.Forms.TextBox
    Friend WithEvents TxtRegion As System.Windows.Forms.TextBox
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents TxtPostal As System.Windows.Forms.TextBox
    Friend WithEvents TxtNumber As System.Windows.Forms.TextBox
    Friend WithEvents LblPostal As System.Windows.Forms.Label
    Friend WithEvents LblCity As System.Windows.Forms.Label
    Friend WithEvents LblRegion As System.Windows.Forms.Label
    Friend WithEvents LblCountry As System.Windows.Forms.Label
    Friend WithEvents LblPostOffice As System.Windows.Forms.Label
    Friend WithEvents TxtStreet As System.Windows.Forms.TextBox
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents CmbCountry As MelraLin.UI.Components.Controls.ExtendedBasis.CountryComboBox
    Friend WithEvents LblAdditionalInfo As System.Windows.Forms.Label
    Friend WithEvents TxtAdditionalInfo As System.Windows.Forms.TextBox

End Class
End Namespace
