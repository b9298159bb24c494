<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraReportingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraReportingForm))
        Me.MenuKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.MenuTS = New System.Windows.Forms.ToolStrip()
        Me.MenuTSB_Notes = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Reports = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Close = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Update = New System.Windows.Forms.ToolStripButton()
        Me.CRPN = New CamerasWCL.CameraReportingPanelNotes()
        Me.CRPR = New CamerasWCL.CameraReportingPanelReports()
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
        Me.MenuKG.TabIndex = 12
        '
        'MenuTS
        '
        Me.MenuTS.AutoSize = False
        Me.MenuTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MenuTS.CanOverflow = False
        Me.MenuTS.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MenuTS.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MenuTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MenuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTSB_Notes, Me.MenuTSB_Reports, Me.MenuTSB_Close, Me.MenuTSB_Save, Me.MenuTSB_Update})
        Me.MenuTS.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuTS.Location = New System.Drawing.Point(0, 0)
        Me.MenuTS.Name = "MenuTS"
        Me.MenuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuTS.ShowItemToolTips = False
        Me.MenuTS.Size = New System.Drawing.Size(80, 150)
        Me.MenuTS.Stretch = True
        Me.MenuTS.TabIndex = 0
        '
        'MenuTSB_Notes
        '
        Me.MenuTSB_Notes.CheckOnClick = True
        Me.MenuTSB_Notes.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Notes.Image = My.Resources.Resources.Img_Notes
        Me.MenuTSB_Notes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Notes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Notes.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Notes.Name = "MenuTSB_Notes"
        Me.MenuTSB_Notes.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Notes.Size = New System.Drawing.Size(76, 22)
        Me.MenuTSB_Notes.Text = "&Notes"
        Me.MenuTSB_Notes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Reports
        '
        Me.MenuTSB_Reports.CheckOnClick = True
        Me.MenuTSB_Reports.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Reports.Image = My.Resources.Resources.Img_Reports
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
        Me.MenuTSB_Close.Image = My.Resources.Resources.Img_Close
        Me.MenuTSB_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Close.Margin = New System.Windows.Forms.Padding(2)
        Me.MenuTSB_Close.Name = "MenuTSB_Close"
        Me.MenuTSB_Close.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Close.Size = New System.Drawing.Size(74, 22)
        Me.MenuTSB_Close.Text = "&Close"
        Me.MenuTSB_Close.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Save
        '
        Me.MenuTSB_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuTSB_Save.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MenuTSB_Save.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Save.Image = My.Resources.Resources.Img_Save
        Me.MenuTSB_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Save.Margin = New System.Windows.Forms.Padding(2)
        Me.MenuTSB_Save.Name = "MenuTSB_Save"
        Me.MenuTSB_Save.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Save.Size = New System.Drawing.Size(74, 22)
        Me.MenuTSB_Save.Text = "&Save"
        Me.MenuTSB_Save.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Update
        '
        Me.MenuTSB_Update.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuTSB_Update.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MenuTSB_Update.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Update.Image = My.Resources.Resources.Img_Update
        Me.MenuTSB_Update.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Update.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Update.Margin = New System.Windows.Forms.Padding(2)
        Me.MenuTSB_Update.Name = "MenuTSB_Update"
        Me.MenuTSB_Update.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Update.Size = New System.Drawing.Size(74, 22)
        Me.MenuTSB_Update.Text = "&Update"
        Me.MenuTSB_Update.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CRPN
        '
        Me.CRPN.BackColor = System.Drawing.Color.GhostWhite
        Me.CRPN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CRPN.Location = New System.Drawing.Point(80, 0)
        Me.CRPN.Margin = New System.Windows.Forms.Padding(0)
        Me.CRPN.Name = "CRPN"
        Me.CRPN.SelectedCamera = Nothing
        Me.CRPN.Size = New System.Drawing.Size(400, 150)
        Me.CRPN.TabIndex = 13
        '
        'CRPR
        '
        Me.CRPR.BackColor = System.Drawing.Color.GhostWhite
        Me.CRPR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CRPR.Location = New System.Drawing.Point(80, 0)
        Me.CRPR.Margin = New System.Windows.Forms.Padding(0)
        Me.CRPR.Name = "CRPR"
        Me.CRPR.SelectedCamera = Nothing
        Me.CRPR.Size = New System.Drawing.Size(400, 150)
        Me.CRPR.TabIndex = 14
        '
        'BSA_Minimize
        '
        Me.BSA_Minimize.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormMin
        Me.BSA_Minimize.UniqueName = "198BA28E07CD4098F7AA1E35FA029AFD"
        '
        'CameraReportingForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_Minimize})
        Me.ClientSize = New System.Drawing.Size(480, 150)
        Me.Controls.Add(Me.CRPR)
        Me.Controls.Add(Me.CRPN)
        Me.Controls.Add(Me.MenuKG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CameraReportingForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StateCommon.Header.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.StateCommon.Header.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.StateCommon.Header.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StateCommon.Header.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Text = "Camera Reporting"
        Me.MenuKG.Panel.ResumeLayout(False)
        CType(Me.MenuKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuKG.ResumeLayout(False)
        Me.MenuTS.ResumeLayout(False)
        Me.MenuTS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents MenuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuTSB_Notes As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Reports As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Update As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents CRPN As CameraReportingPanelNotes
    Friend WithEvents CRPR As CameraReportingPanelReports
    Friend WithEvents BSA_Minimize As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
End Class
