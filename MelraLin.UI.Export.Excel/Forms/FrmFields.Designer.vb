Imports MelraLin.Domain.Entities

Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFields(Of T As EntityBase)
    Inherits System.Windows.Forms.Form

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
        Me.GbxFields = New System.Windows.Forms.GroupBox()
        Me.LstFields = New System.Windows.Forms.ListView()
        Me.ClnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GbxQuickSelections = New System.Windows.Forms.GroupBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxFields.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxFields
        '
        Me.GbxFields.Controls.Add(Me.LstFields)
        Me.GbxFields.Location = New System.Drawing.Point(296, 12)
        Me.GbxFields.Name = "GbxFields"
        Me.GbxFields.Size = New System.Drawing.Size(253, 445)
        Me.GbxFields.TabIndex = 1
        Me.GbxFields.TabStop = False
        Me.GbxFields.Text = "Selected fields"
        '
        'LstFields
        '
        Me.LstFields.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnName})
        Me.LstFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstFields.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LstFields.Location = New System.Drawing.Point(3, 16)
        Me.LstFields.Name = "LstFields"
        Me.LstFields.Size = New System.Drawing.Size(247, 426)
        Me.LstFields.TabIndex = 0
        Me.LstFields.UseCompatibleStateImageBehavior = False
        Me.LstFields.View = System.Windows.Forms.View.Details
        '
        'ClnName
        '
        Me.ClnName.Width = 150
        '
        'GbxQuickSelections
        '
        Me.GbxQuickSelections.Location = New System.Drawing.Point(50, 12)
        Me.GbxQuickSelections.Name = "GbxQuickSelections"
        Me.GbxQuickSelections.Size = New System.Drawing.Size(240, 445)
        Me.GbxQuickSelections.TabIndex = 7
        Me.GbxQuickSelections.TabStop = False
        Me.GbxQuickSelections.Text = "Quick selection"
        '
        'BtnOk
        '
        Me.BtnOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnOk.Location = New System.Drawing.Point(393, 463)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(75, 23)
        Me.BtnOk.TabIndex = 11
        Me.BtnOk.Text = "OK"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(474, 463)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 10
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'PicImage
        '
        Me.PicImage.Location = New System.Drawing.Point(12, 12)
        Me.PicImage.Name = "PicImage"
        Me.PicImage.Size = New System.Drawing.Size(32, 32)
        Me.PicImage.TabIndex = 12
        Me.PicImage.TabStop = False
        '
        'FrmFields
        '
        Me.AcceptButton = Me.BtnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(556, 493)
        Me.Controls.Add(Me.PicImage)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.GbxQuickSelections)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GbxFields)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmFields"
        Me.Text = "Choose export fields"
        Me.GbxFields.ResumeLayout(False)
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxFields As System.Windows.Forms.GroupBox
    Friend WithEvents LstFields As System.Windows.Forms.ListView
    Friend WithEvents ClnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Public WithEvents GbxQuickSelections As System.Windows.Forms.GroupBox
    Public WithEvents PicImage As System.Windows.Forms.PictureBox
End Class
End Namespace
