<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraWatchingForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraWatchingForm))
        Me.KB_StartWatching = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KB_StopWatching = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KG_Options = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KNUD_TimeUpdate = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KNUD_FramesUpdates = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KNUD_Threshold = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KCB_Scene = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KRB_TimeUpdate = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KRB_FramesUpdates = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KCB_SuppressNoise = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KCB_KeepEdges = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KG_Reactions = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KNUD_MotionLimit = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KL5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_MotionReaction = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_SoundAlarm = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KG_TimedStart = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.DTP_StopAt = New System.Windows.Forms.DateTimePicker()
        Me.DTP_StartAt = New System.Windows.Forms.DateTimePicker()
        Me.KCB_TimedWatching = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KL7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.BSA_Minimize = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        CType(Me.KG_Options, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Options.Panel.SuspendLayout()
        Me.KG_Options.SuspendLayout()
        CType(Me.KCB_Scene, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG_Reactions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Reactions.Panel.SuspendLayout()
        Me.KG_Reactions.SuspendLayout()
        CType(Me.KCB_MotionReaction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KCB_SoundAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG_TimedStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_TimedStart.Panel.SuspendLayout()
        Me.KG_TimedStart.SuspendLayout()
        Me.SuspendLayout()
        '
        'KB_StartWatching
        '
        Me.KB_StartWatching.Location = New System.Drawing.Point(354, 77)
        Me.KB_StartWatching.Name = "KB_StartWatching"
        Me.KB_StartWatching.Size = New System.Drawing.Size(122, 28)
        Me.KB_StartWatching.TabIndex = 2
        Me.KB_StartWatching.Values.Text = "Start Watching"
        '
        'KB_StopWatching
        '
        Me.KB_StopWatching.Location = New System.Drawing.Point(354, 118)
        Me.KB_StopWatching.Name = "KB_StopWatching"
        Me.KB_StopWatching.Size = New System.Drawing.Size(122, 28)
        Me.KB_StopWatching.TabIndex = 3
        Me.KB_StopWatching.Values.Text = "Stop Watching"
        '
        'KG_Options
        '
        Me.KG_Options.Dock = System.Windows.Forms.DockStyle.Left
        Me.KG_Options.Location = New System.Drawing.Point(0, 0)
        Me.KG_Options.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_Options.Name = "KG_Options"
        '
        'KG_Options.Panel
        '
        Me.KG_Options.Panel.Controls.Add(Me.KNUD_TimeUpdate)
        Me.KG_Options.Panel.Controls.Add(Me.KNUD_FramesUpdates)
        Me.KG_Options.Panel.Controls.Add(Me.KNUD_Threshold)
        Me.KG_Options.Panel.Controls.Add(Me.KCB_Scene)
        Me.KG_Options.Panel.Controls.Add(Me.KL2)
        Me.KG_Options.Panel.Controls.Add(Me.KL1)
        Me.KG_Options.Panel.Controls.Add(Me.KRB_TimeUpdate)
        Me.KG_Options.Panel.Controls.Add(Me.KRB_FramesUpdates)
        Me.KG_Options.Panel.Controls.Add(Me.KCB_SuppressNoise)
        Me.KG_Options.Panel.Controls.Add(Me.KCB_KeepEdges)
        Me.KG_Options.Size = New System.Drawing.Size(207, 150)
        Me.KG_Options.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_Options.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG_Options.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.KG_Options.TabIndex = 34
        '
        'KNUD_TimeUpdate
        '
        Me.KNUD_TimeUpdate.Location = New System.Drawing.Point(120, 125)
        Me.KNUD_TimeUpdate.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.KNUD_TimeUpdate.Name = "KNUD_TimeUpdate"
        Me.KNUD_TimeUpdate.Size = New System.Drawing.Size(80, 22)
        Me.KNUD_TimeUpdate.TabIndex = 42
        Me.KNUD_TimeUpdate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KNUD_FramesUpdates
        '
        Me.KNUD_FramesUpdates.Location = New System.Drawing.Point(120, 99)
        Me.KNUD_FramesUpdates.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.KNUD_FramesUpdates.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.KNUD_FramesUpdates.Name = "KNUD_FramesUpdates"
        Me.KNUD_FramesUpdates.Size = New System.Drawing.Size(80, 22)
        Me.KNUD_FramesUpdates.TabIndex = 41
        Me.KNUD_FramesUpdates.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.KNUD_FramesUpdates.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'KNUD_Threshold
        '
        Me.KNUD_Threshold.Location = New System.Drawing.Point(120, 28)
        Me.KNUD_Threshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.KNUD_Threshold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.KNUD_Threshold.Name = "KNUD_Threshold"
        Me.KNUD_Threshold.Size = New System.Drawing.Size(80, 22)
        Me.KNUD_Threshold.TabIndex = 40
        Me.KNUD_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.KNUD_Threshold.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'KCB_Scene
        '
        Me.KCB_Scene.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Scene.DropDownWidth = 80
        Me.KCB_Scene.Items.AddRange(New Object() {"Static", "Dynamic"})
        Me.KCB_Scene.Location = New System.Drawing.Point(120, 3)
        Me.KCB_Scene.Name = "KCB_Scene"
        Me.KCB_Scene.Size = New System.Drawing.Size(80, 21)
        Me.KCB_Scene.TabIndex = 35
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL2.Location = New System.Drawing.Point(1, 28)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(124, 20)
        Me.KL2.TabIndex = 34
        Me.KL2.Values.Text = "Difference Threshold"
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL1.Location = New System.Drawing.Point(2, 4)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(115, 20)
        Me.KL1.TabIndex = 33
        Me.KL1.Values.Text = "Motion Scene Type"
        '
        'KRB_TimeUpdate
        '
        Me.KRB_TimeUpdate.Location = New System.Drawing.Point(5, 124)
        Me.KRB_TimeUpdate.Name = "KRB_TimeUpdate"
        Me.KRB_TimeUpdate.Size = New System.Drawing.Size(119, 20)
        Me.KRB_TimeUpdate.TabIndex = 39
        Me.KRB_TimeUpdate.Values.Text = "Time Update (ms)"
        '
        'KRB_FramesUpdates
        '
        Me.KRB_FramesUpdates.Location = New System.Drawing.Point(5, 100)
        Me.KRB_FramesUpdates.Name = "KRB_FramesUpdates"
        Me.KRB_FramesUpdates.Size = New System.Drawing.Size(110, 20)
        Me.KRB_FramesUpdates.TabIndex = 38
        Me.KRB_FramesUpdates.Values.Text = "Frames Updates"
        '
        'KCB_SuppressNoise
        '
        Me.KCB_SuppressNoise.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KCB_SuppressNoise.Location = New System.Drawing.Point(5, 52)
        Me.KCB_SuppressNoise.Name = "KCB_SuppressNoise"
        Me.KCB_SuppressNoise.Size = New System.Drawing.Size(141, 20)
        Me.KCB_SuppressNoise.TabIndex = 36
        Me.KCB_SuppressNoise.Text = "Suppress Pixels Noise"
        Me.KCB_SuppressNoise.Values.Text = "Suppress Pixels Noise"
        '
        'KCB_KeepEdges
        '
        Me.KCB_KeepEdges.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KCB_KeepEdges.Location = New System.Drawing.Point(5, 76)
        Me.KCB_KeepEdges.Name = "KCB_KeepEdges"
        Me.KCB_KeepEdges.Size = New System.Drawing.Size(131, 20)
        Me.KCB_KeepEdges.TabIndex = 37
        Me.KCB_KeepEdges.Text = "Keep Objects Edges"
        Me.KCB_KeepEdges.Values.Text = "Keep Objects Edges"
        '
        'KG_Reactions
        '
        Me.KG_Reactions.Dock = System.Windows.Forms.DockStyle.Top
        Me.KG_Reactions.Location = New System.Drawing.Point(207, 0)
        Me.KG_Reactions.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_Reactions.Name = "KG_Reactions"
        '
        'KG_Reactions.Panel
        '
        Me.KG_Reactions.Panel.Controls.Add(Me.KNUD_MotionLimit)
        Me.KG_Reactions.Panel.Controls.Add(Me.KL5)
        Me.KG_Reactions.Panel.Controls.Add(Me.KCB_MotionReaction)
        Me.KG_Reactions.Panel.Controls.Add(Me.KL4)
        Me.KG_Reactions.Panel.Controls.Add(Me.KCB_SoundAlarm)
        Me.KG_Reactions.Panel.Controls.Add(Me.KL3)
        Me.KG_Reactions.Size = New System.Drawing.Size(273, 74)
        Me.KG_Reactions.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_Reactions.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG_Reactions.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom
        Me.KG_Reactions.TabIndex = 35
        '
        'KNUD_MotionLimit
        '
        Me.KNUD_MotionLimit.DecimalPlaces = 2
        Me.KNUD_MotionLimit.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.KNUD_MotionLimit.Location = New System.Drawing.Point(101, 49)
        Me.KNUD_MotionLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.KNUD_MotionLimit.Name = "KNUD_MotionLimit"
        Me.KNUD_MotionLimit.Size = New System.Drawing.Size(168, 22)
        Me.KNUD_MotionLimit.TabIndex = 28
        Me.KNUD_MotionLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.KNUD_MotionLimit.ThousandsSeparator = True
        Me.KNUD_MotionLimit.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'KL5
        '
        Me.KL5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL5.Location = New System.Drawing.Point(1, 51)
        Me.KL5.Name = "KL5"
        Me.KL5.Size = New System.Drawing.Size(101, 20)
        Me.KL5.TabIndex = 27
        Me.KL5.Values.Text = "Motion Limit (%)"
        '
        'KCB_MotionReaction
        '
        Me.KCB_MotionReaction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_MotionReaction.DropDownWidth = 81
        Me.KCB_MotionReaction.Items.AddRange(New Object() {"None", "Images Only", "Video Only", "Images and Video"})
        Me.KCB_MotionReaction.Location = New System.Drawing.Point(101, 26)
        Me.KCB_MotionReaction.Name = "KCB_MotionReaction"
        Me.KCB_MotionReaction.Size = New System.Drawing.Size(168, 21)
        Me.KCB_MotionReaction.TabIndex = 26
        '
        'KL4
        '
        Me.KL4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL4.Location = New System.Drawing.Point(1, 27)
        Me.KL4.Name = "KL4"
        Me.KL4.Size = New System.Drawing.Size(101, 20)
        Me.KL4.TabIndex = 25
        Me.KL4.Values.Text = "Motion Reaction"
        '
        'KCB_SoundAlarm
        '
        Me.KCB_SoundAlarm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_SoundAlarm.DropDownWidth = 81
        Me.KCB_SoundAlarm.Items.AddRange(New Object() {"None", "Alarm1", "Alarm2", "Alarm3", "Alarm4"})
        Me.KCB_SoundAlarm.Location = New System.Drawing.Point(101, 3)
        Me.KCB_SoundAlarm.Name = "KCB_SoundAlarm"
        Me.KCB_SoundAlarm.Size = New System.Drawing.Size(168, 21)
        Me.KCB_SoundAlarm.TabIndex = 24
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL3.Location = New System.Drawing.Point(1, 4)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(81, 20)
        Me.KL3.TabIndex = 23
        Me.KL3.Values.Text = "Sound Alarm"
        '
        'KG_TimedStart
        '
        Me.KG_TimedStart.Dock = System.Windows.Forms.DockStyle.Left
        Me.KG_TimedStart.Location = New System.Drawing.Point(207, 74)
        Me.KG_TimedStart.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_TimedStart.Name = "KG_TimedStart"
        '
        'KG_TimedStart.Panel
        '
        Me.KG_TimedStart.Panel.Controls.Add(Me.DTP_StopAt)
        Me.KG_TimedStart.Panel.Controls.Add(Me.DTP_StartAt)
        Me.KG_TimedStart.Panel.Controls.Add(Me.KCB_TimedWatching)
        Me.KG_TimedStart.Panel.Controls.Add(Me.KL7)
        Me.KG_TimedStart.Panel.Controls.Add(Me.KL6)
        Me.KG_TimedStart.Size = New System.Drawing.Size(144, 76)
        Me.KG_TimedStart.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KG_TimedStart.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG_TimedStart.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.KG_TimedStart.TabIndex = 36
        '
        'DTP_StopAt
        '
        Me.DTP_StopAt.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_StopAt.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_StopAt.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_StopAt.Location = New System.Drawing.Point(61, 48)
        Me.DTP_StopAt.Name = "DTP_StopAt"
        Me.DTP_StopAt.ShowUpDown = True
        Me.DTP_StopAt.Size = New System.Drawing.Size(79, 25)
        Me.DTP_StopAt.TabIndex = 35
        '
        'DTP_StartAt
        '
        Me.DTP_StartAt.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DTP_StartAt.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_StartAt.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_StartAt.Location = New System.Drawing.Point(61, 21)
        Me.DTP_StartAt.Name = "DTP_StartAt"
        Me.DTP_StartAt.ShowUpDown = True
        Me.DTP_StartAt.Size = New System.Drawing.Size(79, 25)
        Me.DTP_StartAt.TabIndex = 34
        '
        'KCB_TimedWatching
        '
        Me.KCB_TimedWatching.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KCB_TimedWatching.Location = New System.Drawing.Point(7, 2)
        Me.KCB_TimedWatching.Name = "KCB_TimedWatching"
        Me.KCB_TimedWatching.Size = New System.Drawing.Size(113, 20)
        Me.KCB_TimedWatching.TabIndex = 38
        Me.KCB_TimedWatching.Text = "Timed Watching"
        Me.KCB_TimedWatching.Values.Text = "Timed Watching"
        '
        'KL7
        '
        Me.KL7.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL7.Location = New System.Drawing.Point(2, 51)
        Me.KL7.Name = "KL7"
        Me.KL7.Size = New System.Drawing.Size(51, 20)
        Me.KL7.TabIndex = 37
        Me.KL7.Values.Text = "Stop At"
        '
        'KL6
        '
        Me.KL6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL6.Location = New System.Drawing.Point(2, 25)
        Me.KL6.Name = "KL6"
        Me.KL6.Size = New System.Drawing.Size(52, 20)
        Me.KL6.TabIndex = 36
        Me.KL6.Values.Text = "Start At"
        '
        'BSA_Minimize
        '
        Me.BSA_Minimize.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSA_Minimize.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormMin
        Me.BSA_Minimize.UniqueName = "7053F7C27F204CDF4AB738CC59B59693"
        '
        'CameraWatchingForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_Minimize})
        Me.ClientSize = New System.Drawing.Size(480, 150)
        Me.Controls.Add(Me.KG_TimedStart)
        Me.Controls.Add(Me.KG_Reactions)
        Me.Controls.Add(Me.KG_Options)
        Me.Controls.Add(Me.KB_StopWatching)
        Me.Controls.Add(Me.KB_StartWatching)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CameraWatchingForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StateCommon.Header.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.StateCommon.Header.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.StateCommon.Header.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StateCommon.Header.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Text = "Watching"
        Me.KG_Options.Panel.ResumeLayout(False)
        Me.KG_Options.Panel.PerformLayout()
        CType(Me.KG_Options, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Options.ResumeLayout(False)
        CType(Me.KCB_Scene, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Reactions.Panel.ResumeLayout(False)
        Me.KG_Reactions.Panel.PerformLayout()
        CType(Me.KG_Reactions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Reactions.ResumeLayout(False)
        CType(Me.KCB_MotionReaction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KCB_SoundAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_TimedStart.Panel.ResumeLayout(False)
        Me.KG_TimedStart.Panel.PerformLayout()
        CType(Me.KG_TimedStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_TimedStart.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KB_StartWatching As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KB_StopWatching As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KG_Options As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KNUD_TimeUpdate As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KNUD_FramesUpdates As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KNUD_Threshold As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KCB_Scene As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KRB_TimeUpdate As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KRB_FramesUpdates As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KCB_SuppressNoise As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KCB_KeepEdges As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KG_Reactions As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KNUD_MotionLimit As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KL5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_MotionReaction As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_SoundAlarm As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KG_TimedStart As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents DTP_StopAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_StartAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents KCB_TimedWatching As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KL7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents BSA_Minimize As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
End Class
