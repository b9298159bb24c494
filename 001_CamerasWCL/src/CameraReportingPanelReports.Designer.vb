<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraReportingPanelReports
    Inherits System.Windows.Forms.UserControl

    'CameraReportingPanelReports overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraReportingPanelReports))
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSL_Title = New System.Windows.Forms.ToolStripLabel()
        Me.HeaderTSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Update = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Filter = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSB_TypeFilter = New System.Windows.Forms.ToolStripSplitButton()
        Me.CMS_TypeFilter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_TypeFilter_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_TypeFilter_Activities = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_TypeFilter_Errors = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderTSB_SourceFilter = New System.Windows.Forms.ToolStripSplitButton()
        Me.CMS_SourceFilter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_SourceFilter_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_SourceFilter_Infos = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_SourceFilter_Device = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_SourceFilter_Imaging = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_SourceFilter_Recording = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_SourceFilter_Watching = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderTSS0 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSL_ItemsCount = New System.Windows.Forms.ToolStripLabel()
        Me.ReportsList_KLB = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.Report_KG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.Report_KTB_Details = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.Report_KTB_Title = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
        Me.CMS_TypeFilter.SuspendLayout()
        Me.CMS_SourceFilter.SuspendLayout()
        CType(Me.Report_KG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Report_KG.Panel.SuspendLayout()
        Me.Report_KG.SuspendLayout()
        Me.SuspendLayout()
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "error")
        Me.IL.Images.SetKeyName(1, "activity")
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
        Me.HeaderKG.TabIndex = 9
        '
        'HeaderTS
        '
        Me.HeaderTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.HeaderTS.CanOverflow = False
        Me.HeaderTS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HeaderTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTSL_Title, Me.HeaderTSB_Save, Me.HeaderTSS3, Me.HeaderTSB_Update, Me.HeaderTSS2, Me.HeaderTSB_Filter, Me.HeaderTSB_TypeFilter, Me.HeaderTSB_SourceFilter, Me.HeaderTSS0, Me.HeaderTSL_ItemsCount})
        Me.HeaderTS.Location = New System.Drawing.Point(0, 0)
        Me.HeaderTS.Name = "HeaderTS"
        Me.HeaderTS.Padding = New System.Windows.Forms.Padding(1)
        Me.HeaderTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.HeaderTS.Size = New System.Drawing.Size(400, 24)
        Me.HeaderTS.TabIndex = 0
        '
        'HeaderTSL_Title
        '
        Me.HeaderTSL_Title.Name = "HeaderTSL_Title"
        Me.HeaderTSL_Title.Size = New System.Drawing.Size(91, 19)
        Me.HeaderTSL_Title.Text = "Camera Reports"
        '
        'HeaderTSB_Save
        '
        Me.HeaderTSB_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Save.Image = My.Resources.Resources.Img_Save
        Me.HeaderTSB_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Save.Name = "HeaderTSB_Save"
        Me.HeaderTSB_Save.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Save.ToolTipText = "Save"
        '
        'HeaderTSS3
        '
        Me.HeaderTSS3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS3.Name = "HeaderTSS3"
        Me.HeaderTSS3.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_Update
        '
        Me.HeaderTSB_Update.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Update.Image = My.Resources.Resources.Img_Update
        Me.HeaderTSB_Update.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Update.Name = "HeaderTSB_Update"
        Me.HeaderTSB_Update.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Update.ToolTipText = "Update"
        '
        'HeaderTSS2
        '
        Me.HeaderTSS2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS2.Name = "HeaderTSS2"
        Me.HeaderTSS2.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_Filter
        '
        Me.HeaderTSB_Filter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Filter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Filter.Image = My.Resources.Resources.Img_Filter
        Me.HeaderTSB_Filter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Filter.Name = "HeaderTSB_Filter"
        Me.HeaderTSB_Filter.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Filter.ToolTipText = "Filter"
        '
        'HeaderTSB_TypeFilter
        '
        Me.HeaderTSB_TypeFilter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_TypeFilter.DropDown = Me.CMS_TypeFilter
        Me.HeaderTSB_TypeFilter.Name = "HeaderTSB_TypeFilter"
        Me.HeaderTSB_TypeFilter.Size = New System.Drawing.Size(49, 19)
        Me.HeaderTSB_TypeFilter.Text = "Type"
        Me.HeaderTSB_TypeFilter.ToolTipText = "Filter By Report Type"
        '
        'CMS_TypeFilter
        '
        Me.CMS_TypeFilter.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CMS_TypeFilter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_TypeFilter_All, Me.CMS_TypeFilter_Activities, Me.CMS_TypeFilter_Errors})
        Me.CMS_TypeFilter.Name = "CMS_SourceFilter"
        Me.CMS_TypeFilter.OwnerItem = Me.HeaderTSB_TypeFilter
        Me.CMS_TypeFilter.ShowImageMargin = False
        Me.CMS_TypeFilter.Size = New System.Drawing.Size(98, 70)
        '
        'CMS_TypeFilter_All
        '
        Me.CMS_TypeFilter_All.Name = "CMS_TypeFilter_All"
        Me.CMS_TypeFilter_All.Size = New System.Drawing.Size(97, 22)
        Me.CMS_TypeFilter_All.Text = "All"
        '
        'CMS_TypeFilter_Activities
        '
        Me.CMS_TypeFilter_Activities.Name = "CMS_TypeFilter_Activities"
        Me.CMS_TypeFilter_Activities.Size = New System.Drawing.Size(97, 22)
        Me.CMS_TypeFilter_Activities.Text = "Activities"
        '
        'CMS_TypeFilter_Errors
        '
        Me.CMS_TypeFilter_Errors.Name = "CMS_TypeFilter_Errors"
        Me.CMS_TypeFilter_Errors.Size = New System.Drawing.Size(97, 22)
        Me.CMS_TypeFilter_Errors.Text = "Errors"
        '
        'HeaderTSB_SourceFilter
        '
        Me.HeaderTSB_SourceFilter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_SourceFilter.DropDown = Me.CMS_SourceFilter
        Me.HeaderTSB_SourceFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_SourceFilter.Name = "HeaderTSB_SourceFilter"
        Me.HeaderTSB_SourceFilter.Size = New System.Drawing.Size(59, 19)
        Me.HeaderTSB_SourceFilter.Text = "Source"
        Me.HeaderTSB_SourceFilter.ToolTipText = "Filter By Report Source"
        '
        'CMS_SourceFilter
        '
        Me.CMS_SourceFilter.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CMS_SourceFilter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_SourceFilter_All, Me.CMS_SourceFilter_Infos, Me.CMS_SourceFilter_Device, Me.CMS_SourceFilter_Imaging, Me.CMS_SourceFilter_Recording, Me.CMS_SourceFilter_Watching})
        Me.CMS_SourceFilter.Name = "CMS_SourceFilter"
        Me.CMS_SourceFilter.OwnerItem = Me.HeaderTSB_SourceFilter
        Me.CMS_SourceFilter.ShowImageMargin = False
        Me.CMS_SourceFilter.Size = New System.Drawing.Size(104, 136)
        '
        'CMS_SourceFilter_All
        '
        Me.CMS_SourceFilter_All.Name = "CMS_SourceFilter_All"
        Me.CMS_SourceFilter_All.Size = New System.Drawing.Size(103, 22)
        Me.CMS_SourceFilter_All.Text = "All"
        '
        'CMS_SourceFilter_Infos
        '
        Me.CMS_SourceFilter_Infos.Name = "CMS_SourceFilter_Infos"
        Me.CMS_SourceFilter_Infos.Size = New System.Drawing.Size(103, 22)
        Me.CMS_SourceFilter_Infos.Text = "Infos"
        '
        'CMS_SourceFilter_Device
        '
        Me.CMS_SourceFilter_Device.Name = "CMS_SourceFilter_Device"
        Me.CMS_SourceFilter_Device.Size = New System.Drawing.Size(103, 22)
        Me.CMS_SourceFilter_Device.Text = "Device"
        '
        'CMS_SourceFilter_Imaging
        '
        Me.CMS_SourceFilter_Imaging.Name = "CMS_SourceFilter_Imaging"
        Me.CMS_SourceFilter_Imaging.Size = New System.Drawing.Size(103, 22)
        Me.CMS_SourceFilter_Imaging.Text = "Imaging"
        '
        'CMS_SourceFilter_Recording
        '
        Me.CMS_SourceFilter_Recording.Name = "CMS_SourceFilter_Recording"
        Me.CMS_SourceFilter_Recording.Size = New System.Drawing.Size(103, 22)
        Me.CMS_SourceFilter_Recording.Text = "Recording"
        '
        'CMS_SourceFilter_Watching
        '
        Me.CMS_SourceFilter_Watching.Name = "CMS_SourceFilter_Watching"
        Me.CMS_SourceFilter_Watching.Size = New System.Drawing.Size(103, 22)
        Me.CMS_SourceFilter_Watching.Text = "Watching"
        '
        'HeaderTSS0
        '
        Me.HeaderTSS0.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS0.Name = "HeaderTSS0"
        Me.HeaderTSS0.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSL_ItemsCount
        '
        Me.HeaderTSL_ItemsCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSL_ItemsCount.Name = "HeaderTSL_ItemsCount"
        Me.HeaderTSL_ItemsCount.Size = New System.Drawing.Size(25, 19)
        Me.HeaderTSL_ItemsCount.Text = "000"
        Me.HeaderTSL_ItemsCount.ToolTipText = "Items Count"
        '
        'ReportsList_KLB
        '
        Me.ReportsList_KLB.Dock = System.Windows.Forms.DockStyle.Left
        Me.ReportsList_KLB.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.ReportsList_KLB.Location = New System.Drawing.Point(0, 25)
        Me.ReportsList_KLB.Margin = New System.Windows.Forms.Padding(0)
        Me.ReportsList_KLB.Name = "ReportsList_KLB"
        Me.ReportsList_KLB.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.ProfessionalSystem
        Me.ReportsList_KLB.ScrollAlwaysVisible = True
        Me.ReportsList_KLB.Size = New System.Drawing.Size(170, 125)
        Me.ReportsList_KLB.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.ReportsList_KLB.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.ReportsList_KLB.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.ReportsList_KLB.TabIndex = 12
        '
        'Report_KG
        '
        Me.Report_KG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Report_KG.Location = New System.Drawing.Point(170, 25)
        Me.Report_KG.Margin = New System.Windows.Forms.Padding(0)
        Me.Report_KG.Name = "Report_KG"
        '
        'Report_KG.Panel
        '
        Me.Report_KG.Panel.Controls.Add(Me.Report_KTB_Details)
        Me.Report_KG.Panel.Controls.Add(Me.Report_KTB_Title)
        Me.Report_KG.Size = New System.Drawing.Size(230, 125)
        Me.Report_KG.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.Report_KG.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.None
        Me.Report_KG.TabIndex = 13
        '
        'Report_KTB_Details
        '
        Me.Report_KTB_Details.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Report_KTB_Details.Location = New System.Drawing.Point(3, 26)
        Me.Report_KTB_Details.Multiline = True
        Me.Report_KTB_Details.Name = "Report_KTB_Details"
        Me.Report_KTB_Details.ReadOnly = True
        Me.Report_KTB_Details.Size = New System.Drawing.Size(224, 95)
        Me.Report_KTB_Details.StateCommon.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.Report_KTB_Details.TabIndex = 15
        '
        'Report_KTB_Title
        '
        Me.Report_KTB_Title.Location = New System.Drawing.Point(3, 3)
        Me.Report_KTB_Title.Name = "Report_KTB_Title"
        Me.Report_KTB_Title.ReadOnly = True
        Me.Report_KTB_Title.Size = New System.Drawing.Size(224, 20)
        Me.Report_KTB_Title.StateCommon.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.Report_KTB_Title.TabIndex = 14
        '
        'CameraReportingPanelReports
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.Report_KG)
        Me.Controls.Add(Me.ReportsList_KLB)
        Me.Controls.Add(Me.HeaderKG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraReportingPanelReports"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.HeaderKG.Panel.ResumeLayout(False)
        Me.HeaderKG.Panel.PerformLayout()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderKG.ResumeLayout(False)
        Me.HeaderTS.ResumeLayout(False)
        Me.HeaderTS.PerformLayout()
        Me.CMS_TypeFilter.ResumeLayout(False)
        Me.CMS_SourceFilter.ResumeLayout(False)
        Me.Report_KG.Panel.ResumeLayout(False)
        Me.Report_KG.Panel.PerformLayout()
        CType(Me.Report_KG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Report_KG.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSL_Title As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HeaderTSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSB_Update As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSB_SourceFilter As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents HeaderTSS2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSS0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSL_ItemsCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HeaderTSS3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_TypeFilter As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CMS_SourceFilter As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_SourceFilter_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_SourceFilter_Infos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_SourceFilter_Device As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_SourceFilter_Imaging As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_SourceFilter_Recording As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_SourceFilter_Watching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_TypeFilter As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_TypeFilter_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_TypeFilter_Activities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_TypeFilter_Errors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderTSB_Filter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReportsList_KLB As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents Report_KG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents Report_KTB_Details As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents Report_KTB_Title As ComponentFactory.Krypton.Toolkit.KryptonTextBox

End Class
