<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraRecordingPanelUser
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
        Me.DTP_Duration = New System.Windows.Forms.DateTimePicker
        Me.KCB_Duration = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.KB_CancelRecord = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.KB_StopRecord = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.KB_StartRecord = New ComponentFactory.Krypton.Toolkit.KryptonButton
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
        Me.KG_Actions.Panel.Controls.Add(Me.DTP_Duration)
        Me.KG_Actions.Panel.Controls.Add(Me.KCB_Duration)
        Me.KG_Actions.Panel.Controls.Add(Me.KB_CancelRecord)
        Me.KG_Actions.Panel.Controls.Add(Me.KB_StopRecord)
        Me.KG_Actions.Panel.Controls.Add(Me.KB_StartRecord)
        Me.KG_Actions.Size = New System.Drawing.Size(200, 150)
        Me.KG_Actions.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_Actions.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG_Actions.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.KG_Actions.TabIndex = 0
        '
        'DTP_Duration
        '
        Me.DTP_Duration.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_Duration.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_Duration.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Duration.Location = New System.Drawing.Point(71, 4)
        Me.DTP_Duration.Name = "DTP_Duration"
        Me.DTP_Duration.ShowUpDown = True
        Me.DTP_Duration.Size = New System.Drawing.Size(125, 27)
        Me.DTP_Duration.TabIndex = 1
        '
        'KCB_Duration
        '
        Me.KCB_Duration.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KCB_Duration.Location = New System.Drawing.Point(6, 9)
        Me.KCB_Duration.Name = "KCB_Duration"
        Me.KCB_Duration.Size = New System.Drawing.Size(65, 20)
        Me.KCB_Duration.TabIndex = 0
        Me.KCB_Duration.Text = "Length"
        Me.KCB_Duration.Values.Text = "Length"
        '
        'KB_CancelRecord
        '
        Me.KB_CancelRecord.Location = New System.Drawing.Point(3, 121)
        Me.KB_CancelRecord.Name = "KB_CancelRecord"
        Me.KB_CancelRecord.Size = New System.Drawing.Size(193, 25)
        Me.KB_CancelRecord.TabIndex = 4
        Me.KB_CancelRecord.Values.Text = "Cancel Recording"
        '
        'KB_StopRecord
        '
        Me.KB_StopRecord.Location = New System.Drawing.Point(3, 93)
        Me.KB_StopRecord.Name = "KB_StopRecord"
        Me.KB_StopRecord.Size = New System.Drawing.Size(193, 25)
        Me.KB_StopRecord.TabIndex = 3
        Me.KB_StopRecord.Values.Text = "Stop Recording"
        '
        'KB_StartRecord
        '
        Me.KB_StartRecord.Location = New System.Drawing.Point(3, 65)
        Me.KB_StartRecord.Name = "KB_StartRecord"
        Me.KB_StartRecord.Size = New System.Drawing.Size(193, 25)
        Me.KB_StartRecord.TabIndex = 2
        Me.KB_StartRecord.Values.Text = "Start Recording"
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
        'CameraRecordingPanelUser
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KG_Actions)
        Me.Controls.Add(Me.KG_LastVideo)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraRecordingPanelUser"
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
    Friend WithEvents KB_StartRecord As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KB_StopRecord As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KB_CancelRecord As ComponentFactory.Krypton.Toolkit.KryptonButton

    Friend WithEvents KG_LastVideo As ComponentFactory.Krypton.Toolkit.KryptonGroup

    Friend WithEvents CAB As CamerasWCL.CameraAviBox
    Friend WithEvents KCB_Duration As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents DTP_Duration As System.Windows.Forms.DateTimePicker

End Class
