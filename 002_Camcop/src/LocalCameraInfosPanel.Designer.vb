<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocalCameraInfosPanel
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
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_CamName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_CamId = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_DevId = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KTB_DevName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.SuspendLayout()
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(3, 3)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(92, 20)
        Me.KL1.TabIndex = 0
        Me.KL1.Values.Text = "Camera Name"
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL2.Location = New System.Drawing.Point(3, 26)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(69, 20)
        Me.KL2.TabIndex = 1
        Me.KL2.Values.Text = "Camera Id"
        '
        'KL4
        '
        Me.KL4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL4.Location = New System.Drawing.Point(3, 72)
        Me.KL4.Name = "KL4"
        Me.KL4.Size = New System.Drawing.Size(64, 20)
        Me.KL4.TabIndex = 2
        Me.KL4.Values.Text = "Device Id"
        '
        'KTB_CamName
        '
        Me.KTB_CamName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_CamName.Location = New System.Drawing.Point(101, 3)
        Me.KTB_CamName.Name = "KTB_CamName"
        Me.KTB_CamName.Size = New System.Drawing.Size(236, 20)
        Me.KTB_CamName.TabIndex = 3
        '
        'KTB_CamId
        '
        Me.KTB_CamId.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_CamId.Location = New System.Drawing.Point(101, 26)
        Me.KTB_CamId.Name = "KTB_CamId"
        Me.KTB_CamId.ReadOnly = True
        Me.KTB_CamId.Size = New System.Drawing.Size(236, 20)
        Me.KTB_CamId.TabIndex = 4
        '
        'KTB_DevId
        '
        Me.KTB_DevId.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_DevId.Location = New System.Drawing.Point(101, 72)
        Me.KTB_DevId.Multiline = True
        Me.KTB_DevId.Name = "KTB_DevId"
        Me.KTB_DevId.ReadOnly = True
        Me.KTB_DevId.Size = New System.Drawing.Size(236, 45)
        Me.KTB_DevId.TabIndex = 5
        '
        'KTB_DevName
        '
        Me.KTB_DevName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KTB_DevName.Location = New System.Drawing.Point(101, 49)
        Me.KTB_DevName.Name = "KTB_DevName"
        Me.KTB_DevName.ReadOnly = True
        Me.KTB_DevName.Size = New System.Drawing.Size(236, 20)
        Me.KTB_DevName.TabIndex = 6
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL3.Location = New System.Drawing.Point(3, 49)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(87, 20)
        Me.KL3.TabIndex = 7
        Me.KL3.Values.Text = "Device Name"
        '
        'LocalCameraInfosPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Controls.Add(Me.KL3)
        Me.Controls.Add(Me.KTB_DevName)
        Me.Controls.Add(Me.KTB_DevId)
        Me.Controls.Add(Me.KTB_CamId)
        Me.Controls.Add(Me.KTB_CamName)
        Me.Controls.Add(Me.KL4)
        Me.Controls.Add(Me.KL2)
        Me.Controls.Add(Me.KL1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "LocalCameraInfosPanel"
        Me.Size = New System.Drawing.Size(340, 120)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_CamName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_CamId As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_DevId As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KTB_DevName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel

End Class
