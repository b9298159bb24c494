<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraInfosForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraInfosForm))
        Me.MenuKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.MenuTS = New System.Windows.Forms.ToolStrip()
        Me.MenuTSB_About = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Login = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Http = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Cancel = New System.Windows.Forms.ToolStripButton()
        Me.MenuTSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.CIPC = New CameraInfosPanelConnection()
        Me.CIPL = New CameraInfosPanelLogin()
        Me.CIPA = New CameraInfosPanelAbout()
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
        Me.MenuKG.TabIndex = 10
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
        Me.MenuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTSB_About, Me.MenuTSB_Login, Me.MenuTSB_Http, Me.MenuTSB_Cancel, Me.MenuTSB_Save})
        Me.MenuTS.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuTS.Location = New System.Drawing.Point(0, 0)
        Me.MenuTS.Name = "MenuTS"
        Me.MenuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuTS.ShowItemToolTips = False
        Me.MenuTS.Size = New System.Drawing.Size(80, 150)
        Me.MenuTS.Stretch = True
        Me.MenuTS.TabIndex = 0
        '
        'MenuTSB_About
        '
        Me.MenuTSB_About.CheckOnClick = True
        Me.MenuTSB_About.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_About.Image = My.Resources.Resources.Img_About
        Me.MenuTSB_About.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_About.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_About.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_About.Name = "MenuTSB_About"
        Me.MenuTSB_About.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_About.Size = New System.Drawing.Size(76, 22)
        Me.MenuTSB_About.Text = "&About"
        Me.MenuTSB_About.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Login
        '
        Me.MenuTSB_Login.CheckOnClick = True
        Me.MenuTSB_Login.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Login.Image = My.Resources.Resources.Img_Login
        Me.MenuTSB_Login.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Login.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Login.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Login.Name = "MenuTSB_Login"
        Me.MenuTSB_Login.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Login.Size = New System.Drawing.Size(76, 22)
        Me.MenuTSB_Login.Text = "&Login"
        Me.MenuTSB_Login.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Http
        '
        Me.MenuTSB_Http.CheckOnClick = True
        Me.MenuTSB_Http.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Http.Image = My.Resources.Resources.Img_Http
        Me.MenuTSB_Http.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Http.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Http.Margin = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Http.Name = "MenuTSB_Http"
        Me.MenuTSB_Http.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Http.Size = New System.Drawing.Size(76, 22)
        Me.MenuTSB_Http.Text = "&Http"
        Me.MenuTSB_Http.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuTSB_Cancel
        '
        Me.MenuTSB_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuTSB_Cancel.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MenuTSB_Cancel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.MenuTSB_Cancel.Image = My.Resources.Resources.Img_Cancel
        Me.MenuTSB_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuTSB_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuTSB_Cancel.Margin = New System.Windows.Forms.Padding(2)
        Me.MenuTSB_Cancel.Name = "MenuTSB_Cancel"
        Me.MenuTSB_Cancel.Padding = New System.Windows.Forms.Padding(1)
        Me.MenuTSB_Cancel.Size = New System.Drawing.Size(74, 22)
        Me.MenuTSB_Cancel.Text = "&Cancel"
        Me.MenuTSB_Cancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'CIPC
        '
        Me.CIPC.BackColor = System.Drawing.Color.GhostWhite
        Me.CIPC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CIPC.Location = New System.Drawing.Point(80, 0)
        Me.CIPC.Margin = New System.Windows.Forms.Padding(0)
        Me.CIPC.Name = "CIPC"
        Me.CIPC.SelectedCamera = Nothing
        Me.CIPC.Size = New System.Drawing.Size(400, 150)
        Me.CIPC.TabIndex = 11
        '
        'CIPL
        '
        Me.CIPL.BackColor = System.Drawing.Color.GhostWhite
        Me.CIPL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CIPL.Location = New System.Drawing.Point(80, 0)
        Me.CIPL.Margin = New System.Windows.Forms.Padding(0)
        Me.CIPL.Name = "CIPL"
        Me.CIPL.SelectedCamera = Nothing
        Me.CIPL.Size = New System.Drawing.Size(400, 150)
        Me.CIPL.TabIndex = 12
        '
        'CIPA
        '
        Me.CIPA.BackColor = System.Drawing.Color.GhostWhite
        Me.CIPA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CIPA.Location = New System.Drawing.Point(80, 0)
        Me.CIPA.Margin = New System.Windows.Forms.Padding(0)
        Me.CIPA.Name = "CIPA"
        Me.CIPA.SelectedCamera = Nothing
        Me.CIPA.Size = New System.Drawing.Size(400, 150)
        Me.CIPA.TabIndex = 13
        '
        'BSA_Minimize
        '
        Me.BSA_Minimize.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormMin
        Me.BSA_Minimize.UniqueName = "A715988BB66E40011CB36AF9CF6E7AC8"
        '
        'CameraInfosForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_Minimize})
        Me.ClientSize = New System.Drawing.Size(480, 150)
        Me.Controls.Add(Me.CIPA)
        Me.Controls.Add(Me.CIPL)
        Me.Controls.Add(Me.CIPC)
        Me.Controls.Add(Me.MenuKG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CameraInfosForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StateCommon.Header.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.StateCommon.Header.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.StateCommon.Header.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StateCommon.Header.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Text = "Camera Infos"
        Me.TextExtra = "(Camera Id)"
        Me.MenuKG.Panel.ResumeLayout(False)
        CType(Me.MenuKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuKG.ResumeLayout(False)
        Me.MenuTS.ResumeLayout(False)
        Me.MenuTS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents MenuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuTSB_About As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Login As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Http As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuTSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents CIPC As CameraInfosPanelConnection
    Friend WithEvents CIPL As CameraInfosPanelLogin
    Friend WithEvents CIPA As CameraInfosPanelAbout
    Friend WithEvents BSA_Minimize As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
End Class
