<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraDirectoryPanelImages
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ImagesList_KLB = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.HeaderTSL_ImagesCount = New System.Windows.Forms.ToolStripLabel()
        Me.HeaderTSB_ExportImage = New System.Windows.Forms.ToolStripButton()
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSB_OpenImage = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Open = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Update = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_FilterImages = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CMS_FilterImages = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_FAI = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_FUI = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_FSI = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_FDI = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderTSS0 = New System.Windows.Forms.ToolStripSeparator()
        Me.CIB = New CamerasWCL.CameraImageBox()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
        Me.CMS_FilterImages.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImagesList_KLB
        '
        Me.ImagesList_KLB.Dock = System.Windows.Forms.DockStyle.Left
        Me.ImagesList_KLB.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.ImagesList_KLB.Location = New System.Drawing.Point(0, 25)
        Me.ImagesList_KLB.Margin = New System.Windows.Forms.Padding(0)
        Me.ImagesList_KLB.Name = "ImagesList_KLB"
        Me.ImagesList_KLB.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.ProfessionalSystem
        Me.ImagesList_KLB.ScrollAlwaysVisible = True
        Me.ImagesList_KLB.Size = New System.Drawing.Size(233, 125)
        Me.ImagesList_KLB.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.ImagesList_KLB.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.ImagesList_KLB.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.ImagesList_KLB.StateCommon.Item.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.ImagesList_KLB.StateCommon.Item.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.ImagesList_KLB.TabIndex = 17
        '
        'FBD
        '
        '
        'HeaderTSL_ImagesCount
        '
        Me.HeaderTSL_ImagesCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSL_ImagesCount.Name = "HeaderTSL_ImagesCount"
        Me.HeaderTSL_ImagesCount.Size = New System.Drawing.Size(13, 19)
        Me.HeaderTSL_ImagesCount.Text = "0"
        Me.HeaderTSL_ImagesCount.ToolTipText = "Images Count"
        '
        'HeaderTSB_ExportImage
        '
        Me.HeaderTSB_ExportImage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_ExportImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_ExportImage.Image = Global.CamerasWCL.My.Resources.Resources.Img_ExportTo
        Me.HeaderTSB_ExportImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_ExportImage.Name = "HeaderTSB_ExportImage"
        Me.HeaderTSB_ExportImage.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_ExportImage.ToolTipText = "Export Image To..."
        '
        'HeaderKG
        '
        Me.HeaderKG.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderKG.Location = New System.Drawing.Point(0, 0)
        Me.HeaderKG.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderKG.Name = "HeaderKG"
        '
        'HeaderKG.Panel
        '
        Me.HeaderKG.Panel.Controls.Add(Me.HeaderTS)
        Me.HeaderKG.Size = New System.Drawing.Size(400, 25)
        Me.HeaderKG.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.HeaderKG.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom
        Me.HeaderKG.TabIndex = 16
        '
        'HeaderTS
        '
        Me.HeaderTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.HeaderTS.CanOverflow = False
        Me.HeaderTS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HeaderTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTSB_ExportImage, Me.HeaderTSB_OpenImage, Me.HeaderTSS3, Me.HeaderTSB_Open, Me.HeaderTSS2, Me.HeaderTSB_Update, Me.HeaderTSS1, Me.HeaderTSB_FilterImages, Me.HeaderTSS0, Me.HeaderTSL_ImagesCount})
        Me.HeaderTS.Location = New System.Drawing.Point(0, 0)
        Me.HeaderTS.Name = "HeaderTS"
        Me.HeaderTS.Padding = New System.Windows.Forms.Padding(1)
        Me.HeaderTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.HeaderTS.Size = New System.Drawing.Size(400, 24)
        Me.HeaderTS.TabIndex = 0
        '
        'HeaderTSB_OpenImage
        '
        Me.HeaderTSB_OpenImage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_OpenImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_OpenImage.Image = Global.CamerasWCL.My.Resources.Resources.Img_Image
        Me.HeaderTSB_OpenImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_OpenImage.Name = "HeaderTSB_OpenImage"
        Me.HeaderTSB_OpenImage.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_OpenImage.ToolTipText = "Open Image"
        '
        'HeaderTSS3
        '
        Me.HeaderTSS3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS3.Name = "HeaderTSS3"
        Me.HeaderTSS3.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_Open
        '
        Me.HeaderTSB_Open.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Open.Image = Global.CamerasWCL.My.Resources.Resources.Img_OpenFolder
        Me.HeaderTSB_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Open.Name = "HeaderTSB_Open"
        Me.HeaderTSB_Open.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Open.ToolTipText = "Open Images Folder"
        '
        'HeaderTSS2
        '
        Me.HeaderTSS2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS2.Name = "HeaderTSS2"
        Me.HeaderTSS2.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_Update
        '
        Me.HeaderTSB_Update.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Update.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Update.Image = Global.CamerasWCL.My.Resources.Resources.Img_Update
        Me.HeaderTSB_Update.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Update.Name = "HeaderTSB_Update"
        Me.HeaderTSB_Update.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Update.Text = "Update"
        Me.HeaderTSB_Update.ToolTipText = "Update Images List"
        '
        'HeaderTSS1
        '
        Me.HeaderTSS1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS1.Name = "HeaderTSS1"
        Me.HeaderTSS1.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_FilterImages
        '
        Me.HeaderTSB_FilterImages.DropDown = Me.CMS_FilterImages
        Me.HeaderTSB_FilterImages.Image = Global.CamerasWCL.My.Resources.Resources.Img_Filter
        Me.HeaderTSB_FilterImages.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_FilterImages.Name = "HeaderTSB_FilterImages"
        Me.HeaderTSB_FilterImages.Size = New System.Drawing.Size(88, 19)
        Me.HeaderTSB_FilterImages.Text = "All Images"
        Me.HeaderTSB_FilterImages.ToolTipText = "Filter Images By Actor"
        '
        'CMS_FilterImages
        '
        Me.CMS_FilterImages.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CMS_FilterImages.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_FAI, Me.CMS_FUI, Me.CMS_FSI, Me.CMS_FDI})
        Me.CMS_FilterImages.Name = "CMS_FilterImages"
        Me.CMS_FilterImages.OwnerItem = Me.HeaderTSB_FilterImages
        Me.CMS_FilterImages.ShowImageMargin = False
        Me.CMS_FilterImages.Size = New System.Drawing.Size(140, 92)
        '
        'CMS_FAI
        '
        Me.CMS_FAI.Name = "CMS_FAI"
        Me.CMS_FAI.Size = New System.Drawing.Size(139, 22)
        Me.CMS_FAI.Text = "All Images"
        '
        'CMS_FUI
        '
        Me.CMS_FUI.Name = "CMS_FUI"
        Me.CMS_FUI.Size = New System.Drawing.Size(139, 22)
        Me.CMS_FUI.Text = "User Images"
        '
        'CMS_FSI
        '
        Me.CMS_FSI.Name = "CMS_FSI"
        Me.CMS_FSI.Size = New System.Drawing.Size(139, 22)
        Me.CMS_FSI.Text = "Scheduler Images"
        '
        'CMS_FDI
        '
        Me.CMS_FDI.Name = "CMS_FDI"
        Me.CMS_FDI.Size = New System.Drawing.Size(139, 22)
        Me.CMS_FDI.Text = "Detector Images"
        '
        'HeaderTSS0
        '
        Me.HeaderTSS0.Name = "HeaderTSS0"
        Me.HeaderTSS0.Size = New System.Drawing.Size(6, 22)
        '
        'CIB
        '
        Me.CIB.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CIB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CIB.Location = New System.Drawing.Point(233, 25)
        Me.CIB.Margin = New System.Windows.Forms.Padding(0)
        Me.CIB.Name = "CIB"
        Me.CIB.SelectedImagePath = Nothing
        Me.CIB.Size = New System.Drawing.Size(167, 125)
        Me.CIB.TabIndex = 18
        '
        'CameraDirectoryPanelImages
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Controls.Add(Me.CIB)
        Me.Controls.Add(Me.ImagesList_KLB)
        Me.Controls.Add(Me.HeaderKG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraDirectoryPanelImages"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.HeaderKG.Panel.ResumeLayout(False)
        Me.HeaderKG.Panel.PerformLayout()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderKG.ResumeLayout(False)
        Me.HeaderTS.ResumeLayout(False)
        Me.HeaderTS.PerformLayout()
        Me.CMS_FilterImages.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImagesList_KLB As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents HeaderTSL_ImagesCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HeaderTSB_ExportImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSB_OpenImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_Update As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_FilterImages As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CMS_FilterImages As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_FAI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_FUI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_FSI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_FDI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderTSS0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CIB As CamerasWCL.CameraImageBox

End Class
