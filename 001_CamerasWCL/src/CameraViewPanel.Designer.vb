<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraViewPanel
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
        Me.KG = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.Back_Panel = New System.Windows.Forms.Panel
        Me.Back_PB = New System.Windows.Forms.PictureBox
        Me.VSP = New AForge.Controls.VideoSourcePlayer
        CType(Me.KG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG.Panel.SuspendLayout()
        Me.KG.SuspendLayout()
        Me.Back_Panel.SuspendLayout()
        CType(Me.Back_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KG
        '
        Me.KG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KG.Location = New System.Drawing.Point(0, 0)
        Me.KG.Margin = New System.Windows.Forms.Padding(0)
        Me.KG.MinimumSize = New System.Drawing.Size(160, 120)
        Me.KG.Name = "KG"
        '
        'KG.Panel
        '
        Me.KG.Panel.Controls.Add(Me.Back_Panel)
        Me.KG.Panel.Controls.Add(Me.VSP)
        Me.KG.Size = New System.Drawing.Size(480, 320)
        Me.KG.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KG.TabIndex = 0
        '
        'Back_Panel
        '
        Me.Back_Panel.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Back_Panel.Controls.Add(Me.Back_PB)
        Me.Back_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Back_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Back_Panel.Margin = New System.Windows.Forms.Padding(0)
        Me.Back_Panel.Name = "Back_Panel"
        Me.Back_Panel.Size = New System.Drawing.Size(478, 318)
        Me.Back_Panel.TabIndex = 0
        '
        'Back_PB
        '
        Me.Back_PB.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Back_PB.Location = New System.Drawing.Point(189, 109)
        Me.Back_PB.Name = "Back_PB"
        Me.Back_PB.Size = New System.Drawing.Size(100, 100)
        Me.Back_PB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Back_PB.TabIndex = 4
        Me.Back_PB.TabStop = False
        '
        'VSP
        '
        Me.VSP.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.VSP.BorderColor = System.Drawing.Color.Transparent
        Me.VSP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VSP.Location = New System.Drawing.Point(0, 0)
        Me.VSP.Margin = New System.Windows.Forms.Padding(0)
        Me.VSP.Name = "VSP"
        Me.VSP.Size = New System.Drawing.Size(478, 318)
        Me.VSP.TabIndex = 7
        Me.VSP.VideoSource = Nothing
        Me.VSP.Visible = False
        '
        'CameraViewPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(160, 120)
        Me.Name = "CameraViewPanel"
        Me.Size = New System.Drawing.Size(480, 320)
        Me.KG.Panel.ResumeLayout(False)
        CType(Me.KG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG.ResumeLayout(False)
        Me.Back_Panel.ResumeLayout(False)
        CType(Me.Back_PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents Back_Panel As System.Windows.Forms.Panel
    Friend WithEvents Back_PB As System.Windows.Forms.PictureBox
    Friend WithEvents VSP As AForge.Controls.VideoSourcePlayer

End Class
