<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebCameraInfosPanel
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
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_CamURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_CamName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_UserName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_Password = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_CamId = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.SuspendLayout()
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL1.Location = New System.Drawing.Point(3, 4)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(81, 20)
        Me.KL1.TabIndex = 0
        Me.KL1.Values.Text = "Camera URL"
        '
        'KL4
        '
        Me.KL4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL4.Location = New System.Drawing.Point(3, 73)
        Me.KL4.Name = "KL4"
        Me.KL4.Size = New System.Drawing.Size(74, 20)
        Me.KL4.TabIndex = 1
        Me.KL4.Values.Text = "User Name"
        '
        'KL5
        '
        Me.KL5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL5.Location = New System.Drawing.Point(3, 96)
        Me.KL5.Name = "KL5"
        Me.KL5.Size = New System.Drawing.Size(66, 20)
        Me.KL5.TabIndex = 2
        Me.KL5.Values.Text = "Password"
        '
        'KTB_CamURL
        '
        Me.KTB_CamURL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_CamURL.Location = New System.Drawing.Point(99, 4)
        Me.KTB_CamURL.Name = "KTB_CamURL"
        Me.KTB_CamURL.Size = New System.Drawing.Size(238, 20)
        Me.KTB_CamURL.TabIndex = 0
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL2.Location = New System.Drawing.Point(3, 27)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(92, 20)
        Me.KL2.TabIndex = 4
        Me.KL2.Values.Text = "Camera Name"
        '
        'KTB_CamName
        '
        Me.KTB_CamName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_CamName.Location = New System.Drawing.Point(99, 27)
        Me.KTB_CamName.Name = "KTB_CamName"
        Me.KTB_CamName.Size = New System.Drawing.Size(238, 20)
        Me.KTB_CamName.TabIndex = 1
        '
        'KTB_UserName
        '
        Me.KTB_UserName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_UserName.Location = New System.Drawing.Point(99, 73)
        Me.KTB_UserName.Name = "KTB_UserName"
        Me.KTB_UserName.Size = New System.Drawing.Size(238, 20)
        Me.KTB_UserName.TabIndex = 3
        '
        'KTB_Password
        '
        Me.KTB_Password.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_Password.Location = New System.Drawing.Point(99, 96)
        Me.KTB_Password.Name = "KTB_Password"
        Me.KTB_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.KTB_Password.Size = New System.Drawing.Size(238, 20)
        Me.KTB_Password.TabIndex = 4
        Me.KTB_Password.UseSystemPasswordChar = True
        '
        'KTB_CamId
        '
        Me.KTB_CamId.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_CamId.Location = New System.Drawing.Point(99, 50)
        Me.KTB_CamId.Name = "KTB_CamId"
        Me.KTB_CamId.ReadOnly = True
        Me.KTB_CamId.Size = New System.Drawing.Size(238, 20)
        Me.KTB_CamId.TabIndex = 2
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL3.Location = New System.Drawing.Point(3, 50)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(69, 20)
        Me.KL3.TabIndex = 8
        Me.KL3.Values.Text = "Camera Id"
        '
        'WebCameraInfosPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Controls.Add(Me.KTB_CamId)
        Me.Controls.Add(Me.KL3)
        Me.Controls.Add(Me.KTB_Password)
        Me.Controls.Add(Me.KTB_UserName)
        Me.Controls.Add(Me.KTB_CamName)
        Me.Controls.Add(Me.KL2)
        Me.Controls.Add(Me.KTB_CamURL)
        Me.Controls.Add(Me.KL5)
        Me.Controls.Add(Me.KL4)
        Me.Controls.Add(Me.KL1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "WebCameraInfosPanel"
        Me.Size = New System.Drawing.Size(340, 120)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
Friend WithEvents KL4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
Friend WithEvents KL5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
Friend WithEvents KTB_CamURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
Friend WithEvents KTB_CamName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
Friend WithEvents KTB_UserName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
Friend WithEvents KTB_Password As ComponentFactory.Krypton.Toolkit.KryptonTextBox
Friend WithEvents KTB_CamId As ComponentFactory.Krypton.Toolkit.KryptonTextBox
Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel

End Class
