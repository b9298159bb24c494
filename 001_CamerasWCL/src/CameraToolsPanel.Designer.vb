<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraToolsPanel
    Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container()
        Me.MenuKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.MenuTS = New System.Windows.Forms.ToolStrip()
        Me.MenuTSB_Device = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DeviceCMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeviceTSMI_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceTSMI_Restart = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceTSMI_Stop = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSS4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeviceTSMI_LFS = New System.Windows.Forms.ToolStripMenuItem()
        Me.LFS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeviceTSMI_WFS = New System.Windows.Forms.ToolStripMenuItem()
        Me.WFS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_CIF = New System.Windows.Forms.ToolStripMenuItem()
        Me.CIF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_CIF0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_CIF1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_CIF2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_CIF3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_CIF4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_CIF5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_CIF6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_CIF7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_CIF8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA = New System.Windows.Forms.ToolStripMenuItem()
        Me.VGA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_VGA0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_VGA11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSS5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeviceTSMI_VideoProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSS0 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuTSB_TakeAShot = New System.Windows.Forms.ToolStripButton()
        Me.TSS1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuTSB_StartRecord = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_CancelRecord = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_StopRecord = New System.Windows.Forms.ToolStripButton()
        Me.TSS2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuTSB_Infos = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Directory = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Reporting = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Imaging = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Recording = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Watching = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSL_CameraTime = New System.Windows.Forms.ToolStripLabel()
        Me.MenuTSL_FrameSize = New System.Windows.Forms.ToolStripLabel()
        Me.MenuTSL_FrameRate = New System.Windows.Forms.ToolStripLabel()
        Me.TSS3 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.MenuKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuKG.Panel.SuspendLayout()
        Me.MenuKG.SuspendLayout()
        Me.MenuTS.SuspendLayout()
        Me.DeviceCMS.SuspendLayout()
        Me.WFS.SuspendLayout()
        Me.CIF.SuspendLayout()
        Me.VGA.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuKG
        '
        Me.MenuKG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuKG.Location = New System.Drawing.Point(0, 0)
        Me.MenuKG.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuKG.Name = "MenuKG"
        '
        'MenuKG.Panel
        '
        Me.MenuKG.Panel.Controls.Add(Me.MenuTS)
        Me.MenuKG.Size = New System.Drawing.Size(80, 320)
        Me.MenuKG.StateCommon.Back.Color1 = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuKG.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.MenuKG.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.MenuKG.TabIndex = 0
        '
        'MenuTS
        '
        Me.MenuTS.AutoSize = False
        Me.MenuTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MenuTS.CanOverflow = False
        Me.MenuTS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MenuTS.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MenuTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MenuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTSB_Device, Me.TSS0, Me.MenuTSB_TakeAShot, Me.TSS1, Me.MenuTSB_StartRecord, Me.MenuTSB_CancelRecord, Me.MenuTSB_StopRecord, Me.TSS2, Me.MenuTSB_Infos, Me.MenuTSB_Directory, Me.MenuTSB_Reporting, Me.MenuTSB_Imaging, Me.MenuTSB_Recording, Me.MenuTSB_Watching, Me.MenuTSL_CameraTime, Me.MenuTSL_FrameSize, Me.MenuTSL_FrameRate, Me.TSS3})
        Me.MenuTS.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuTS.Location = New System.Drawing.Point(0, 0)
        Me.MenuTS.Name = "MenuTS"
        Me.MenuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuTS.ShowItemToolTips = False
        Me.MenuTS.Size = New System.Drawing.Size(79, 318)
        Me.MenuTS.Stretch = True
        Me.MenuTS.TabIndex = 0
        '
        'MenuTSB_Device
        '
        Me.MenuTSB_Device.DropDown = Me.DeviceCMS
        Me.MenuTSB_Device.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Device.Image = My.Resources.Resources.Img_Device
        Me.MenuTSB_Device.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Device.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Device.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.MenuTSB_Device.Name = "MenuTSB_Device"
        Me.MenuTSB_Device.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Device.Size = New System.Drawing.Size(75, 22)
        Me.MenuTSB_Device.Text = "Device"
        Me.MenuTSB_Device.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DeviceCMS
        '
        Me.DeviceCMS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeviceCMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeviceTSMI_Start, Me.DeviceTSMI_Restart, Me.DeviceTSMI_Stop, Me.TSS4, Me.DeviceTSMI_LFS, Me.DeviceTSMI_WFS, Me.TSS5, Me.DeviceTSMI_VideoProperties})
        Me.DeviceCMS.Name = "MenuTSB_DeviceCMS"
        Me.DeviceCMS.OwnerItem = Me.MenuTSB_Device
        Me.DeviceCMS.Size = New System.Drawing.Size(161, 148)
        '
        'DeviceTSMI_Start
        '
        Me.DeviceTSMI_Start.Image = My.Resources.Resources.Img_Start
        Me.DeviceTSMI_Start.Name = "DeviceTSMI_Start"
        Me.DeviceTSMI_Start.Size = New System.Drawing.Size(160, 22)
        Me.DeviceTSMI_Start.Text = "Start"
        '
        'DeviceTSMI_Restart
        '
        Me.DeviceTSMI_Restart.Image = My.Resources.Resources.Img_Restart
        Me.DeviceTSMI_Restart.Name = "DeviceTSMI_Restart"
        Me.DeviceTSMI_Restart.Size = New System.Drawing.Size(160, 22)
        Me.DeviceTSMI_Restart.Text = "Restart"
        '
        'DeviceTSMI_Stop
        '
        Me.DeviceTSMI_Stop.Image = My.Resources.Resources.Img_Stop
        Me.DeviceTSMI_Stop.Name = "DeviceTSMI_Stop"
        Me.DeviceTSMI_Stop.Size = New System.Drawing.Size(160, 22)
        Me.DeviceTSMI_Stop.Text = "Stop"
        '
        'TSS4
        '
        Me.TSS4.Name = "TSS4"
        Me.TSS4.Size = New System.Drawing.Size(157, 6)
        '
        'DeviceTSMI_LFS
        '
        Me.DeviceTSMI_LFS.DropDown = Me.LFS
        Me.DeviceTSMI_LFS.Image = My.Resources.Resources.Img_FrameSize
        Me.DeviceTSMI_LFS.Name = "DeviceTSMI_LFS"
        Me.DeviceTSMI_LFS.Size = New System.Drawing.Size(160, 22)
        Me.DeviceTSMI_LFS.Text = "Frame Size"
        '
        'LFS
        '
        Me.LFS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LFS.Name = "MenuTSB_DeviceCMS"
        Me.LFS.OwnerItem = Me.DeviceTSMI_LFS
        Me.LFS.ShowImageMargin = False
        Me.LFS.Size = New System.Drawing.Size(36, 4)
        '
        'DeviceTSMI_WFS
        '
        Me.DeviceTSMI_WFS.DropDown = Me.WFS
        Me.DeviceTSMI_WFS.Image = My.Resources.Resources.Img_FrameSize
        Me.DeviceTSMI_WFS.Name = "DeviceTSMI_WFS"
        Me.DeviceTSMI_WFS.Size = New System.Drawing.Size(160, 22)
        Me.DeviceTSMI_WFS.Text = "Frame Size"
        '
        'WFS
        '
        Me.WFS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.WFS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_CIF, Me.TSMI_VGA})
        Me.WFS.Name = "MenuTSB_DeviceCMS"
        Me.WFS.OwnerItem = Me.DeviceTSMI_WFS
        Me.WFS.ShowImageMargin = False
        Me.WFS.Size = New System.Drawing.Size(87, 48)
        '
        'TSMI_CIF
        '
        Me.TSMI_CIF.DropDown = Me.CIF
        Me.TSMI_CIF.Name = "TSMI_CIF"
        Me.TSMI_CIF.Size = New System.Drawing.Size(86, 22)
        Me.TSMI_CIF.Text = "CIF/SIF"
        '
        'CIF
        '
        Me.CIF.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CIF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_CIF0, Me.TSMI_CIF1, Me.TSMI_CIF2, Me.TSMI_CIF3, Me.TSMI_CIF4, Me.TSMI_CIF5, Me.TSMI_CIF6, Me.TSMI_CIF7, Me.TSMI_CIF8})
        Me.CIF.Name = "MenuTSB_DeviceCMS"
        Me.CIF.OwnerItem = Me.TSMI_CIF
        Me.CIF.ShowImageMargin = False
        Me.CIF.Size = New System.Drawing.Size(167, 202)
        '
        'TSMI_CIF0
        '
        Me.TSMI_CIF0.Name = "TSMI_CIF0"
        Me.TSMI_CIF0.ShortcutKeyDisplayString = "SQCIF"
        Me.TSMI_CIF0.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF0.Text = "128 x 96"
        '
        'TSMI_CIF1
        '
        Me.TSMI_CIF1.Name = "TSMI_CIF1"
        Me.TSMI_CIF1.ShortcutKeyDisplayString = "QCIF"
        Me.TSMI_CIF1.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF1.Text = "176 x 144"
        '
        'TSMI_CIF2
        '
        Me.TSMI_CIF2.Name = "TSMI_CIF2"
        Me.TSMI_CIF2.ShortcutKeyDisplayString = "SCIF"
        Me.TSMI_CIF2.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF2.Text = "256 x 192"
        '
        'TSMI_CIF3
        '
        Me.TSMI_CIF3.Name = "TSMI_CIF3"
        Me.TSMI_CIF3.ShortcutKeyDisplayString = "SIF(525)"
        Me.TSMI_CIF3.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF3.Text = "352 x 240"
        '
        'TSMI_CIF4
        '
        Me.TSMI_CIF4.Name = "TSMI_CIF4"
        Me.TSMI_CIF4.ShortcutKeyDisplayString = "CIF/SIF(625)"
        Me.TSMI_CIF4.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF4.Text = "352 x 288"
        '
        'TSMI_CIF5
        '
        Me.TSMI_CIF5.Name = "TSMI_CIF5"
        Me.TSMI_CIF5.ShortcutKeyDisplayString = "DCIF"
        Me.TSMI_CIF5.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF5.Text = "528 x 384"
        '
        'TSMI_CIF6
        '
        Me.TSMI_CIF6.Name = "TSMI_CIF6"
        Me.TSMI_CIF6.ShortcutKeyDisplayString = "4SIF(525)"
        Me.TSMI_CIF6.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF6.Text = "704 x 480"
        '
        'TSMI_CIF7
        '
        Me.TSMI_CIF7.Name = "TSMI_CIF7"
        Me.TSMI_CIF7.ShortcutKeyDisplayString = "4CIF/4SIF"
        Me.TSMI_CIF7.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF7.Text = "704 x 576"
        '
        'TSMI_CIF8
        '
        Me.TSMI_CIF8.Name = "TSMI_CIF8"
        Me.TSMI_CIF8.ShortcutKeyDisplayString = "16CIF"
        Me.TSMI_CIF8.Size = New System.Drawing.Size(166, 22)
        Me.TSMI_CIF8.Text = "1408 x 1152"
        '
        'TSMI_VGA
        '
        Me.TSMI_VGA.DropDown = Me.VGA
        Me.TSMI_VGA.Name = "TSMI_VGA"
        Me.TSMI_VGA.Size = New System.Drawing.Size(86, 22)
        Me.TSMI_VGA.Text = "VGA"
        '
        'VGA
        '
        Me.VGA.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VGA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_VGA0, Me.TSMI_VGA1, Me.TSMI_VGA2, Me.TSMI_VGA3, Me.TSMI_VGA4, Me.TSMI_VGA5, Me.TSMI_VGA6, Me.TSMI_VGA7, Me.TSMI_VGA8, Me.TSMI_VGA9, Me.TSMI_VGA10, Me.TSMI_VGA11})
        Me.VGA.Name = "MenuTSB_DeviceCMS"
        Me.VGA.OwnerItem = Me.TSMI_VGA
        Me.VGA.ShowImageMargin = False
        Me.VGA.Size = New System.Drawing.Size(150, 268)
        '
        'TSMI_VGA0
        '
        Me.TSMI_VGA0.Name = "TSMI_VGA0"
        Me.TSMI_VGA0.ShortcutKeyDisplayString = "QQVGA"
        Me.TSMI_VGA0.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA0.Text = "160 x 120"
        '
        'TSMI_VGA1
        '
        Me.TSMI_VGA1.Name = "TSMI_VGA1"
        Me.TSMI_VGA1.ShortcutKeyDisplayString = "HQVGA"
        Me.TSMI_VGA1.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA1.Text = "240 x 160"
        '
        'TSMI_VGA2
        '
        Me.TSMI_VGA2.Name = "TSMI_VGA2"
        Me.TSMI_VGA2.ShortcutKeyDisplayString = "QVGA"
        Me.TSMI_VGA2.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA2.Text = "320 x 240"
        '
        'TSMI_VGA3
        '
        Me.TSMI_VGA3.Name = "TSMI_VGA3"
        Me.TSMI_VGA3.ShortcutKeyDisplayString = "WQVGA"
        Me.TSMI_VGA3.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA3.Text = "400 x 240"
        '
        'TSMI_VGA4
        '
        Me.TSMI_VGA4.Name = "TSMI_VGA4"
        Me.TSMI_VGA4.ShortcutKeyDisplayString = "HVGA"
        Me.TSMI_VGA4.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA4.Text = "480 x 320"
        '
        'TSMI_VGA5
        '
        Me.TSMI_VGA5.Name = "TSMI_VGA5"
        Me.TSMI_VGA5.ShortcutKeyDisplayString = "VGA"
        Me.TSMI_VGA5.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA5.Text = "640 x 480"
        '
        'TSMI_VGA6
        '
        Me.TSMI_VGA6.Name = "TSMI_VGA6"
        Me.TSMI_VGA6.ShortcutKeyDisplayString = "WVGA"
        Me.TSMI_VGA6.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA6.Text = "800 x 480"
        '
        'TSMI_VGA7
        '
        Me.TSMI_VGA7.Name = "TSMI_VGA7"
        Me.TSMI_VGA7.ShortcutKeyDisplayString = "FWVGA"
        Me.TSMI_VGA7.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA7.Text = "854 x 480"
        '
        'TSMI_VGA8
        '
        Me.TSMI_VGA8.Name = "TSMI_VGA8"
        Me.TSMI_VGA8.ShortcutKeyDisplayString = "SVGA"
        Me.TSMI_VGA8.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA8.Text = "800 x 600"
        '
        'TSMI_VGA9
        '
        Me.TSMI_VGA9.Name = "TSMI_VGA9"
        Me.TSMI_VGA9.ShortcutKeyDisplayString = "DVGA"
        Me.TSMI_VGA9.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA9.Text = "960 x 640"
        '
        'TSMI_VGA10
        '
        Me.TSMI_VGA10.Name = "TSMI_VGA10"
        Me.TSMI_VGA10.ShortcutKeyDisplayString = "WSVGA"
        Me.TSMI_VGA10.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA10.Text = "1024 x 576"
        '
        'TSMI_VGA11
        '
        Me.TSMI_VGA11.Name = "TSMI_VGA11"
        Me.TSMI_VGA11.ShortcutKeyDisplayString = "WSVGA"
        Me.TSMI_VGA11.Size = New System.Drawing.Size(149, 22)
        Me.TSMI_VGA11.Text = "1024 x 600"
        '
        'TSS5
        '
        Me.TSS5.Name = "TSS5"
        Me.TSS5.Size = New System.Drawing.Size(157, 6)
        '
        'DeviceTSMI_VideoProperties
        '
        Me.DeviceTSMI_VideoProperties.Image = My.Resources.Resources.Img_VideoProperties
        Me.DeviceTSMI_VideoProperties.Name = "DeviceTSMI_VideoProperties"
        Me.DeviceTSMI_VideoProperties.Size = New System.Drawing.Size(160, 22)
        Me.DeviceTSMI_VideoProperties.Text = "Video Properties"
        '
        'TSS0
        '
        Me.TSS0.Name = "TSS0"
        Me.TSS0.Size = New System.Drawing.Size(77, 6)
        '
        'MenuTSB_TakeAShot
        '
        Me.MenuTSB_TakeAShot.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_TakeAShot.Image = My.Resources.Resources.Img_TakeAShot
        Me.MenuTSB_TakeAShot.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_TakeAShot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_TakeAShot.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.MenuTSB_TakeAShot.Name = "MenuTSB_TakeAShot"
        Me.MenuTSB_TakeAShot.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_TakeAShot.Size = New System.Drawing.Size(75, 22)
        Me.MenuTSB_TakeAShot.Text = "Shoot"
        Me.MenuTSB_TakeAShot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSS1
        '
        Me.TSS1.Name = "TSS1"
        Me.TSS1.Size = New System.Drawing.Size(77, 6)
        '
        'MenuTSB_StartRecord
        '
        Me.MenuTSB_StartRecord.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_StartRecord.Image = My.Resources.Resources.Img_StartRecord
        Me.MenuTSB_StartRecord.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_StartRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_StartRecord.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.MenuTSB_StartRecord.Name = "MenuTSB_StartRecord"
        Me.MenuTSB_StartRecord.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_StartRecord.Size = New System.Drawing.Size(75, 22)
        Me.MenuTSB_StartRecord.Text = "Record"
        Me.MenuTSB_StartRecord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_CancelRecord
        '
        Me.MenuTSB_CancelRecord.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_CancelRecord.Image = My.Resources.Resources.Img_Cancel
        Me.MenuTSB_CancelRecord.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_CancelRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_CancelRecord.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.MenuTSB_CancelRecord.Name = "MenuTSB_CancelRecord"
        Me.MenuTSB_CancelRecord.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_CancelRecord.Size = New System.Drawing.Size(75, 22)
        Me.MenuTSB_CancelRecord.Text = "Cancel"
        Me.MenuTSB_CancelRecord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_StopRecord
        '
        Me.MenuTSB_StopRecord.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_StopRecord.Image = My.Resources.Resources.Img_StopRecord
        Me.MenuTSB_StopRecord.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_StopRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_StopRecord.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.MenuTSB_StopRecord.Name = "MenuTSB_StopRecord"
        Me.MenuTSB_StopRecord.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_StopRecord.Size = New System.Drawing.Size(75, 22)
        Me.MenuTSB_StopRecord.Text = "Stop"
        Me.MenuTSB_StopRecord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSS2
        '
        Me.TSS2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TSS2.Name = "TSS2"
        Me.TSS2.Size = New System.Drawing.Size(77, 6)
        '
        'MenuTSB_Infos
        '
        Me.MenuTSB_Infos.BackColor = System.Drawing.Color.Lavender
        Me.MenuTSB_Infos.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Infos.Image = My.Resources.Resources.Img_Infos
        Me.MenuTSB_Infos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Infos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Infos.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuTSB_Infos.Name = "MenuTSB_Infos"
        Me.MenuTSB_Infos.Size = New System.Drawing.Size(77, 20)
        Me.MenuTSB_Infos.Text = "Infos"
        Me.MenuTSB_Infos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Directory
        '
        Me.MenuTSB_Directory.BackColor = System.Drawing.Color.Lavender
        Me.MenuTSB_Directory.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Directory.Image = My.Resources.Resources.Img_Directory
        Me.MenuTSB_Directory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Directory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Directory.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuTSB_Directory.Name = "MenuTSB_Directory"
        Me.MenuTSB_Directory.Size = New System.Drawing.Size(77, 20)
        Me.MenuTSB_Directory.Text = "Directory"
        Me.MenuTSB_Directory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Reporting
        '
        Me.MenuTSB_Reporting.BackColor = System.Drawing.Color.Lavender
        Me.MenuTSB_Reporting.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Reporting.Image = My.Resources.Resources.Img_Reporting
        Me.MenuTSB_Reporting.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Reporting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Reporting.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuTSB_Reporting.Name = "MenuTSB_Reporting"
        Me.MenuTSB_Reporting.Size = New System.Drawing.Size(77, 20)
        Me.MenuTSB_Reporting.Text = "Reporting"
        Me.MenuTSB_Reporting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Imaging
        '
        Me.MenuTSB_Imaging.BackColor = System.Drawing.Color.Lavender
        Me.MenuTSB_Imaging.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Imaging.Image = My.Resources.Resources.Img_Imaging
        Me.MenuTSB_Imaging.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Imaging.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Imaging.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuTSB_Imaging.Name = "MenuTSB_Imaging"
        Me.MenuTSB_Imaging.Size = New System.Drawing.Size(77, 20)
        Me.MenuTSB_Imaging.Text = "Imaging"
        Me.MenuTSB_Imaging.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Recording
        '
        Me.MenuTSB_Recording.BackColor = System.Drawing.Color.Lavender
        Me.MenuTSB_Recording.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Recording.Image = My.Resources.Resources.Img_Recording
        Me.MenuTSB_Recording.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Recording.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Recording.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuTSB_Recording.Name = "MenuTSB_Recording"
        Me.MenuTSB_Recording.Size = New System.Drawing.Size(77, 20)
        Me.MenuTSB_Recording.Text = "Recording"
        Me.MenuTSB_Recording.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Watching
        '
        Me.MenuTSB_Watching.BackColor = System.Drawing.Color.Lavender
        Me.MenuTSB_Watching.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Watching.Image = My.Resources.Resources.Img_Eye
        Me.MenuTSB_Watching.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Watching.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Watching.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuTSB_Watching.Name = "MenuTSB_Watching"
        Me.MenuTSB_Watching.Size = New System.Drawing.Size(77, 20)
        Me.MenuTSB_Watching.Text = "Watching"
        Me.MenuTSB_Watching.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSL_CameraTime
        '
        Me.MenuTSL_CameraTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuTSL_CameraTime.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSL_CameraTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MenuTSL_CameraTime.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSL_CameraTime.Name = "MenuTSL_CameraTime"
        Me.MenuTSL_CameraTime.Size = New System.Drawing.Size(75, 15)
        Me.MenuTSL_CameraTime.Text = "00:00:00"
        Me.MenuTSL_CameraTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSL_FrameSize
        '
        Me.MenuTSL_FrameSize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuTSL_FrameSize.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSL_FrameSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MenuTSL_FrameSize.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSL_FrameSize.Name = "MenuTSL_FrameSize"
        Me.MenuTSL_FrameSize.Size = New System.Drawing.Size(75, 15)
        Me.MenuTSL_FrameSize.Text = "000 x 000"
        Me.MenuTSL_FrameSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSL_FrameRate
        '
        Me.MenuTSL_FrameRate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuTSL_FrameRate.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSL_FrameRate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MenuTSL_FrameRate.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSL_FrameRate.Name = "MenuTSL_FrameRate"
        Me.MenuTSL_FrameRate.Size = New System.Drawing.Size(75, 15)
        Me.MenuTSL_FrameRate.Text = "0,00"
        Me.MenuTSL_FrameRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSS3
        '
        Me.TSS3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TSS3.Name = "TSS3"
        Me.TSS3.Size = New System.Drawing.Size(77, 6)
        '
        'CameraToolsPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.MenuKG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(80, 320)
        Me.Name = "CameraToolsPanel"
        Me.Size = New System.Drawing.Size(80, 320)
        Me.MenuKG.Panel.ResumeLayout(False)
        CType(Me.MenuKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuKG.ResumeLayout(False)
        Me.MenuTS.ResumeLayout(False)
        Me.MenuTS.PerformLayout()
        Me.DeviceCMS.ResumeLayout(False)
        Me.WFS.ResumeLayout(False)
        Me.CIF.ResumeLayout(False)
        Me.VGA.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents MenuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuTSB_Recording As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Imaging As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Device As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuTSB_Infos As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Watching As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Directory As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Reporting As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSS0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSS2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuTSB_TakeAShot As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSS1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuTSB_StartRecord As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_StopRecord As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeviceCMS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeviceTSMI_Start As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeviceTSMI_Restart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeviceTSMI_Stop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSS4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeviceTSMI_WFS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSS5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeviceTSMI_VideoProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeviceTSMI_LFS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LFS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VGA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_VGA0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CIF As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_CIF0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_CIF1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_CIF2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_CIF3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_CIF4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WFS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_CIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_VGA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_CIF5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_CIF6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_CIF7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_CIF8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTSB_CancelRecord As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSL_CameraTime As System.Windows.Forms.ToolStripLabel
    Friend WithEvents MenuTSL_FrameSize As System.Windows.Forms.ToolStripLabel
    Friend WithEvents MenuTSL_FrameRate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSS3 As System.Windows.Forms.ToolStripSeparator

End Class
