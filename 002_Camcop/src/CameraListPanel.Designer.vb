<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraListPanel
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
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSB_Add = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HeaderTSMI_AddLocal = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderTSMI_AddJpeg = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderTSMI_AddMjpeg = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderTSB_Remove = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS0 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSB_Update = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSL_CameraType = New System.Windows.Forms.ToolStripLabel()
        Me.CameraList_KLB = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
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
        Me.HeaderKG.Size = New System.Drawing.Size(340, 25)
        Me.HeaderKG.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.HeaderKG.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom
        Me.HeaderKG.TabIndex = 0
        '
        'HeaderTS
        '
        Me.HeaderTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.HeaderTS.CanOverflow = False
        Me.HeaderTS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HeaderTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTSB_Add, Me.HeaderTSB_Remove, Me.HeaderTSS0, Me.HeaderTSB_Save, Me.HeaderTSB_Update, Me.HeaderTSL_CameraType})
        Me.HeaderTS.Location = New System.Drawing.Point(0, 0)
        Me.HeaderTS.Name = "HeaderTS"
        Me.HeaderTS.Padding = New System.Windows.Forms.Padding(1)
        Me.HeaderTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.HeaderTS.Size = New System.Drawing.Size(340, 24)
        Me.HeaderTS.TabIndex = 0
        '
        'HeaderTSB_Add
        '
        Me.HeaderTSB_Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Add.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTSMI_AddLocal, Me.HeaderTSMI_AddJpeg, Me.HeaderTSMI_AddMjpeg})
        Me.HeaderTSB_Add.Image = My.Resources.Resources.Img_CameraAdd
        Me.HeaderTSB_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Add.Name = "HeaderTSB_Add"
        Me.HeaderTSB_Add.Size = New System.Drawing.Size(29, 19)
        Me.HeaderTSB_Add.ToolTipText = "Add Camera"
        '
        'HeaderTSMI_AddLocal
        '
        Me.HeaderTSMI_AddLocal.Image = My.Resources.Resources.Img_Camera
        Me.HeaderTSMI_AddLocal.Name = "HeaderTSMI_AddLocal"
        Me.HeaderTSMI_AddLocal.Size = New System.Drawing.Size(180, 22)
        Me.HeaderTSMI_AddLocal.Text = "Local Camera"
        '
        'HeaderTSMI_AddJpeg
        '
        Me.HeaderTSMI_AddJpeg.Image = My.Resources.Resources.Img_Webcam
        Me.HeaderTSMI_AddJpeg.Name = "HeaderTSMI_AddJpeg"
        Me.HeaderTSMI_AddJpeg.Size = New System.Drawing.Size(180, 22)
        Me.HeaderTSMI_AddJpeg.Text = "Jpeg Web Camera..."
        '
        'HeaderTSMI_AddMjpeg
        '
        Me.HeaderTSMI_AddMjpeg.Image = My.Resources.Resources.Img_Webcam
        Me.HeaderTSMI_AddMjpeg.Name = "HeaderTSMI_AddMjpeg"
        Me.HeaderTSMI_AddMjpeg.Size = New System.Drawing.Size(180, 22)
        Me.HeaderTSMI_AddMjpeg.Text = "Mjpeg Web Camera..."
        '
        'HeaderTSB_Remove
        '
        Me.HeaderTSB_Remove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Remove.Image = My.Resources.Resources.Img_CameraDelete
        Me.HeaderTSB_Remove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Remove.Name = "HeaderTSB_Remove"
        Me.HeaderTSB_Remove.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Remove.ToolTipText = "Remove Selected Camera"
        '
        'HeaderTSS0
        '
        Me.HeaderTSS0.Name = "HeaderTSS0"
        Me.HeaderTSS0.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_Save
        '
        Me.HeaderTSB_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Save.Image = My.Resources.Resources.Img_Save
        Me.HeaderTSB_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Save.Name = "HeaderTSB_Save"
        Me.HeaderTSB_Save.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Save.ToolTipText = "Save Cameras List"
        '
        'HeaderTSB_Update
        '
        Me.HeaderTSB_Update.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_Update.Image = My.Resources.Resources.Img_Update
        Me.HeaderTSB_Update.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Update.Name = "HeaderTSB_Update"
        Me.HeaderTSB_Update.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Update.ToolTipText = "Reload Saved Cameras List"
        '
        'HeaderTSL_CameraType
        '
        Me.HeaderTSL_CameraType.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSL_CameraType.Name = "HeaderTSL_CameraType"
        Me.HeaderTSL_CameraType.Size = New System.Drawing.Size(0, 19)
        Me.HeaderTSL_CameraType.ToolTipText = "Selected Camera Type"
        '
        'CameraList_KLB
        '
        Me.CameraList_KLB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CameraList_KLB.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.CameraList_KLB.Location = New System.Drawing.Point(0, 25)
        Me.CameraList_KLB.Margin = New System.Windows.Forms.Padding(0)
        Me.CameraList_KLB.Name = "CameraList_KLB"
        Me.CameraList_KLB.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.ProfessionalSystem
        Me.CameraList_KLB.ScrollAlwaysVisible = True
        Me.CameraList_KLB.Size = New System.Drawing.Size(340, 135)
        Me.CameraList_KLB.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.CameraList_KLB.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.CameraList_KLB.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom
        Me.CameraList_KLB.StateCommon.Item.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.CameraList_KLB.StateCommon.Item.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.CameraList_KLB.TabIndex = 1
        '
        'CameraListPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Controls.Add(Me.CameraList_KLB)
        Me.Controls.Add(Me.HeaderKG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraListPanel"
        Me.Size = New System.Drawing.Size(340, 160)
        Me.HeaderKG.Panel.ResumeLayout(False)
        Me.HeaderKG.Panel.PerformLayout()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderKG.ResumeLayout(False)
        Me.HeaderTS.ResumeLayout(False)
        Me.HeaderTS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSB_Add As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents HeaderTSMI_AddLocal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderTSMI_AddJpeg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderTSMI_AddMjpeg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderTSB_Remove As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSB_Update As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSL_CameraType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CameraList_KLB As ComponentFactory.Krypton.Toolkit.KryptonListBox

End Class
