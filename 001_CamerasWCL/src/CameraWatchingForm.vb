''' <summary>
''' Edits and drives motion watching for one camera. Assigning SelectedCamera sets the caption and
''' calls SetFields, which copies the camera's Watching settings into the controls. SetFields then
''' enables the option groups and buttons according to whether the device is running and whether
''' watching is waiting, running or idle. The start button first writes the controls back into
''' Watching through GetParameters, then starts watching either at once or between two times of day.
''' The camera's waiting, started and stopped events reassign SelectedCamera to itself, so every
''' state change runs the same refresh path.
''' </summary>
Public Class CameraWatchingForm

    Private Sub CameraWatchingForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' With the check off, the camera event handlers below can update controls even when raised
        ' off the UI thread, instead of getting the InvalidOperationException the check would
        ' throw.
        CheckForIllegalCrossThreadCalls = False
    End Sub

    Private Sub BSA_Minimize_Click(sender As Object, e As System.EventArgs) Handles BSA_Minimize.Click
        Me.WindowState = Windows.Forms.FormWindowState.Minimized
    End Sub

#Region "-- SelectedCamera --"

    ''' <summary>
    ''' WithEvents lets the Handles clauses below follow whichever camera is assigned; assigning a
    ''' new camera moves the subscriptions to it.
    ''' </summary>
    Private WithEvents _SelectedCamera As Camera

    Public Property SelectedCamera As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(value As Camera)
            _SelectedCamera = value
            If _SelectedCamera IsNot Nothing Then
                Me.Text = _SelectedCamera.Infos.CameraName & " - (" & _SelectedCamera.Infos.CameraId & ")"
            Else
                Me.Text = "No Camera Selected"
            End If
            Me.TextExtra = "(Watching)"

            ' Runs even when the same camera is assigned again, which is how the event handlers
            ' refresh the form.
            SetFields()
        End Set
    End Property

    ''' <summary>
    ''' Setting KCB_Scene.SelectedIndex can raise its SelectedIndexChanged handler, which reloads
    ''' both update values and picks the update radio. With no camera, the controls keep their
    ''' current values.
    ''' </summary>
    Private Sub LoadParameters()
        If _SelectedCamera IsNot Nothing Then
            With _SelectedCamera.Watching
                KCB_Scene.SelectedIndex = .MotionSceneType
                KNUD_Threshold.Value = .MotionPixelThreshold
                KCB_SuppressNoise.Checked = .MotionNoiseSuppressed
                KCB_KeepEdges.Checked = .MotionObjectsEdgesKeeped

                KNUD_FramesUpdates.Value = .MotionFramesUpdate
                KNUD_TimeUpdate.Value = .MotionTimeUpdate

                KCB_SoundAlarm.SelectedIndex = .MotionAlarm
                KCB_MotionReaction.SelectedIndex = .MotionReaction
                KNUD_MotionLimit.Value = .MotionWatchAmount
            End With
        End If
    End Sub

    ''' <summary>
    ''' Has no null check, so it relies on the start button being enabled only while a camera is
    ''' selected.
    ''' </summary>
    Private Sub GetParameters()
        With _SelectedCamera.Watching
            .MotionSceneType = KCB_Scene.SelectedIndex
            .MotionPixelThreshold = KNUD_Threshold.Value
            .MotionNoiseSuppressed = KCB_SuppressNoise.Checked
            .MotionObjectsEdgesKeeped = KCB_KeepEdges.Checked

            ' For example, frames checked with 5 stores a time update of 0 and 5 frames. The scene
            ' handler later reads that zero as frames mode. Choosing time leaves the stored frame
            ' count unchanged. If neither radio is checked, neither value is written.
            If KRB_FramesUpdates.Checked Then
                .MotionTimeUpdate = 0
                .MotionFramesUpdate = KNUD_FramesUpdates.Value
            ElseIf KRB_TimeUpdate.Checked Then
                .MotionTimeUpdate = KNUD_TimeUpdate.Value
            End If

            .MotionAlarm = KCB_SoundAlarm.SelectedIndex
            .MotionReaction = KCB_MotionReaction.SelectedIndex
            .MotionWatchAmount = KNUD_MotionLimit.Value
        End With
    End Sub

    Private Sub SetFields()
        ' Paired with ResumeLayout at the end, so the many Enabled changes cause a single layout
        ' pass.
        Me.SuspendLayout()
        If _SelectedCamera IsNot Nothing Then
            LoadParameters()
            If _SelectedCamera.Device.IsRunning Then
                ' While watching waits, settings are locked and only the stop button stays active,
                ' relabelled Cancel Watching.
                If _SelectedCamera.Watching.IsWaiting Then
                    KG_Options.Enabled = False
                    KG_Reactions.Enabled = False
                    KG_TimedStart.Enabled = False
                    KB_StartWatching.Enabled = False
                    KB_StopWatching.Enabled = True
                    KB_StopWatching.Text = "Cancel Watching"
                ElseIf Not _SelectedCamera.Watching.IsRunning Then
                    KG_Options.Enabled = True
                    KG_Reactions.Enabled = True
                    KG_TimedStart.Enabled = True
                    KB_StartWatching.Enabled = True
                    KB_StopWatching.Enabled = False
                    KB_StopWatching.Text = "Stop Watching"
                Else
                    KG_Options.Enabled = False
                    KG_Reactions.Enabled = False
                    KG_TimedStart.Enabled = False
                    KB_StartWatching.Enabled = False
                    KB_StopWatching.Enabled = True
                    KB_StopWatching.Text = "Stop Watching"
                End If
            Else
                ' If the device is not running, every group and both buttons are disabled,
                ' whatever the watching state.
                KG_Options.Enabled = False
                KG_Reactions.Enabled = False
                KG_TimedStart.Enabled = False
                KB_StartWatching.Enabled = False
                KB_StopWatching.Enabled = False
            End If
        Else
            KG_Options.Enabled = False
            KG_Reactions.Enabled = False
            KG_TimedStart.Enabled = False
            KB_StartWatching.Enabled = False
            KB_StopWatching.Enabled = False
        End If
        Me.ResumeLayout()
    End Sub

    Private Sub KCB_Scene_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles KCB_Scene.SelectedIndexChanged
        ' Both values are reloaded from the camera, so unsaved edits to them are discarded when
        ' the scene changes.
        KNUD_FramesUpdates.Value = _SelectedCamera.Watching.MotionFramesUpdate
        KNUD_TimeUpdate.Value = _SelectedCamera.Watching.MotionTimeUpdate
        If KCB_Scene.SelectedIndex = CameraMotionSceneType.StaticDetection Then
            KRB_FramesUpdates.Enabled = False
            KRB_TimeUpdate.Enabled = False
            KNUD_FramesUpdates.Enabled = False
            KNUD_TimeUpdate.Enabled = False
        ElseIf KCB_Scene.SelectedIndex = CameraMotionSceneType.DynamicDetection Then
            KRB_FramesUpdates.Enabled = True
            KRB_TimeUpdate.Enabled = True
            ' For example, a stored time update of 0 selects the frames radio, and any other value
            ' selects the time radio.
            If KNUD_TimeUpdate.Value = 0 Then
                KRB_FramesUpdates.Checked = True
            Else
                KRB_TimeUpdate.Checked = True
            End If
            ' A radio already checked raises no CheckedChanged, so its field is enabled here.
            KNUD_FramesUpdates.Enabled = KRB_FramesUpdates.Checked
            KNUD_TimeUpdate.Enabled = KRB_TimeUpdate.Checked
        End If
    End Sub

    Private Sub KRB_FramesUpdates_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles KRB_FramesUpdates.CheckedChanged
        ' Runs both when this radio gains its check and when it loses it, and each time it clears
        ' the time field to zero.
        KNUD_FramesUpdates.Enabled = KRB_FramesUpdates.Checked
        KNUD_TimeUpdate.Value = 0
    End Sub

    Private Sub KRB_TimeUpdate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles KRB_TimeUpdate.CheckedChanged
        KNUD_TimeUpdate.Enabled = KRB_TimeUpdate.Checked
    End Sub

    Private Sub KCB_TimedWatching_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles KCB_TimedWatching.CheckedChanged
        ' Every toggle resets the range to a one-hour window starting now. For example, toggling
        ' at 14:20 gives 14:20 to 15:20.
        DTP_StartAt.Value = Now
        DTP_StopAt.Value = Now.AddHours(1)

        DTP_StartAt.Enabled = KCB_TimedWatching.Checked
        DTP_StopAt.Enabled = KCB_TimedWatching.Checked
    End Sub

    Private Sub KB_StartWatching_Click(sender As System.Object, e As System.EventArgs) Handles KB_StartWatching.Click
        GetParameters()
        If KCB_TimedWatching.Checked Then
            ' Only the time of day of each picker is passed on, so the chosen dates are dropped.
            _SelectedCamera.Watching.Start(DTP_StartAt.Value.TimeOfDay.Exact, DTP_StopAt.Value.TimeOfDay.Exact)
        Else
            _SelectedCamera.Watching.Start()
        End If
    End Sub

    Private Sub KB_StopWatching_Click(sender As System.Object, e As System.EventArgs) Handles KB_StopWatching.Click
        ' Serves as both stop and cancel, matching the label SetFields gives the button.
        _SelectedCamera.Watching.Stop()
    End Sub

    Private Sub _SelectedCamera_CameraWatchingWaiting(sender As Object, e As CameraWatchingWaitingReport) Handles _SelectedCamera.CameraWatchingWaiting
        ' Reassigning the field to itself reruns the setter, which refreshes the caption and the
        ' enabled state of the controls.
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraWatchingStarted(sender As Object, e As CameraWatchingStartedReport) Handles _SelectedCamera.CameraWatchingStarted
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraWatchingStopped(sender As Object, e As CameraWatchingStoppedReport) Handles _SelectedCamera.CameraWatchingStopped
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub KCB_SuppressNoise_CheckedChanged(sender As Object, e As EventArgs) Handles KCB_SuppressNoise.CheckedChanged
        ' Keep-edges is available only while noise suppression is on. Disabling it keeps its
        ' checked state, and GetParameters still saves that state.
        If KCB_SuppressNoise.Checked Then
            KCB_KeepEdges.Enabled = True
        Else
            KCB_KeepEdges.Enabled = False
        End If
    End Sub
#End Region
End Class
