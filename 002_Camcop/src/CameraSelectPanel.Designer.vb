<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraSelectPanel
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
        Me.KG_SelectedCI = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.WCIP = New Camcop.WebCameraInfosPanel()
        Me.LCIP = New Camcop.LocalCameraInfosPanel()
        Me.KB_LoadCamera = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.CLP = New Camcop.CameraListPanel()
        CType(Me.KG_SelectedCI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_SelectedCI.Panel.SuspendLayout()
        Me.KG_SelectedCI.SuspendLayout()
        Me.SuspendLayout()
        '
        'KG_SelectedCI
        '
        Me.KG_SelectedCI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KG_SelectedCI.Location = New System.Drawing.Point(0, 160)
        Me.KG_SelectedCI.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_SelectedCI.Name = "KG_SelectedCI"
        '
        'KG_SelectedCI.Panel
        '
        Me.KG_SelectedCI.Panel.Controls.Add(Me.WCIP)
        Me.KG_SelectedCI.Panel.Controls.Add(Me.LCIP)
        Me.KG_SelectedCI.Size = New System.Drawing.Size(340, 120)
        Me.KG_SelectedCI.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_SelectedCI.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG_SelectedCI.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom _
                Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KG_SelectedCI.TabIndex = 1
        '
        'WCIP
        '
        Me.WCIP.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.WCIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WCIP.Infos = Nothing
        Me.WCIP.Location = New System.Drawing.Point(0, 0)
        Me.WCIP.Margin = New System.Windows.Forms.Padding(0)
        Me.WCIP.Name = "WCIP"
        Me.WCIP.Size = New System.Drawing.Size(338, 119)
        Me.WCIP.TabIndex = 1
        '
        'LCIP
        '
        Me.LCIP.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.LCIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LCIP.Infos = Nothing
        Me.LCIP.Location = New System.Drawing.Point(0, 0)
        Me.LCIP.Margin = New System.Windows.Forms.Padding(0)
        Me.LCIP.Name = "LCIP"
        Me.LCIP.Size = New System.Drawing.Size(338, 119)
        Me.LCIP.TabIndex = 0
        '
        'KB_LoadCamera
        '
        Me.KB_LoadCamera.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KB_LoadCamera.Location = New System.Drawing.Point(0, 280)
        Me.KB_LoadCamera.Margin = New System.Windows.Forms.Padding(0)
        Me.KB_LoadCamera.Name = "KB_LoadCamera"
        Me.KB_LoadCamera.Size = New System.Drawing.Size(340, 30)
        Me.KB_LoadCamera.StateCommon.Content.ShortText.Color1 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.KB_LoadCamera.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KB_LoadCamera.TabIndex = 2
        Me.KB_LoadCamera.Values.Text = "Load Selected Camera"
        '
        'CLP
        '
        Me.CLP.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CLP.Dock = System.Windows.Forms.DockStyle.Top
        Me.CLP.Location = New System.Drawing.Point(0, 0)
        Me.CLP.Margin = New System.Windows.Forms.Padding(0)
        Me.CLP.Name = "CLP"
        Me.CLP.Size = New System.Drawing.Size(340, 160)
        Me.CLP.TabIndex = 0
        '
        'CameraSelectPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KG_SelectedCI)
        Me.Controls.Add(Me.KB_LoadCamera)
        Me.Controls.Add(Me.CLP)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraSelectPanel"
        Me.Size = New System.Drawing.Size(340, 310)
        Me.KG_SelectedCI.Panel.ResumeLayout(False)
        CType(Me.KG_SelectedCI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_SelectedCI.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CLP As Camcop.CameraListPanel
    Friend WithEvents KG_SelectedCI As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents WCIP As Camcop.WebCameraInfosPanel
    Friend WithEvents LCIP As Camcop.LocalCameraInfosPanel
    Friend WithEvents KB_LoadCamera As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
