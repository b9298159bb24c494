<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraRecordingPanelScheduler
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
        Me.DTP_Interval = New System.Windows.Forms.DateTimePicker
        Me.DTP_Period = New System.Windows.Forms.DateTimePicker
        Me.KCB_StopAt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.KCB_StartAt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.KB_StopRecords = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.KB_StartRecords = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.KG_LastVideo = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.CAB = New CamerasWCL.CameraAviBox
        CType(Me.KG_Actions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Actions.Panel.SuspendLayout()
        Me.KG_Actions.SuspendLayout()
        CType(Me.KG_LastVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_LastVideo.Panel.SuspendLayout()
        Me.KG_LastVideo.SuspendLayout()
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
        Me.KG_Actions.Panel.Controls.Add(Me.DTP_Interval)
        Me.KG_Actions.Panel.Controls.Add(Me.DTP_Period)
        Me.KG_Actions.Panel.Controls.Add(Me.KCB_StopAt)
        Me.KG_Actions.Panel.Controls.Add(Me.KCB_StartAt)
        Me.KG_Actions.Panel.Controls.Add(Me.KL2)
        Me.KG_Actions.Panel.Controls.Add(Me.KL1)
        Me.KG_Actions.Panel.Controls.Add(Me.KB_StopRecords)
        Me.KG_Actions.Panel.Controls.Add(Me.KB_StartRecords)
        Me.KG_Actions.Size = New System.Drawing.Size(200, 150)
        Me.KG_Actions.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_Actions.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG_Actions.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.KG_Actions.TabIndex = 0
        '
        'DTP_StartAt
        '
        Me.DTP_StartAt.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_StartAt.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_StartAt.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_StartAt.Location = New System.Drawing.Point(71, 62)
        Me.DTP_StartAt.Name = "DTP_StartAt"
        Me.DTP_StartAt.ShowUpDown = True
        Me.DTP_StartAt.Size = New System.Drawing.Size(125, 27)
        Me.DTP_StartAt.TabIndex = 3
        '
        'DTP_StopAt
        '
        Me.DTP_StopAt.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_StopAt.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_StopAt.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_StopAt.Location = New System.Drawing.Point(71, 91)
        Me.DTP_StopAt.Name = "DTP_StopAt"
        Me.DTP_StopAt.ShowUpDown = True
        Me.DTP_StopAt.Size = New System.Drawing.Size(125, 27)
        Me.DTP_StopAt.TabIndex = 5
        '
        'DTP_Interval
        '
        Me.DTP_Interval.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_Interval.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_Interval.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Interval.Location = New System.Drawing.Point(71, 33)
        Me.DTP_Interval.Name = "DTP_Interval"
        Me.DTP_Interval.ShowUpDown = True
        Me.DTP_Interval.Size = New System.Drawing.Size(125, 27)
        Me.DTP_Interval.TabIndex = 1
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
        Me.DTP_Period.TabIndex = 0
        '
        'KCB_StopAt
        '
        Me.KCB_StopAt.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KCB_StopAt.Location = New System.Drawing.Point(6, 96)
        Me.KCB_StopAt.Name = "KCB_StopAt"
        Me.KCB_StopAt.Size = New System.Drawing.Size(65, 20)
        Me.KCB_StopAt.TabIndex = 4
        Me.KCB_StopAt.Text = "Stop At"
        Me.KCB_StopAt.Values.Text = "Stop At"
        '
        'KCB_StartAt
        '
        Me.KCB_StartAt.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KCB_StartAt.Location = New System.Drawing.Point(6, 67)
        Me.KCB_StartAt.Name = "KCB_StartAt"
        Me.KCB_StartAt.Size = New System.Drawing.Size(65, 20)
        Me.KCB_StartAt.TabIndex = 2
        Me.KCB_StartAt.Text = "Start At"
        Me.KCB_StartAt.Values.Text = "Start At"
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL2.Location = New System.Drawing.Point(3, 38)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(50, 20)
        Me.KL2.TabIndex = 9
        Me.KL2.Values.Text = "Length"
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(3, 9)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(48, 20)
        Me.KL1.TabIndex = 8
        Me.KL1.Values.Text = "Period"
        '
        'KB_StopRecords
        '
        Me.KB_StopRecords.Location = New System.Drawing.Point(101, 121)
        Me.KB_StopRecords.Name = "KB_StopRecords"
        Me.KB_StopRecords.Size = New System.Drawing.Size(95, 25)
        Me.KB_StopRecords.TabIndex = 7
        Me.KB_StopRecords.Values.Text = "Stop Records"
        '
        'KB_StartRecords
        '
        Me.KB_StartRecords.Location = New System.Drawing.Point(3, 121)
        Me.KB_StartRecords.Name = "KB_StartRecords"
        Me.KB_StartRecords.Size = New System.Drawing.Size(95, 25)
        Me.KB_StartRecords.TabIndex = 6
        Me.KB_StartRecords.Values.Text = "Start Records"
        '
        'KG_LastVideo
        '
        Me.KG_LastVideo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KG_LastVideo.Location = New System.Drawing.Point(0, 0)
        Me.KG_LastVideo.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_LastVideo.Name = "KG_LastVideo"
        '
        'KG_LastVideo.Panel
        '
        Me.KG_LastVideo.Panel.Controls.Add(Me.CAB)
        Me.KG_LastVideo.Size = New System.Drawing.Size(400, 150)
        Me.KG_LastVideo.StateCommon.Border.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_LastVideo.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KG_LastVideo.TabIndex = 1
        '
        'CAB
        '
        Me.CAB.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CAB.Dock = System.Windows.Forms.DockStyle.Right
        Me.CAB.Location = New System.Drawing.Point(198, 0)
        Me.CAB.Margin = New System.Windows.Forms.Padding(0)
        Me.CAB.Name = "CAB"
        Me.CAB.Size = New System.Drawing.Size(200, 148)
        Me.CAB.TabIndex = 0
        '
        'CameraRecordingPanelScheduler
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KG_Actions)
        Me.Controls.Add(Me.KG_LastVideo)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraRecordingPanelScheduler"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.KG_Actions.Panel.ResumeLayout(False)
        Me.KG_Actions.Panel.PerformLayout()
        CType(Me.KG_Actions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Actions.ResumeLayout(False)
        Me.KG_LastVideo.Panel.ResumeLayout(False)
        CType(Me.KG_LastVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_LastVideo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KG_Actions As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KB_StartRecords As ComponentFactory.Krypton.Toolkit.KryptonButton

    Friend WithEvents KG_LastVideo As ComponentFactory.Krypton.Toolkit.KryptonGroup

    Friend WithEvents CAB As CamerasWCL.CameraAviBox
    Friend WithEvents KB_StopRecords As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KCB_StopAt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KCB_StartAt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents DTP_StartAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_StopAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Interval As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Period As System.Windows.Forms.DateTimePicker

End Class
