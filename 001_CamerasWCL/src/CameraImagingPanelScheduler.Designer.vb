<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraImagingPanelScheduler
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
        Me.KG_Actions = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.DTP_StartAt = New System.Windows.Forms.DateTimePicker
        Me.DTP_StopAt = New System.Windows.Forms.DateTimePicker
        Me.DTP_Period = New System.Windows.Forms.DateTimePicker
        Me.KCB_StopAt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.KCB_StartAt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.KB_StopShots = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.KB_StartShots = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.KG_LastShot = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.CIB = New CamerasWCL.CameraImageBox
        CType(Me.KG_Actions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Actions.Panel.SuspendLayout()
        Me.KG_Actions.SuspendLayout()
        CType(Me.KG_LastShot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_LastShot.Panel.SuspendLayout()
        Me.KG_LastShot.SuspendLayout()
        Me.SuspendLayout()
        '
        'KG_Actions
        '
        Me.KG_Actions.Dock = System.Windows.Forms.DockStyle.Left
        Me.KG_Actions.Location = New System.Drawing.Point(0, 0)
        Me.KG_Actions.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_Actions.Name = "KG_Actions"
        '
        'KG_Actions.Panel
        '
        Me.KG_Actions.Panel.Controls.Add(Me.DTP_StartAt)
        Me.KG_Actions.Panel.Controls.Add(Me.DTP_StopAt)
        Me.KG_Actions.Panel.Controls.Add(Me.DTP_Period)
        Me.KG_Actions.Panel.Controls.Add(Me.KCB_StopAt)
        Me.KG_Actions.Panel.Controls.Add(Me.KCB_StartAt)
        Me.KG_Actions.Panel.Controls.Add(Me.KL1)
        Me.KG_Actions.Panel.Controls.Add(Me.KB_StopShots)
        Me.KG_Actions.Panel.Controls.Add(Me.KB_StartShots)
        Me.KG_Actions.Size = New System.Drawing.Size(200, 150)
        Me.KG_Actions.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_Actions.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG_Actions.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.KG_Actions.TabIndex = 19
        '
        'DTP_StartAt
        '
        Me.DTP_StartAt.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_StartAt.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_StartAt.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_StartAt.Location = New System.Drawing.Point(71, 34)
        Me.DTP_StartAt.Name = "DTP_StartAt"
        Me.DTP_StartAt.ShowUpDown = True
        Me.DTP_StartAt.Size = New System.Drawing.Size(125, 27)
        Me.DTP_StartAt.TabIndex = 17
        '
        'DTP_StopAt
        '
        Me.DTP_StopAt.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_StopAt.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_StopAt.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_StopAt.Location = New System.Drawing.Point(71, 63)
        Me.DTP_StopAt.Name = "DTP_StopAt"
        Me.DTP_StopAt.ShowUpDown = True
        Me.DTP_StopAt.Size = New System.Drawing.Size(125, 27)
        Me.DTP_StopAt.TabIndex = 16
        '
        'DTP_Period
        '
        Me.DTP_Period.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_Period.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_Period.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Period.Location = New System.Drawing.Point(71, 4)
        Me.DTP_Period.Name = "DTP_Period"
        Me.DTP_Period.ShowUpDown = True
        Me.DTP_Period.Size = New System.Drawing.Size(125, 27)
        Me.DTP_Period.TabIndex = 15
        '
        'KCB_StopAt
        '
        Me.KCB_StopAt.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KCB_StopAt.Location = New System.Drawing.Point(6, 68)
        Me.KCB_StopAt.Name = "KCB_StopAt"
        Me.KCB_StopAt.Size = New System.Drawing.Size(67, 20)
        Me.KCB_StopAt.TabIndex = 14
        Me.KCB_StopAt.Text = "Stop At"
        Me.KCB_StopAt.Values.Text = "Stop At"
        '
        'KCB_StartAt
        '
        Me.KCB_StartAt.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KCB_StartAt.Location = New System.Drawing.Point(6, 38)
        Me.KCB_StartAt.Name = "KCB_StartAt"
        Me.KCB_StartAt.Size = New System.Drawing.Size(69, 20)
        Me.KCB_StartAt.TabIndex = 13
        Me.KCB_StartAt.Text = "Start At"
        Me.KCB_StartAt.Values.Text = "Start At"
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(3, 9)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(48, 20)
        Me.KL1.TabIndex = 12
        Me.KL1.Values.Text = "Period"
        '
        'KB_StopShots
        '
        Me.KB_StopShots.Location = New System.Drawing.Point(3, 121)
        Me.KB_StopShots.Name = "KB_StopShots"
        Me.KB_StopShots.Size = New System.Drawing.Size(193, 25)
        Me.KB_StopShots.TabIndex = 11
        Me.KB_StopShots.Values.Text = "Stop Shots"
        '
        'KB_StartShots
        '
        Me.KB_StartShots.Location = New System.Drawing.Point(3, 93)
        Me.KB_StartShots.Name = "KB_StartShots"
        Me.KB_StartShots.Size = New System.Drawing.Size(193, 25)
        Me.KB_StartShots.TabIndex = 10
        Me.KB_StartShots.Values.Text = "Start Shots"
        '
        'KG_LastShot
        '
        Me.KG_LastShot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KG_LastShot.Location = New System.Drawing.Point(0, 0)
        Me.KG_LastShot.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_LastShot.Name = "KG_LastShot"
        '
        'KG_LastShot.Panel
        '
        Me.KG_LastShot.Panel.Controls.Add(Me.CIB)
        Me.KG_LastShot.Size = New System.Drawing.Size(400, 150)
        Me.KG_LastShot.StateCommon.Border.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_LastShot.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KG_LastShot.TabIndex = 20
        '
        'CIB
        '
        Me.CIB.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CIB.Dock = System.Windows.Forms.DockStyle.Right
        Me.CIB.Location = New System.Drawing.Point(198, 0)
        Me.CIB.Margin = New System.Windows.Forms.Padding(0)
        Me.CIB.Name = "CIB"
        Me.CIB.SelectedImagePath = Nothing
        Me.CIB.Size = New System.Drawing.Size(200, 148)
        Me.CIB.TabIndex = 17
        '
        'CameraImagingPanelScheduler
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KG_Actions)
        Me.Controls.Add(Me.KG_LastShot)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraImagingPanelScheduler"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.KG_Actions.Panel.ResumeLayout(False)
        Me.KG_Actions.Panel.PerformLayout()
        CType(Me.KG_Actions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Actions.ResumeLayout(False)
        Me.KG_LastShot.Panel.ResumeLayout(False)
        CType(Me.KG_LastShot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_LastShot.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KG_Actions As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KB_StartShots As ComponentFactory.Krypton.Toolkit.KryptonButton

    Friend WithEvents KG_LastShot As ComponentFactory.Krypton.Toolkit.KryptonGroup

    Friend WithEvents CIB As CamerasWCL.CameraImageBox
    Friend WithEvents KB_StopShots As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KCB_StopAt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KCB_StartAt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents DTP_StartAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_StopAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Period As System.Windows.Forms.DateTimePicker

End Class
