Namespace UserControls.Edit
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class SummaryTab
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SummaryTab))
            Me.ImgTabs = New System.Windows.Forms.ImageList(Me.components)
            Me.SpcSummary = New System.Windows.Forms.SplitContainer()
            Me.TabSummary = New System.Windows.Forms.TabControl()
            Me.TabSummaryList = New System.Windows.Forms.TabPage()
            Me.LstSummary = New MelraLin.UI.Components.Controls.SummaryListview()
            Me.PicSummary = New MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize()
            Me.CntCategoryStrip = New MelraLin.UI.Components.Controls.CategoryStrip()
            CType(Me.SpcSummary, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SpcSummary.Panel1.SuspendLayout()
            Me.SpcSummary.Panel2.SuspendLayout()
            Me.SpcSummary.SuspendLayout()
            Me.TabSummary.SuspendLayout()
            Me.TabSummaryList.SuspendLayout()
            CType(Me.PicSummary, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'ImgTabs
            '
            Me.ImgTabs.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
            resources.ApplyResources(Me.ImgTabs, "ImgTabs")
            Me.ImgTabs.TransparentColor = System.Drawing.Color.Transparent
            '
            'SpcSummary
            '
            resources.ApplyResources(Me.SpcSummary, "SpcSummary")
            Me.SpcSummary.Name = "SpcSummary"
            '
            'SpcSummary.Panel1
            '
            Me.SpcSummary.Panel1.Controls.Add(Me.TabSummary)
            '
            'SpcSummary.Panel2
            '
            Me.SpcSummary.Panel2.Controls.Add(Me.PicSummary)
            Me.SpcSummary.Panel2Collapsed = True
            '
            'TabSummary
            '
            resources.ApplyResources(Me.TabSummary, "TabSummary")
            Me.TabSummary.Controls.Add(Me.TabSummaryList)
            Me.TabSummary.ImageList = Me.ImgTabs
            Me.TabSummary.Multiline = True
            Me.TabSummary.Name = "TabSummary"
            Me.TabSummary.SelectedIndex = 0
            '
            'TabSummaryList
            '
            Me.TabSummaryList.Controls.Add(Me.LstSummary)
            resources.ApplyResources(Me.TabSummaryList, "TabSummaryList")
            Me.TabSummaryList.Name = "TabSummaryList"
            Me.TabSummaryList.UseVisualStyleBackColor = True
            '
            'LstSummary
            '
            resources.ApplyResources(Me.LstSummary, "LstSummary")
            Me.LstSummary.Entity = Nothing
            Me.LstSummary.FullRowSelect = True
            Me.LstSummary.GridLines = True
            Me.LstSummary.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.LstSummary.Name = "LstSummary"
            Me.LstSummary.UseCompatibleStateImageBehavior = False
            Me.LstSummary.View = System.Windows.Forms.View.Details
            '
            'PicSummary
            '
            resources.ApplyResources(Me.PicSummary, "PicSummary")
            Me.PicSummary.Name = "PicSummary"
            Me.PicSummary.TabStop = False
            '
            'CntCategoryStrip
            '
            Me.CntCategoryStrip.CategoryList = Nothing
            resources.ApplyResources(Me.CntCategoryStrip, "CntCategoryStrip")
            Me.CntCategoryStrip.Name = "CntCategoryStrip"
            '
            'SummaryTab
            '
            resources.ApplyResources(Me, "$this")
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.SpcSummary)
            Me.Controls.Add(Me.CntCategoryStrip)
            Me.DoubleBuffered = True
            Me.Name = "SummaryTab"
            Me.SpcSummary.Panel1.ResumeLayout(False)
            Me.SpcSummary.Panel2.ResumeLayout(False)
            Me.SpcSummary.Panel2.PerformLayout()
            CType(Me.SpcSummary, System.ComponentModel.ISupportInitialize).EndInit()
            Me.SpcSummary.ResumeLayout(False)
            Me.TabSummary.ResumeLayout(False)
            Me.TabSummaryList.ResumeLayout(False)
            CType(Me.PicSummary, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents ImgTabs As System.Windows.Forms.ImageList
        Friend WithEvents SpcSummary As System.Windows.Forms.SplitContainer
        Friend WithEvents TabSummary As System.Windows.Forms.TabControl
        Friend WithEvents TabSummaryList As System.Windows.Forms.TabPage
        Friend WithEvents LstSummary As MelraLin.UI.Components.Controls.SummaryListview
        Friend WithEvents PicSummary As MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize
        Friend WithEvents CntCategoryStrip As MelraLin.UI.Components.Controls.CategoryStrip

    End Class
End Namespace
