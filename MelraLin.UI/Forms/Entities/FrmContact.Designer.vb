Namespace Forms.Entities

    Partial Class FrmContact
        Inherits FrmEntity

        Friend WithEvents CntContactPersonalContact As MelraLin.UI.UserControls.Edit.ContactContactEditor
        Friend WithEvents CntContactPersonal As MelraLin.UI.UserControls.Edit.ContactPersonalEditor
        Friend WithEvents TabEntityContact As System.Windows.Forms.TabPage
        Friend WithEvents TabEntityAddress As System.Windows.Forms.TabPage
        Friend WithEvents CntAddressManager As MelraLin.UI.UserControls.Managers.AddressManager
        Friend WithEvents TabEnitityPicture As System.Windows.Forms.TabPage
        Friend WithEvents CntPictureEditor As MelraLin.UI.UserControls.Edit.PictureEditor
        Friend WithEvents TabEntityJobs As System.Windows.Forms.TabPage
        Friend WithEvents CntJobManager As MelraLin.UI.UserControls.Managers.JobManager
        Friend WithEvents TabEntityBaseTags As System.Windows.Forms.TabPage
        Friend WithEvents CntTagEditor As MelraLin.UI.UserControls.Edit.TagEditor
        Friend WithEvents TabEntityComment As System.Windows.Forms.TabPage
        Friend WithEvents CntCommentEditor As MelraLin.UI.Components.UserControls.Edit.CommentEditor
        Friend WithEvents TabEntityPersonal As System.Windows.Forms.TabPage

        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmContact))
            Me.TabEntityPersonal = New System.Windows.Forms.TabPage()
            Me.CntContactPersonal = New MelraLin.UI.UserControls.Edit.ContactPersonalEditor()
            Me.TabEntityContact = New System.Windows.Forms.TabPage()
            Me.CntContactPersonalContact = New MelraLin.UI.UserControls.Edit.ContactContactEditor()
            Me.TabEntityAddress = New System.Windows.Forms.TabPage()
            Me.CntAddressManager = New MelraLin.UI.UserControls.Managers.AddressManager()
            Me.TabEnitityPicture = New System.Windows.Forms.TabPage()
            Me.CntPictureEditor = New MelraLin.UI.UserControls.Edit.PictureEditor()
            Me.TabEntityJobs = New System.Windows.Forms.TabPage()
            Me.CntJobManager = New MelraLin.UI.UserControls.Managers.JobManager()
            Me.TabEntityBaseTags = New System.Windows.Forms.TabPage()
            Me.CntTagEditor = New MelraLin.UI.UserControls.Edit.TagEditor()
            Me.TabEntityComment = New System.Windows.Forms.TabPage()
            Me.CntCommentEditor = New MelraLin.UI.Components.UserControls.Edit.CommentEditor()
            Me.TabEnitity.SuspendLayout()
            Me.TabEntityPersonal.SuspendLayout()
            Me.TabEntityContact.SuspendLayout()
            Me.TabEntityAddress.SuspendLayout()
            Me.TabEnitityPicture.SuspendLayout()
            Me.TabEntityJobs.SuspendLayout()
            Me.TabEntityBaseTags.SuspendLayout()
            Me.TabEntityComment.SuspendLayout()
            Me.SuspendLayout()
            '
            'TabEnitity
            '
            Me.TabEnitity.Controls.Add(Me.TabEntityPersonal)
            Me.TabEnitity.Controls.Add(Me.TabEntityContact)
            Me.TabEnitity.Controls.Add(Me.TabEntityAddress)
            Me.TabEnitity.Controls.Add(Me.TabEntityJobs)
            Me.TabEnitity.Controls.Add(Me.TabEntityBaseTags)
            Me.TabEnitity.Controls.Add(Me.TabEnitityPicture)
            Me.TabEnitity.Controls.Add(Me.TabEntityComment)
            Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityComment, 0)
            Me.TabEnitity.Controls.SetChildIndex(Me.TabEnitityPicture, 0)
            Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseTags, 0)
            Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityJobs, 0)
            Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityAddress, 0)
            Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityContact, 0)
            Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityPersonal, 0)
            Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
            '
            'TabEntityBaseSummary
            '
            resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
            '
            'TabEntityPersonal
            '
            Me.TabEntityPersonal.Controls.Add(Me.CntContactPersonal)
            resources.ApplyResources(Me.TabEntityPersonal, "TabEntityPersonal")
            Me.TabEntityPersonal.Name = "TabEntityPersonal"
            Me.TabEntityPersonal.UseVisualStyleBackColor = True
            '
            'CntContactPersonal
            '
            Me.CntContactPersonal.Contact = Nothing
            resources.ApplyResources(Me.CntContactPersonal, "CntContactPersonal")
            Me.CntContactPersonal.Name = "CntContactPersonal"
            '
            'TabEntityContact
            '
            Me.TabEntityContact.Controls.Add(Me.CntContactPersonalContact)
            resources.ApplyResources(Me.TabEntityContact, "TabEntityContact")
            Me.TabEntityContact.Name = "TabEntityContact"
            Me.TabEntityContact.UseVisualStyleBackColor = True
            '
            'CntContactPersonalContact
            '
            Me.CntContactPersonalContact.Contact = Nothing
            resources.ApplyResources(Me.CntContactPersonalContact, "CntContactPersonalContact")
            Me.CntContactPersonalContact.Name = "CntContactPersonalContact"
            '
            'TabEntityAddress
            '
            Me.TabEntityAddress.Controls.Add(Me.CntAddressManager)
            resources.ApplyResources(Me.TabEntityAddress, "TabEntityAddress")
            Me.TabEntityAddress.Name = "TabEntityAddress"
            Me.TabEntityAddress.UseVisualStyleBackColor = True
            '
            'CntAddressManager
            '
            resources.ApplyResources(Me.CntAddressManager, "CntAddressManager")
            Me.CntAddressManager.Entity = Nothing
            Me.CntAddressManager.Name = "CntAddressManager"
            '
            'TabEnitityPicture
            '
            Me.TabEnitityPicture.Controls.Add(Me.CntPictureEditor)
            resources.ApplyResources(Me.TabEnitityPicture, "TabEnitityPicture")
            Me.TabEnitityPicture.Name = "TabEnitityPicture"
            Me.TabEnitityPicture.UseVisualStyleBackColor = True
            '
            'CntPictureEditor
            '
            resources.ApplyResources(Me.CntPictureEditor, "CntPictureEditor")
            Me.CntPictureEditor.Name = "CntPictureEditor"
            Me.CntPictureEditor.Picture = Nothing
            '
            'TabEntityJobs
            '
            Me.TabEntityJobs.Controls.Add(Me.CntJobManager)
            resources.ApplyResources(Me.TabEntityJobs, "TabEntityJobs")
            Me.TabEntityJobs.Name = "TabEntityJobs"
            Me.TabEntityJobs.UseVisualStyleBackColor = True
            '
            'CntJobManager
            '
            resources.ApplyResources(Me.CntJobManager, "CntJobManager")
            Me.CntJobManager.Entity = Nothing
            Me.CntJobManager.Name = "CntJobManager"
            '
            'TabEntityBaseTags
            '
            Me.TabEntityBaseTags.Controls.Add(Me.CntTagEditor)
            resources.ApplyResources(Me.TabEntityBaseTags, "TabEntityBaseTags")
            Me.TabEntityBaseTags.Name = "TabEntityBaseTags"
            Me.TabEntityBaseTags.UseVisualStyleBackColor = True
            '
            'CntTagEditor
            '
            resources.ApplyResources(Me.CntTagEditor, "CntTagEditor")
            Me.CntTagEditor.Name = "CntTagEditor"
            Me.CntTagEditor.Tags = Nothing
            '
            'TabEntityComment
            '
            Me.TabEntityComment.Controls.Add(Me.CntCommentEditor)
            resources.ApplyResources(Me.TabEntityComment, "TabEntityComment")
            Me.TabEntityComment.Name = "TabEntityComment"
            Me.TabEntityComment.UseVisualStyleBackColor = True
            '
            'CntCommentEditor
            '
            Me.CntCommentEditor.Comment = Nothing
            resources.ApplyResources(Me.CntCommentEditor, "CntCommentEditor")
            Me.CntCommentEditor.HideToolbar = True
            Me.CntCommentEditor.Name = "CntCommentEditor"
            Me.CntCommentEditor.ReadOnly = False
            '
            'FrmContact
            '
            resources.ApplyResources(Me, "$this")
            Me.DeleteImage = CType(resources.GetObject("$this.DeleteImage"), System.Drawing.Bitmap)
            Me.Name = "FrmContact"
            Me.NewImage = CType(resources.GetObject("$this.NewImage"), System.Drawing.Bitmap)
            Me.TabEnitity.ResumeLayout(False)
            Me.TabEntityPersonal.ResumeLayout(False)
            Me.TabEntityContact.ResumeLayout(False)
            Me.TabEntityAddress.ResumeLayout(False)
            Me.TabEnitityPicture.ResumeLayout(False)
            Me.TabEntityJobs.ResumeLayout(False)
            Me.TabEntityBaseTags.ResumeLayout(False)
            Me.TabEntityComment.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class

End Namespace
