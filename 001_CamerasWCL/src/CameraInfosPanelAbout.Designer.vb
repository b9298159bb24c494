<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraInfosPanelAbout
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_CamName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_CamId = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_CamType = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_DevName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_DevId = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSL_Title = New System.Windows.Forms.ToolStripLabel()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(3, 31)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(92, 20)
        Me.KL1.TabIndex = 0
        Me.KL1.Values.Text = "Camera Name"
        '
        'KTB_CamName
        '
        Me.KTB_CamName.Location = New System.Drawing.Point(103, 31)
        Me.KTB_CamName.Name = "KTB_CamName"
        Me.KTB_CamName.Size = New System.Drawing.Size(292, 20)
        Me.KTB_CamName.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_CamName.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_CamName.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_CamName.TabIndex = 1
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL2.Location = New System.Drawing.Point(3, 54)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(69, 20)
        Me.KL2.TabIndex = 2
        Me.KL2.Values.Text = "Camera Id"
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL3.Location = New System.Drawing.Point(3, 77)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(86, 20)
        Me.KL3.TabIndex = 3
        Me.KL3.Values.Text = "Camera Type"
        '
        'KL4
        '
        Me.KL4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL4.Location = New System.Drawing.Point(3, 100)
        Me.KL4.Name = "KL4"
        Me.KL4.Size = New System.Drawing.Size(87, 20)
        Me.KL4.TabIndex = 4
        Me.KL4.Values.Text = "Device Name"
        '
        'KL5
        '
        Me.KL5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL5.Location = New System.Drawing.Point(3, 123)
        Me.KL5.Name = "KL5"
        Me.KL5.Size = New System.Drawing.Size(64, 20)
        Me.KL5.TabIndex = 5
        Me.KL5.Values.Text = "Device Id"
        '
        'KTB_CamId
        '
        Me.KTB_CamId.Enabled = False
        Me.KTB_CamId.Location = New System.Drawing.Point(103, 54)
        Me.KTB_CamId.Name = "KTB_CamId"
        Me.KTB_CamId.Size = New System.Drawing.Size(292, 20)
        Me.KTB_CamId.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_CamId.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_CamId.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_CamId.TabIndex = 2
        '
        'KTB_CamType
        '
        Me.KTB_CamType.Enabled = False
        Me.KTB_CamType.Location = New System.Drawing.Point(103, 77)
        Me.KTB_CamType.Name = "KTB_CamType"
        Me.KTB_CamType.Size = New System.Drawing.Size(292, 20)
        Me.KTB_CamType.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_CamType.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_CamType.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_CamType.TabIndex = 3
        '
        'KTB_DevName
        '
        Me.KTB_DevName.Enabled = False
        Me.KTB_DevName.Location = New System.Drawing.Point(103, 100)
        Me.KTB_DevName.Name = "KTB_DevName"
        Me.KTB_DevName.Size = New System.Drawing.Size(292, 20)
        Me.KTB_DevName.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_DevName.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_DevName.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_DevName.TabIndex = 4
        '
        'KTB_DevId
        '
        Me.KTB_DevId.Location = New System.Drawing.Point(103, 123)
        Me.KTB_DevId.Name = "KTB_DevId"
        Me.KTB_DevId.Size = New System.Drawing.Size(292, 20)
        Me.KTB_DevId.StateCommon.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_DevId.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_DevId.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_DevId.TabIndex = 5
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
        Me.HeaderKG.TabIndex = 14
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
        Me.HeaderTSL_Title.Size = New System.Drawing.Size(40, 19)
        Me.HeaderTSL_Title.Text = "About"
        '
        'CameraInfosPanelAbout
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.HeaderKG)
        Me.Controls.Add(Me.KTB_DevId)
        Me.Controls.Add(Me.KTB_DevName)
        Me.Controls.Add(Me.KTB_CamType)
        Me.Controls.Add(Me.KTB_CamId)
        Me.Controls.Add(Me.KL5)
        Me.Controls.Add(Me.KL4)
        Me.Controls.Add(Me.KL3)
        Me.Controls.Add(Me.KL2)
        Me.Controls.Add(Me.KTB_CamName)
        Me.Controls.Add(Me.KL1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraInfosPanelAbout"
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
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_CamName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_CamId As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_CamType As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_DevName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_DevId As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSL_Title As System.Windows.Forms.ToolStripLabel

End Class
