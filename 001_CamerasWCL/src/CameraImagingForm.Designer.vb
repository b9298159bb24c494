<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraImagingForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraImagingForm))
        Me.BSA_Minimize = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.MenuKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.MenuTS = New System.Windows.Forms.ToolStrip()
        Me.MenuTSB_Scheduler = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Close = New System.Windows.Forms.ToolStripButton()
        Me.CIPS = New CamerasWCL.CameraImagingPanelScheduler()
        CType(Me.MenuKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuKG.Panel.SuspendLayout()
        Me.MenuKG.SuspendLayout()
        Me.MenuTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'BSA_Minimize
        '
        Me.BSA_Minimize.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormMin
        Me.BSA_Minimize.UniqueName = "0A06608C280A46979CA4DB8C8F28032F"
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
        Me.MenuKG.TabIndex = 13
        '
        'MenuTS
        '
        Me.MenuTS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.MenuTS.AutoSize = False
        Me.MenuTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MenuTS.CanOverflow = False
        Me.MenuTS.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MenuTS.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MenuTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MenuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTSB_Scheduler, Me.MenuTSB_Close})
        Me.MenuTS.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuTS.Location = New System.Drawing.Point(0, 0)
        Me.MenuTS.Name = "MenuTS"
        Me.MenuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuTS.ShowItemToolTips = False
        Me.MenuTS.Size = New System.Drawing.Size(80, 150)
        Me.MenuTS.Stretch = True
        Me.MenuTS.TabIndex = 0
        '
        'MenuTSB_Scheduler
        '
        Me.MenuTSB_Scheduler.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MenuTSB_Scheduler.CheckOnClick = True
        Me.MenuTSB_Scheduler.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Scheduler.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Scheduler.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Scheduler.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Scheduler.Name = "MenuTSB_Scheduler"
        Me.MenuTSB_Scheduler.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Scheduler.Size = New System.Drawing.Size(76, 21)
        Me.MenuTSB_Scheduler.Text = "&Scheduler"
        Me.MenuTSB_Scheduler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'CIPS
        '
        Me.CIPS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CIPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CIPS.Location = New System.Drawing.Point(80, 0)
        Me.CIPS.Margin = New System.Windows.Forms.Padding(0)
        Me.CIPS.Name = "CIPS"
        Me.CIPS.SelectedCamera = Nothing
        Me.CIPS.Size = New System.Drawing.Size(400, 150)
        Me.CIPS.TabIndex = 14
        '
        'CameraImagingForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_Minimize})
        Me.ClientSize = New System.Drawing.Size(480, 150)
        Me.Controls.Add(Me.CIPS)
        Me.Controls.Add(Me.MenuKG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CameraImagingForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StateCommon.Header.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.StateCommon.Header.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.StateCommon.Header.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StateCommon.Header.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Text = "Imaging"
        Me.MenuKG.Panel.ResumeLayout(False)
        CType(Me.MenuKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuKG.ResumeLayout(False)
        Me.MenuTS.ResumeLayout(False)
        Me.MenuTS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BSA_Minimize As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents MenuKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents MenuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuTSB_Scheduler As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents CIPS As CamerasWCL.CameraImagingPanelScheduler
End Class
