<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraInfosPanelConnection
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
        Me.KTB_HUA = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_HUA_BSA_Reset = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KL5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_RT = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_RT_Right = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KTB_RT_Left = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_SCG = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_SCG_Right = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KTB_SCG_Left = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KTB_PU = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_PU_Right = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KTB_PU_Left = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KTB_PC = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_PC_Right = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KTB_PC_Left = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSL_Title = New System.Windows.Forms.ToolStripLabel()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'KTB_HUA
        '
        Me.KTB_HUA.AllowButtonSpecToolTips = True
        Me.KTB_HUA.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.KTB_HUA_BSA_Reset})
        Me.KTB_HUA.Location = New System.Drawing.Point(172, 123)
        Me.KTB_HUA.Name = "KTB_HUA"
        Me.KTB_HUA.Size = New System.Drawing.Size(223, 21)
        Me.KTB_HUA.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_HUA.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_HUA.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_HUA.TabIndex = 5
        '
        'KTB_HUA_BSA_Reset
        '
        Me.KTB_HUA_BSA_Reset.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_HUA_BSA_Reset.ToolTipBody = "Reset"
        Me.KTB_HUA_BSA_Reset.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Close
        Me.KTB_HUA_BSA_Reset.UniqueName = "FE0A2DB8156040608882DC62A353A6AB"
        '
        'KL5
        '
        Me.KL5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL5.Location = New System.Drawing.Point(3, 123)
        Me.KL5.Name = "KL5"
        Me.KL5.Size = New System.Drawing.Size(105, 20)
        Me.KL5.TabIndex = 15
        Me.KL5.Values.Text = "Http User Agent"
        '
        'KL4
        '
        Me.KL4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL4.Location = New System.Drawing.Point(3, 100)
        Me.KL4.Name = "KL4"
        Me.KL4.Size = New System.Drawing.Size(105, 20)
        Me.KL4.TabIndex = 14
        Me.KL4.Values.Text = "Prevent Caching"
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL3.Location = New System.Drawing.Point(3, 77)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(83, 20)
        Me.KL3.TabIndex = 13
        Me.KL3.Values.Text = "Proxy Usage"
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL2.Location = New System.Drawing.Point(3, 54)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(171, 20)
        Me.KL2.TabIndex = 12
        Me.KL2.Values.Text = "Separate Connection Group"
        '
        'KTB_RT
        '
        Me.KTB_RT.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.KTB_RT_Right, Me.KTB_RT_Left})
        Me.KTB_RT.Location = New System.Drawing.Point(172, 31)
        Me.KTB_RT.Name = "KTB_RT"
        Me.KTB_RT.ReadOnly = True
        Me.KTB_RT.Size = New System.Drawing.Size(223, 21)
        Me.KTB_RT.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_RT.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_RT.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_RT.TabIndex = 1
        '
        'KTB_RT_Right
        '
        Me.KTB_RT_Right.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.KTB_RT_Right.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_RT_Right.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Next
        Me.KTB_RT_Right.UniqueName = "5B115235C68A441629AFAFB330138352"
        '
        'KTB_RT_Left
        '
        Me.KTB_RT_Left.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.KTB_RT_Left.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_RT_Left.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Previous
        Me.KTB_RT_Left.UniqueName = "FFD0173C1A23436DADAF01584AE59603"
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(3, 31)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(109, 20)
        Me.KL1.TabIndex = 10
        Me.KL1.Values.Text = "Request Timeout"
        '
        'KTB_SCG
        '
        Me.KTB_SCG.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.KTB_SCG_Right, Me.KTB_SCG_Left})
        Me.KTB_SCG.Location = New System.Drawing.Point(172, 54)
        Me.KTB_SCG.Name = "KTB_SCG"
        Me.KTB_SCG.ReadOnly = True
        Me.KTB_SCG.Size = New System.Drawing.Size(223, 21)
        Me.KTB_SCG.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_SCG.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_SCG.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_SCG.TabIndex = 2
        '
        'KTB_SCG_Right
        '
        Me.KTB_SCG_Right.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.KTB_SCG_Right.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_SCG_Right.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Next
        Me.KTB_SCG_Right.UniqueName = "5B115235C68A441629AFAFB330138352"
        '
        'KTB_SCG_Left
        '
        Me.KTB_SCG_Left.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.KTB_SCG_Left.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_SCG_Left.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Previous
        Me.KTB_SCG_Left.UniqueName = "FFD0173C1A23436DADAF01584AE59603"
        '
        'KTB_PU
        '
        Me.KTB_PU.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.KTB_PU_Right, Me.KTB_PU_Left})
        Me.KTB_PU.Location = New System.Drawing.Point(172, 77)
        Me.KTB_PU.Name = "KTB_PU"
        Me.KTB_PU.ReadOnly = True
        Me.KTB_PU.Size = New System.Drawing.Size(223, 21)
        Me.KTB_PU.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_PU.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_PU.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_PU.TabIndex = 3
        '
        'KTB_PU_Right
        '
        Me.KTB_PU_Right.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.KTB_PU_Right.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_PU_Right.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Next
        Me.KTB_PU_Right.UniqueName = "5B115235C68A441629AFAFB330138352"
        '
        'KTB_PU_Left
        '
        Me.KTB_PU_Left.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.KTB_PU_Left.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_PU_Left.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Previous
        Me.KTB_PU_Left.UniqueName = "FFD0173C1A23436DADAF01584AE59603"
        '
        'KTB_PC
        '
        Me.KTB_PC.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.KTB_PC_Right, Me.KTB_PC_Left})
        Me.KTB_PC.Location = New System.Drawing.Point(172, 100)
        Me.KTB_PC.Name = "KTB_PC"
        Me.KTB_PC.ReadOnly = True
        Me.KTB_PC.Size = New System.Drawing.Size(223, 21)
        Me.KTB_PC.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_PC.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_PC.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_PC.TabIndex = 4
        '
        'KTB_PC_Right
        '
        Me.KTB_PC_Right.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.KTB_PC_Right.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_PC_Right.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Next
        Me.KTB_PC_Right.UniqueName = "5B115235C68A441629AFAFB330138352"
        '
        'KTB_PC_Left
        '
        Me.KTB_PC_Left.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.KTB_PC_Left.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.KTB_PC_Left.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Previous
        Me.KTB_PC_Left.UniqueName = "FFD0173C1A23436DADAF01584AE59603"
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
        Me.HeaderTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTSL_Title})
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
        Me.HeaderTSL_Title.Size = New System.Drawing.Size(76, 19)
        Me.HeaderTSL_Title.Text = "Http Options"
        '
        'CameraInfosPanelConnection
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.HeaderKG)
        Me.Controls.Add(Me.KTB_PC)
        Me.Controls.Add(Me.KTB_PU)
        Me.Controls.Add(Me.KTB_SCG)
        Me.Controls.Add(Me.KTB_HUA)
        Me.Controls.Add(Me.KL5)
        Me.Controls.Add(Me.KL4)
        Me.Controls.Add(Me.KL3)
        Me.Controls.Add(Me.KL2)
        Me.Controls.Add(Me.KTB_RT)
        Me.Controls.Add(Me.KL1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraInfosPanelConnection"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.HeaderKG.Panel.ResumeLayout(False)
        Me.HeaderKG.Panel.PerformLayout()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderKG.ResumeLayout(False)
        Me.HeaderTS.ResumeLayout(False)
        Me.HeaderTS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KTB_HUA As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_RT As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_HUA_BSA_Reset As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KTB_RT_Right As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KTB_RT_Left As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KTB_SCG As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_SCG_Right As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KTB_SCG_Left As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KTB_PU As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_PU_Right As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KTB_PU_Left As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KTB_PC As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_PC_Right As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KTB_PC_Left As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSL_Title As System.Windows.Forms.ToolStripLabel

End Class
