<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamcopForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamcopForm))
        Me.BSA_Shutdown = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.BSA_About = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.CP = New CamerasWCL.CameraPanel()
        Me.CHP = New Camcop.CamcopHomePanel()
        Me.SuspendLayout()
        '
        'BSA_Shutdown
        '
        Me.BSA_Shutdown.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSA_Shutdown.Image = My.Resources.Resources.Img_Shutdown
        Me.BSA_Shutdown.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.BSA_Shutdown.ToolTipTitle = "Shutdown Camera"
        Me.BSA_Shutdown.UniqueName = "E08A231D3FB141C89CA6893D71FEBE70"
        '
        'BSA_About
        '
        Me.BSA_About.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSA_About.Image = My.Resources.Resources.Img_About
        Me.BSA_About.ToolTipTitle = "About Camcop"
        Me.BSA_About.UniqueName = "71614C41EE0E459DA89FF52976C5575B"
        '
        'CP
        '
        Me.CP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CP.HeaderBarVisible = True
        Me.CP.Location = New System.Drawing.Point(0, 0)
        Me.CP.Margin = New System.Windows.Forms.Padding(0)
        Me.CP.MinimumSize = New System.Drawing.Size(560, 368)
        Me.CP.Name = "CP"
        Me.CP.SelectedCamera = Nothing
        Me.CP.Size = New System.Drawing.Size(560, 368)
        Me.CP.TabIndex = 1
        '
        'CHP
        '
        Me.CHP.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CHP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHP.Location = New System.Drawing.Point(0, 0)
        Me.CHP.Margin = New System.Windows.Forms.Padding(0)
        Me.CHP.Name = "CHP"
        Me.CHP.Size = New System.Drawing.Size(560, 368)
        Me.CHP.TabIndex = 0
        '
        'CamcopForm
        '
        Me.AllowButtonSpecToolTips = true
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_Shutdown, Me.BSA_About})
        Me.ClientSize = New System.Drawing.Size(560, 368)
        Me.Controls.Add(Me.CHP)
        Me.Controls.Add(Me.CP)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MinimumSize = New System.Drawing.Size(576, 406)
        Me.Name = "CamcopForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StateCommon.Back.Color1 = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StateCommon.Back.Color2 = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right),ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.StateCommon.Border.Rounding = 0
        Me.StateCommon.Border.Width = 1
        Me.StateCommon.Header.Back.Color1 = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StateCommon.Header.Back.Color2 = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StateCommon.Header.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.StateCommon.Header.Border.Draw = ComponentFactory.Krypton.Toolkit.InheritBool.[True]
        Me.StateCommon.Header.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right),ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.StateCommon.Header.Content.LongText.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.StateCommon.Header.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.StateCommon.Header.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.Header.Content.ShortText.Color1 = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 10!)
        Me.StateCommon.Header.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StateCommon.Header.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.OverlayHeaders = ComponentFactory.Krypton.Toolkit.InheritBool.[True]
        Me.Text = "Camcop"
        Me.TextExtra = ""
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents BSA_Shutdown As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents BSA_About As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents CHP As CamcopHomePanel
    Friend WithEvents CP As CamerasWCL.CameraPanel

End Class
