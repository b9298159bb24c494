<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraInfosPanelLogin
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
        Me.KTB_Password = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_UserName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_ShowPassword = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KCB_ForceBasicAuthentication = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSL_Title = New System.Windows.Forms.ToolStripLabel()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'KTB_Password
        '
        Me.KTB_Password.Location = New System.Drawing.Point(103, 56)
        Me.KTB_Password.Name = "KTB_Password"
        Me.KTB_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.KTB_Password.Size = New System.Drawing.Size(292, 20)
        Me.KTB_Password.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_Password.TabIndex = 2
        Me.KTB_Password.UseSystemPasswordChar = True
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PlainPanel
        Me.KL2.Location = New System.Drawing.Point(3, 56)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(66, 20)
        Me.KL2.TabIndex = 9
        Me.KL2.Values.Text = "Password"
        '
        'KTB_UserName
        '
        Me.KTB_UserName.Location = New System.Drawing.Point(103, 31)
        Me.KTB_UserName.Name = "KTB_UserName"
        Me.KTB_UserName.Size = New System.Drawing.Size(292, 20)
        Me.KTB_UserName.StateDisabled.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.KTB_UserName.TabIndex = 1
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PlainPanel
        Me.KL1.Location = New System.Drawing.Point(3, 31)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(74, 20)
        Me.KL1.TabIndex = 7
        Me.KL1.Values.Text = "User Name"
        '
        'KCB_ShowPassword
        '
        Me.KCB_ShowPassword.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PlainControl
        Me.KCB_ShowPassword.Location = New System.Drawing.Point(103, 84)
        Me.KCB_ShowPassword.Name = "KCB_ShowPassword"
        Me.KCB_ShowPassword.Size = New System.Drawing.Size(108, 20)
        Me.KCB_ShowPassword.TabIndex = 3
        Me.KCB_ShowPassword.Text = "Show Password"
        Me.KCB_ShowPassword.Values.Text = "Show Password"
        '
        'KCB_ForceBasicAuthentication
        '
        Me.KCB_ForceBasicAuthentication.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PlainControl
        Me.KCB_ForceBasicAuthentication.Location = New System.Drawing.Point(103, 111)
        Me.KCB_ForceBasicAuthentication.Name = "KCB_ForceBasicAuthentication"
        Me.KCB_ForceBasicAuthentication.Size = New System.Drawing.Size(168, 20)
        Me.KCB_ForceBasicAuthentication.TabIndex = 4
        Me.KCB_ForceBasicAuthentication.Text = "Force Basic Authentication"
        Me.KCB_ForceBasicAuthentication.Values.Text = "Force Basic Authentication"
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
        Me.HeaderKG.TabIndex = 13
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
        Me.HeaderTSL_Title.Size = New System.Drawing.Size(82, 19)
        Me.HeaderTSL_Title.Text = "Login Options"
        '
        'CameraInfosPanelLogin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.HeaderKG)
        Me.Controls.Add(Me.KCB_ForceBasicAuthentication)
        Me.Controls.Add(Me.KCB_ShowPassword)
        Me.Controls.Add(Me.KTB_Password)
        Me.Controls.Add(Me.KL2)
        Me.Controls.Add(Me.KTB_UserName)
        Me.Controls.Add(Me.KL1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraInfosPanelLogin"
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
    Friend WithEvents KTB_Password As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_UserName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_ShowPassword As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KCB_ForceBasicAuthentication As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSL_Title As System.Windows.Forms.ToolStripLabel
End Class
