<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraDirectoryPanelVideos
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
        Me.VideosList_KLB = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.HeaderTSL_VideosCount = New System.Windows.Forms.ToolStripLabel()
        Me.HeaderTSB_ExportVideo = New System.Windows.Forms.ToolStripButton()
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSB_OpenVideo = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Open = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Update = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_FilterVideos = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CMS_FilterVideos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_FAV = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_FUV = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_FSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_FDV = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderTSS0 = New System.Windows.Forms.ToolStripSeparator()
        Me.VideoList_KLB = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.CAB = New CamerasWCL.CameraAviBox()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
        Me.CMS_FilterVideos.SuspendLayout()
        Me.SuspendLayout()
        '
        'VideosList_KLB
        '
        Me.VideosList_KLB.Dock = System.Windows.Forms.DockStyle.Left
        Me.VideosList_KLB.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.VideosList_KLB.Location = New System.Drawing.Point(0, 25)
        Me.VideosList_KLB.Margin = New System.Windows.Forms.Padding(0)
        Me.VideosList_KLB.Name = "VideosList_KLB"
        Me.VideosList_KLB.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.ProfessionalSystem
        Me.VideosList_KLB.ScrollAlwaysVisible = True
        Me.VideosList_KLB.Size = New System.Drawing.Size(233, 125)
        Me.VideosList_KLB.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.VideosList_KLB.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.VideosList_KLB.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.VideosList_KLB.StateCommon.Item.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.VideosList_KLB.StateCommon.Item.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.VideosList_KLB.TabIndex = 17
        '
        'FBD
        '
        '
        'HeaderTSL_VideosCount
        '
        Me.HeaderTSL_VideosCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSL_VideosCount.Name = "HeaderTSL_VideosCount"
        Me.HeaderTSL_VideosCount.Size = New System.Drawing.Size(13, 19)
        Me.HeaderTSL_VideosCount.Text = "0"
        Me.HeaderTSL_VideosCount.ToolTipText = "Videos Count"
        '
        'HeaderTSB_ExportVideo
        '
        Me.HeaderTSB_ExportVideo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_ExportVideo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_ExportVideo.Image = Global.CamerasWCL.My.Resources.Resources.Img_ExportTo
        Me.HeaderTSB_ExportVideo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_ExportVideo.Name = "HeaderTSB_ExportVideo"
        Me.HeaderTSB_ExportVideo.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_ExportVideo.ToolTipText = "Export Video To..."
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
        Me.HeaderTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTSB_ExportVideo, Me.HeaderTSB_OpenVideo, Me.HeaderTSS3, Me.HeaderTSB_Open, Me.HeaderTSS2, Me.HeaderTSB_Update, Me.HeaderTSS1, Me.HeaderTSB_FilterVideos, Me.HeaderTSS0, Me.HeaderTSL_VideosCount})
        Me.HeaderTS.Location = New System.Drawing.Point(0, 0)
        Me.HeaderTS.Name = "HeaderTS"
        Me.HeaderTS.Padding = New System.Windows.Forms.Padding(1)
        Me.HeaderTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.HeaderTS.Size = New System.Drawing.Size(400, 24)
        Me.HeaderTS.TabIndex = 0
        '
        'HeaderTSB_OpenVideo
        '
        Me.HeaderTSB_OpenVideo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_OpenVideo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_OpenVideo.Image = Global.CamerasWCL.My.Resources.Resources.Img_Video
        Me.HeaderTSB_OpenVideo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_OpenVideo.Name = "HeaderTSB_OpenVideo"
        Me.HeaderTSB_OpenVideo.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_OpenVideo.ToolTipText = "Open Video"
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
        Me.HeaderTSB_Open.ToolTipText = "Open Videos Folder"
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
        Me.HeaderTSB_Update.ToolTipText = "Update Videos List"
        '
        'HeaderTSS1
        '
        Me.HeaderTSS1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS1.Name = "HeaderTSS1"
        Me.HeaderTSS1.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_FilterVideos
        '
        Me.HeaderTSB_FilterVideos.DropDown = Me.CMS_FilterVideos
        Me.HeaderTSB_FilterVideos.Image = Global.CamerasWCL.My.Resources.Resources.Img_Filter
        Me.HeaderTSB_FilterVideos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_FilterVideos.Name = "HeaderTSB_FilterVideos"
        Me.HeaderTSB_FilterVideos.Size = New System.Drawing.Size(88, 19)
        Me.HeaderTSB_FilterVideos.Text = "All Videos"
        Me.HeaderTSB_FilterVideos.ToolTipText = "Filter Videos By Actor"
        '
        'CMS_FilterVideos
        '
        Me.CMS_FilterVideos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CMS_FilterVideos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_FAV, Me.CMS_FUV, Me.CMS_FSV, Me.CMS_FDV})
        Me.CMS_FilterVideos.Name = "CMS_ExportTo"
        Me.CMS_FilterVideos.OwnerItem = Me.HeaderTSB_FilterVideos
        Me.CMS_FilterVideos.ShowImageMargin = False
        Me.CMS_FilterVideos.Size = New System.Drawing.Size(140, 92)
        '
        'CMS_FAV
        '
        Me.CMS_FAV.Name = "CMS_FAV"
        Me.CMS_FAV.Size = New System.Drawing.Size(139, 22)
        Me.CMS_FAV.Text = "All Videos"
        '
        'CMS_FUV
        '
        Me.CMS_FUV.Name = "CMS_FUV"
        Me.CMS_FUV.Size = New System.Drawing.Size(139, 22)
        Me.CMS_FUV.Text = "User Videos"
        '
        'CMS_FSV
        '
        Me.CMS_FSV.Name = "CMS_FSV"
        Me.CMS_FSV.Size = New System.Drawing.Size(139, 22)
        Me.CMS_FSV.Text = "Scheduler Videos"
        '
        'CMS_FDV
        '
        Me.CMS_FDV.Name = "CMS_FDV"
        Me.CMS_FDV.Size = New System.Drawing.Size(139, 22)
        Me.CMS_FDV.Text = "Detector Videos"
        '
        'HeaderTSS0
        '
        Me.HeaderTSS0.Name = "HeaderTSS0"
        Me.HeaderTSS0.Size = New System.Drawing.Size(6, 22)
        '
        'VideoList_KLB
        '
        Me.VideoList_KLB.Dock = System.Windows.Forms.DockStyle.Left
        Me.VideoList_KLB.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.VideoList_KLB.Location = New System.Drawing.Point(0, 25)
        Me.VideoList_KLB.Margin = New System.Windows.Forms.Padding(0)
        Me.VideoList_KLB.Name = "VideoList_KLB"
        Me.VideoList_KLB.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.ProfessionalSystem
        Me.VideoList_KLB.ScrollAlwaysVisible = True
        Me.VideoList_KLB.Size = New System.Drawing.Size(233, 125)
        Me.VideoList_KLB.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.VideoList_KLB.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.VideoList_KLB.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.VideoList_KLB.StateCommon.Item.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.VideoList_KLB.StateCommon.Item.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.VideoList_KLB.TabIndex = 17
        '
        'CAB
        '
        Me.CAB.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CAB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CAB.Location = New System.Drawing.Point(233, 25)
        Me.CAB.Margin = New System.Windows.Forms.Padding(0)
        Me.CAB.Name = "CAB"
        Me.CAB.SelectedAviFile = Nothing
        Me.CAB.Size = New System.Drawing.Size(167, 125)
        Me.CAB.TabIndex = 18
        '
        'CameraDirectoryPanelVideos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Controls.Add(Me.CAB)
        Me.Controls.Add(Me.VideosList_KLB)
        Me.Controls.Add(Me.HeaderKG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraDirectoryPanelVideos"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.HeaderKG.Panel.ResumeLayout(False)
        Me.HeaderKG.Panel.PerformLayout()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderKG.ResumeLayout(False)
        Me.HeaderTS.ResumeLayout(False)
        Me.HeaderTS.PerformLayout()
        Me.CMS_FilterVideos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VideosList_KLB As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents HeaderTSL_VideosCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HeaderTSB_ExportVideo As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSB_OpenVideo As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_Update As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_FilterVideos As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CMS_FilterVideos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_FAV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_FUV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_FSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_FDV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderTSS0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VideoList_KLB As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents CAB As CamerasWCL.CameraAviBox

End Class
