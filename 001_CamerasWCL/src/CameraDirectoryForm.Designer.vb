<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraDirectoryForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraDirectoryForm))
        Me.MenuKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.MenuTS = New System.Windows.Forms.ToolStrip()
        Me.MenuTSB_Images = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Videos = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Reports = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Close = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Update = New System.Windows.Forms.ToolStripButton()
        Me.CDPR = New CamerasWCL.CameraDirectoryPanelReports()
        Me.CDPV = New CamerasWCL.CameraDirectoryPanelVideos()
        Me.CDPI = New CamerasWCL.CameraDirectoryPanelImages()
        Me.BSA_Minimize = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        CType(Me.MenuKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuKG.Panel.SuspendLayout()
        Me.MenuKG.SuspendLayout()
        Me.MenuTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuKG
        '
        Me.MenuKG.Dock = System.Windows.Forms.DockStyle.Left
        Me.MenuKG.Location = New System.Drawing.Point(0, 0)
        Me.MenuKG.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuKG.Name = "MenuKG"
        '
        'MenuKG.Panel
        '
        Me.MenuKG.Panel.Controls.Add(Me.MenuTS)
        Me.MenuKG.Size = New System.Drawing.Size(80, 150)
        Me.MenuKG.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.MenuKG.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.MenuKG.TabIndex = 11
        '
        'MenuTS
        '
        Me.MenuTS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuTS.AutoSize = False
        Me.MenuTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MenuTS.CanOverflow = False
        Me.MenuTS.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MenuTS.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MenuTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MenuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTSB_Images, Me.MenuTSB_Videos, Me.MenuTSB_Reports, Me.MenuTSB_Close, Me.MenuTSB_Update})
        Me.MenuTS.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuTS.Location = New System.Drawing.Point(0, 0)
        Me.MenuTS.Name = "MenuTS"
        Me.MenuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuTS.ShowItemToolTips = False
        Me.MenuTS.Size = New System.Drawing.Size(80, 150)
        Me.MenuTS.Stretch = True
        Me.MenuTS.TabIndex = 0
        '
        'MenuTSB_Images
        '
        Me.MenuTSB_Images.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MenuTSB_Images.CheckOnClick = True
        Me.MenuTSB_Images.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Images.Image = Global.CamerasWCL.My.Resources.Resources.Img_DirImages
        Me.MenuTSB_Images.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Images.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Images.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Images.Name = "MenuTSB_Images"
        Me.MenuTSB_Images.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Images.Size = New System.Drawing.Size(76, 22)
        Me.MenuTSB_Images.Text = "&Images"
        Me.MenuTSB_Images.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Videos
        '
        Me.MenuTSB_Videos.CheckOnClick = True
        Me.MenuTSB_Videos.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Videos.Image = Global.CamerasWCL.My.Resources.Resources.Img_DirVideos
        Me.MenuTSB_Videos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Videos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Videos.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Videos.Name = "MenuTSB_Videos"
        Me.MenuTSB_Videos.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Videos.Size = New System.Drawing.Size(76, 22)
        Me.MenuTSB_Videos.Text = "&Videos"
        Me.MenuTSB_Videos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Reports
        '
        Me.MenuTSB_Reports.CheckOnClick = True
        Me.MenuTSB_Reports.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Reports.Image = Global.CamerasWCL.My.Resources.Resources.Img_DirReports
        Me.MenuTSB_Reports.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Reports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Reports.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Reports.Name = "MenuTSB_Reports"
        Me.MenuTSB_Reports.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Reports.Size = New System.Drawing.Size(76, 22)
        Me.MenuTSB_Reports.Text = "&Reports"
        Me.MenuTSB_Reports.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Close
        '
        Me.MenuTSB_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuTSB_Close.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MenuTSB_Close.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Close.Image = Global.CamerasWCL.My.Resources.Resources.Img_Close
        Me.MenuTSB_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Close.Margin = New System.Windows.Forms.Padding(2)
        Me.MenuTSB_Close.Name = "MenuTSB_Close"
        Me.MenuTSB_Close.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Close.Size = New System.Drawing.Size(74, 22)
        Me.MenuTSB_Close.Text = "&Close"
        Me.MenuTSB_Close.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Update
        '
        Me.MenuTSB_Update.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuTSB_Update.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MenuTSB_Update.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Update.Image = Global.CamerasWCL.My.Resources.Resources.Img_Update
        Me.MenuTSB_Update.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Update.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Update.Margin = New System.Windows.Forms.Padding(2)
        Me.MenuTSB_Update.Name = "MenuTSB_Update"
        Me.MenuTSB_Update.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Update.Size = New System.Drawing.Size(74, 22)
        Me.MenuTSB_Update.Text = "&Update"
        Me.MenuTSB_Update.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CDPR
        '
        Me.CDPR.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CDPR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CDPR.Location = New System.Drawing.Point(80, 0)
        Me.CDPR.Margin = New System.Windows.Forms.Padding(0)
        Me.CDPR.Name = "CDPR"
        Me.CDPR.SelectedCamera = Nothing
        Me.CDPR.Size = New System.Drawing.Size(400, 150)
        Me.CDPR.TabIndex = 14
        '
        'CDPV
        '
        Me.CDPV.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CDPV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CDPV.Location = New System.Drawing.Point(80, 0)
        Me.CDPV.Margin = New System.Windows.Forms.Padding(0)
        Me.CDPV.Name = "CDPV"
        Me.CDPV.SelectedCamera = Nothing
        Me.CDPV.Size = New System.Drawing.Size(400, 150)
        Me.CDPV.TabIndex = 13
        '
        'CDPI
        '
        Me.CDPI.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CDPI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CDPI.Location = New System.Drawing.Point(80, 0)
        Me.CDPI.Margin = New System.Windows.Forms.Padding(0)
        Me.CDPI.Name = "CDPI"
        Me.CDPI.SelectedCamera = Nothing
        Me.CDPI.Size = New System.Drawing.Size(400, 150)
        Me.CDPI.TabIndex = 12
        '
        'BSA_Minimize
        '
        Me.BSA_Minimize.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormMin
        Me.BSA_Minimize.UniqueName = "2748C65CB2CD43802D89CD761BE66982"
        '
        'CameraDirectoryForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_Minimize})
        Me.ClientSize = New System.Drawing.Size(480, 150)
        Me.Controls.Add(Me.CDPR)
        Me.Controls.Add(Me.CDPV)
        Me.Controls.Add(Me.CDPI)
        Me.Controls.Add(Me.MenuKG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CameraDirectoryForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StateCommon.Header.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.StateCommon.Header.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.StateCommon.Header.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StateCommon.Header.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Text = "Camera Directory"
        Me.TextExtra = "(Size)"
        Me.MenuKG.Panel.ResumeLayout(False)
        CType(Me.MenuKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuKG.ResumeLayout(False)
        Me.MenuTS.ResumeLayout(False)
        Me.MenuTS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents MenuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuTSB_Images As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Videos As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Reports As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents CDPI As CamerasWCL.CameraDirectoryPanelImages
    Friend WithEvents CDPV As CamerasWCL.CameraDirectoryPanelVideos
    Friend WithEvents CDPR As CamerasWCL.CameraDirectoryPanelReports
    Friend WithEvents MenuTSB_Update As System.Windows.Forms.ToolStripButton
    Friend WithEvents BSA_Minimize As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
End Class
