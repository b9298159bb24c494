<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraDirectoryPanelReports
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
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSL_Title = New System.Windows.Forms.ToolStripLabel()
        Me.HeaderTSB_ExportTo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CMS_ExportTo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_EIF = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_ENF = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_ERF = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSS3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Open = New System.Windows.Forms.ToolStripButton()
        Me.TSS2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Update = New System.Windows.Forms.ToolStripButton()
        Me.TSS1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSL_Size = New System.Windows.Forms.ToolStripLabel()
        Me.TSS0 = New System.Windows.Forms.ToolStripSeparator()
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_InfosFilePath = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_NotesFilePath = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_ReportsFilePath = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_InfosFileSize = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_NotesFileSize = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_ReportsFileSize = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
        Me.CMS_ExportTo.SuspendLayout()
        Me.SuspendLayout()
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
        Me.HeaderKG.TabIndex = 11
        '
        'HeaderTS
        '
        Me.HeaderTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.HeaderTS.CanOverflow = False
        Me.HeaderTS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HeaderTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTSL_Title, Me.HeaderTSB_ExportTo, Me.TSS3, Me.HeaderTSB_Open, Me.TSS2, Me.HeaderTSB_Update, Me.TSS1, Me.HeaderTSL_Size, Me.TSS0})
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
        Me.HeaderTSL_Title.Size = New System.Drawing.Size(83, 19)
        Me.HeaderTSL_Title.Text = "Reports Folder"
        '
        'HeaderTSB_ExportTo
        '
        Me.HeaderTSB_ExportTo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_ExportTo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_ExportTo.DropDown = Me.CMS_ExportTo
        Me.HeaderTSB_ExportTo.Image = My.Resources.Resources.Img_ExportTo
        Me.HeaderTSB_ExportTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_ExportTo.Name = "HeaderTSB_ExportTo"
        Me.HeaderTSB_ExportTo.Size = New System.Drawing.Size(29, 19)
        Me.HeaderTSB_ExportTo.ToolTipText = "Export Selected Report File To..."
        '
        'CMS_ExportTo
        '
        Me.CMS_ExportTo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CMS_ExportTo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_EIF, Me.CMS_ENF, Me.CMS_ERF})
        Me.CMS_ExportTo.Name = "CMS_ExportTo"
        Me.CMS_ExportTo.OwnerItem = Me.HeaderTSB_ExportTo
        Me.CMS_ExportTo.ShowImageMargin = False
        Me.CMS_ExportTo.Size = New System.Drawing.Size(147, 70)
        '
        'CMS_EIF
        '
        Me.CMS_EIF.Name = "CMS_EIF"
        Me.CMS_EIF.Size = New System.Drawing.Size(146, 22)
        Me.CMS_EIF.Text = "Export Infos File"
        '
        'CMS_ENF
        '
        Me.CMS_ENF.Name = "CMS_ENF"
        Me.CMS_ENF.Size = New System.Drawing.Size(146, 22)
        Me.CMS_ENF.Text = "Export Notes File"
        '
        'CMS_ERF
        '
        Me.CMS_ERF.Name = "CMS_ERF"
        Me.CMS_ERF.Size = New System.Drawing.Size(146, 22)
        Me.CMS_ERF.Text = "Export Reports File"
        '
        'TSS3
        '
        Me.TSS3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSS3.Name = "TSS3"
        Me.TSS3.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_Open
        '
        Me.HeaderTSB_Open.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Open.Image = My.Resources.Resources.Img_OpenFolder
        Me.HeaderTSB_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Open.Name = "HeaderTSB_Open"
        Me.HeaderTSB_Open.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Open.ToolTipText = "Open Reports Folder"
        '
        'TSS2
        '
        Me.TSS2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSS2.Name = "TSS2"
        Me.TSS2.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_Update
        '
        Me.HeaderTSB_Update.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Update.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Update.Image = My.Resources.Resources.Img_Update
        Me.HeaderTSB_Update.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Update.Name = "HeaderTSB_Update"
        Me.HeaderTSB_Update.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Update.Text = "Update"
        Me.HeaderTSB_Update.ToolTipText = "Update Reports Folder Infos"
        '
        'TSS1
        '
        Me.TSS1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSS1.Name = "TSS1"
        Me.TSS1.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSL_Size
        '
        Me.HeaderTSL_Size.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSL_Size.Name = "HeaderTSL_Size"
        Me.HeaderTSL_Size.Size = New System.Drawing.Size(13, 19)
        Me.HeaderTSL_Size.Text = "0"
        Me.HeaderTSL_Size.ToolTipText = "Reports Folder Size"
        '
        'TSS0
        '
        Me.TSS0.Name = "TSS0"
        Me.TSS0.Size = New System.Drawing.Size(6, 22)
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(3, 27)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(63, 20)
        Me.KL1.TabIndex = 12
        Me.KL1.Values.Text = "Infos File"
        '
        'KL_InfosFilePath
        '
        Me.KL_InfosFilePath.Location = New System.Drawing.Point(3, 47)
        Me.KL_InfosFilePath.Name = "KL_InfosFilePath"
        Me.KL_InfosFilePath.Size = New System.Drawing.Size(20, 20)
        Me.KL_InfosFilePath.TabIndex = 13
        Me.KL_InfosFilePath.Values.Text = "//"
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL2.Location = New System.Drawing.Point(3, 67)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(68, 20)
        Me.KL2.TabIndex = 14
        Me.KL2.Values.Text = "Notes File"
        '
        'KL_NotesFilePath
        '
        Me.KL_NotesFilePath.Location = New System.Drawing.Point(3, 87)
        Me.KL_NotesFilePath.Name = "KL_NotesFilePath"
        Me.KL_NotesFilePath.Size = New System.Drawing.Size(20, 20)
        Me.KL_NotesFilePath.TabIndex = 15
        Me.KL_NotesFilePath.Values.Text = "//"
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL3.Location = New System.Drawing.Point(3, 107)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(79, 20)
        Me.KL3.TabIndex = 16
        Me.KL3.Values.Text = "Reports File"
        '
        'KL_ReportsFilePath
        '
        Me.KL_ReportsFilePath.Location = New System.Drawing.Point(3, 127)
        Me.KL_ReportsFilePath.Name = "KL_ReportsFilePath"
        Me.KL_ReportsFilePath.Size = New System.Drawing.Size(20, 20)
        Me.KL_ReportsFilePath.TabIndex = 17
        Me.KL_ReportsFilePath.Values.Text = "//"
        '
        'KL_InfosFileSize
        '
        Me.KL_InfosFileSize.Location = New System.Drawing.Point(88, 28)
        Me.KL_InfosFileSize.Name = "KL_InfosFileSize"
        Me.KL_InfosFileSize.Size = New System.Drawing.Size(17, 20)
        Me.KL_InfosFileSize.TabIndex = 19
        Me.KL_InfosFileSize.Values.Text = "0"
        '
        'KL_NotesFileSize
        '
        Me.KL_NotesFileSize.Location = New System.Drawing.Point(88, 67)
        Me.KL_NotesFileSize.Name = "KL_NotesFileSize"
        Me.KL_NotesFileSize.Size = New System.Drawing.Size(17, 20)
        Me.KL_NotesFileSize.TabIndex = 20
        Me.KL_NotesFileSize.Values.Text = "0"
        '
        'KL_ReportsFileSize
        '
        Me.KL_ReportsFileSize.Location = New System.Drawing.Point(88, 107)
        Me.KL_ReportsFileSize.Name = "KL_ReportsFileSize"
        Me.KL_ReportsFileSize.Size = New System.Drawing.Size(17, 20)
        Me.KL_ReportsFileSize.TabIndex = 21
        Me.KL_ReportsFileSize.Values.Text = "0"
        '
        'CameraDirectoryPanelReports
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Controls.Add(Me.KL_ReportsFileSize)
        Me.Controls.Add(Me.KL_NotesFileSize)
        Me.Controls.Add(Me.KL_InfosFileSize)
        Me.Controls.Add(Me.KL_ReportsFilePath)
        Me.Controls.Add(Me.KL3)
        Me.Controls.Add(Me.KL_NotesFilePath)
        Me.Controls.Add(Me.KL2)
        Me.Controls.Add(Me.KL_InfosFilePath)
        Me.Controls.Add(Me.KL1)
        Me.Controls.Add(Me.HeaderKG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraDirectoryPanelReports"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.HeaderKG.Panel.ResumeLayout(False)
        Me.HeaderKG.Panel.PerformLayout()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderKG.ResumeLayout(False)
        Me.HeaderTS.ResumeLayout(False)
        Me.HeaderTS.PerformLayout()
        Me.CMS_ExportTo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSL_Title As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HeaderTSL_Size As System.Windows.Forms.ToolStripLabel
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_InfosFilePath As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_NotesFilePath As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_ReportsFilePath As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_InfosFileSize As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_NotesFileSize As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_ReportsFileSize As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents HeaderTSB_Update As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSS1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents HeaderTSB_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSS2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSS3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_ExportTo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_EIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_ENF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_ERF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderTSB_ExportTo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSS0 As System.Windows.Forms.ToolStripSeparator
End Class
