Namespace UserControls.Managers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailManager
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
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailManager))
      Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder
      Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer
      Me.ImgImages = New System.Windows.Forms.ImageList(Me.components)
      Me.TlbEmails = New System.Windows.Forms.ToolStrip
      Me.TlbEmailsNew = New System.Windows.Forms.ToolStripButton
      Me.TlbEmailsAddExisting = New System.Windows.Forms.ToolStripButton
      Me.TlbEmailsSep1 = New System.Windows.Forms.ToolStripSeparator
      Me.TlbEmailsRemove = New System.Windows.Forms.ToolStripButton
      Me.TlbEmailsSep2 = New System.Windows.Forms.ToolStripSeparator
      Me.TlbEmailsEdit = New System.Windows.Forms.ToolStripButton
      Me.TlbEmailsSep3 = New System.Windows.Forms.ToolStripSeparator
      Me.TlbEmailsSetDefault = New System.Windows.Forms.ToolStripButton
      Me.LstEmails = New MelraLin.UI.Components.Controls.Tables.EmailTable
      Me.TlbEmails.SuspendLayout()
      CType(Me.LstEmails, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'ImgImages
      '
      Me.ImgImages.ImageStream = CType(resources.GetObject("ImgImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
      Me.ImgImages.TransparentColor = System.Drawing.Color.Transparent
      Me.ImgImages.Images.SetKeyName(0, "email.png")
      Me.ImgImages.Images.SetKeyName(1, "email_star.png")
      '
      'TlbEmails
      '
      resources.ApplyResources(Me.TlbEmails, "TlbEmails")
      Me.TlbEmails.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
      Me.TlbEmails.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbEmailsNew, Me.TlbEmailsAddExisting, Me.TlbEmailsSep1, Me.TlbEmailsRemove, Me.TlbEmailsSep2, Me.TlbEmailsEdit, Me.TlbEmailsSep3, Me.TlbEmailsSetDefault})
      Me.TlbEmails.Name = "TlbEmails"
      '
      'TlbEmailsNew
      '
      resources.ApplyResources(Me.TlbEmailsNew, "TlbEmailsNew")
      Me.TlbEmailsNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
      Me.TlbEmailsNew.Name = "TlbEmailsNew"
      '
      'TlbEmailsAddExisting
      '
      resources.ApplyResources(Me.TlbEmailsAddExisting, "TlbEmailsAddExisting")
      Me.TlbEmailsAddExisting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
      Me.TlbEmailsAddExisting.Name = "TlbEmailsAddExisting"
      '
      'TlbEmailsSep1
      '
      resources.ApplyResources(Me.TlbEmailsSep1, "TlbEmailsSep1")
      Me.TlbEmailsSep1.Name = "TlbEmailsSep1"
      '
      'TlbEmailsRemove
      '
      resources.ApplyResources(Me.TlbEmailsRemove, "TlbEmailsRemove")
      Me.TlbEmailsRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
      Me.TlbEmailsRemove.Name = "TlbEmailsRemove"
      '
      'TlbEmailsSep2
      '
      resources.ApplyResources(Me.TlbEmailsSep2, "TlbEmailsSep2")
      Me.TlbEmailsSep2.Name = "TlbEmailsSep2"
      '
      'TlbEmailsEdit
      '
      resources.ApplyResources(Me.TlbEmailsEdit, "TlbEmailsEdit")
      Me.TlbEmailsEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
      Me.TlbEmailsEdit.Name = "TlbEmailsEdit"
      '
      'TlbEmailsSep3
      '
      resources.ApplyResources(Me.TlbEmailsSep3, "TlbEmailsSep3")
      Me.TlbEmailsSep3.Name = "TlbEmailsSep3"
      '
      'TlbEmailsSetDefault
      '
      resources.ApplyResources(Me.TlbEmailsSetDefault, "TlbEmailsSetDefault")
      Me.TlbEmailsSetDefault.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
      Me.TlbEmailsSetDefault.Name = "TlbEmailsSetDefault"
      '
      'LstEmails
      '
      resources.ApplyResources(Me.LstEmails, "LstEmails")
      Me.LstEmails.AllowRMBSelection = True
      Me.LstEmails.BorderColor = System.Drawing.Color.Black
      Me.LstEmails.Checkboxes = False
      Me.LstEmails.ContextMenuStripMultiple = Nothing
      Me.LstEmails.ContextMenuStripSingle = Nothing
      Me.LstEmails.DataMember = Nothing
      Me.LstEmails.DataSourceColumnBinder = DataSourceColumnBinder1
      Me.LstEmails.DefaultEmail = Nothing
      Me.LstEmails.DragDropInsertRowOnDrop = True
      DragDropRenderer1.ForeColor = System.Drawing.Color.Red
      Me.LstEmails.DragDropRenderer = DragDropRenderer1
      Me.LstEmails.Entities = Nothing
      Me.LstEmails.FullRowSelect = True
      Me.LstEmails.GridLines = XPTable.Models.GridLines.Both
      Me.LstEmails.GridLinesContrainedToData = False
      Me.LstEmails.MultiSelect = True
      Me.LstEmails.Name = "LstEmails"
      Me.LstEmails.UnfocusedBorderColor = System.Drawing.Color.Black
      '
      'EmailManager
      '
      resources.ApplyResources(Me, "$this")
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.Controls.Add(Me.LstEmails)
      Me.Controls.Add(Me.TlbEmails)
      Me.Name = "EmailManager"
      Me.TlbEmails.ResumeLayout(False)
      Me.TlbEmails.PerformLayout()
      CType(Me.LstEmails, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents TlbEmails As System.Windows.Forms.ToolStrip
   Friend WithEvents TlbEmailsNew As System.Windows.Forms.ToolStripButton
   Friend WithEvents TlbEmailsSep1 As System.Windows.Forms.ToolStripSeparator
   Friend WithEvents TlbEmailsRemove As System.Windows.Forms.ToolStripButton
   Friend WithEvents TlbEmailsSep2 As System.Windows.Forms.ToolStripSeparator
   Friend WithEvents TlbEmailsEdit As System.Windows.Forms.ToolStripButton
   Friend WithEvents ImgImages As System.Windows.Forms.ImageList
   Friend WithEvents LstEmails As MelraLin.UI.Components.Controls.Tables.EmailTable
   Friend WithEvents TlbEmailsSep3 As System.Windows.Forms.ToolStripSeparator
   Friend WithEvents TlbEmailsSetDefault As System.Windows.Forms.ToolStripButton
   Friend WithEvents TlbEmailsAddExisting As System.Windows.Forms.ToolStripButton

End Class
End Namespace
