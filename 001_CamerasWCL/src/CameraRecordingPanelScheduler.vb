''' <summary>
''' Schedules periodic recordings for the selected camera and shows the last scheduled video.
''' Assigning SelectedCamera runs SetFields. SetFields resets the pickers and check boxes and sets
''' the Start and Stop buttons from the camera's scheduling state, or disables the panel when no
''' running camera is set. Start passes the record length, the period and the optional start and
''' stop times of day to the camera's Recording. The camera's events then relabel the Stop button or
''' rerun SetFields by reassigning the same camera.
''' </summary>
Public Class CameraRecordingPanelScheduler

    Private Sub CameraRecordingPanelScheduler_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This switch is shared by the whole process: it turns off the cross-thread check for
        ' every control, not only this panel.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    ''' <summary>
    ''' WithEvents moves the Handles clauses below onto each newly assigned camera and detaches them
    ''' from the previous one, so only the selected camera's events reach this panel.
    ''' </summary>
    Private WithEvents _SelectedCamera As Camera
    Public Property SelectedCamera As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(value As Camera)
            ' SetFields always runs, even when the same camera is assigned again.
            _SelectedCamera = value
            SetFields()
        End Set
    End Property
    Private Sub SetFields()
        Me.SuspendLayout()

        If Me._SelectedCamera IsNot Nothing Then
            If Me._SelectedCamera.Device.IsRunning Then

                Me.Enabled = True

                Me.CAB.SelectedAviFile = ""

                ' Period and length both start at 00:00:01, the smallest allowed value (see
                ' CameraImagingPanelScheduler).
                Me.DTP_Period.Value = Now.Subtract(Now.TimeOfDay - TimeSpan.FromSeconds(1))
                ' Subtracting the time of day less one second from now leaves today at 00:00:01;
                ' at 14:30:00 it subtracts 14:29:59.
                Me.DTP_Interval.Value = Now.Subtract(Now.TimeOfDay - TimeSpan.FromSeconds(1))

                Me.DTP_StartAt.Value = Now
                Me.DTP_StopAt.Value = Now

                ' While these boxes are unchecked, KB_StartRecords passes a zero TimeSpan for the
                ' start and stop times.
                Me.DTP_StartAt.Enabled = False
                Me.DTP_StopAt.Enabled = False
                Me.KCB_StartAt.Checked = False
                Me.KCB_StopAt.Checked = False

                ' The buttons follow the camera's own scheduling state, so a camera selected
                ' mid-schedule can still be stopped.
                If Me._SelectedCamera.Recording.IsSchedulingRecords Then
                    Me.KB_StartRecords.Enabled = False
                    Me.KB_StopRecords.Enabled = True
                Else
                    Me.KB_StartRecords.Enabled = True
                    Me.KB_StopRecords.Enabled = False
                End If

            Else

                Me.Enabled = False

            End If
        Else
            Me.Enabled = False
        End If
        Me.ResumeLayout()
    End Sub

    Private Sub DTP_Period_ValueChanged(sender As Object, e As EventArgs) Handles DTP_Period.ValueChanged
        'make sure the period selected is at least 1 second:
        Dim p As TimeSpan = DTP_Period.Value.TimeOfDay
        ' Only the time of day is checked, so 00:00:00 becomes 00:00:01. Setting Value raises this
        ' handler again, which then sees a nonzero time and stops.
        If p.Hours = 0 AndAlso p.Minutes = 0 AndAlso p.Seconds = 0 Then
            DTP_Period.Value = DTP_Period.Value.AddSeconds(+1)
        End If
    End Sub

    Private Sub DTP_Interval_ValueChanged(sender As Object, e As EventArgs) Handles DTP_Interval.ValueChanged
        'make sure the record length selected is at least 1 second:
        Dim i As TimeSpan = DTP_Interval.Value.TimeOfDay
        If i.Hours = 0 AndAlso i.Minutes = 0 AndAlso i.Seconds = 0 Then
            DTP_Interval.Value = DTP_Interval.Value.AddSeconds(+1)
        End If
    End Sub

    Private Sub KCB_StartAt_CheckedChanged(sender As Object, e As EventArgs) Handles KCB_StartAt.CheckedChanged
        ' Checking or unchecking the box resets the picker to the current time, so an enabled
        ' picker starts from now.
        DTP_StartAt.Value = Now
        DTP_StartAt.Enabled = KCB_StartAt.Checked
    End Sub

    Private Sub KCB_StopAt_CheckedChanged(sender As Object, e As EventArgs) Handles KCB_StopAt.CheckedChanged
        DTP_StopAt.Value = Now
        DTP_StopAt.Enabled = KCB_StopAt.Checked
    End Sub


    Private Sub KB_StartRecords_Click(sender As Object, e As EventArgs) Handles KB_StartRecords.Click
        ' Only the time of day of each picker is used, so a period picker showing 00:05:00 gives a
        ' five-minute TimeSpan.
        Dim interval As TimeSpan = DTP_Interval.Value.TimeOfDay.Exact
        Dim period As TimeSpan = DTP_Period.Value.TimeOfDay.Exact

        Dim startTime As TimeSpan
        If KCB_StartAt.Checked Then
            startTime = DTP_StartAt.Value.TimeOfDay.Exact
        Else
            ' Nothing for a TimeSpan is TimeSpan.Zero.
            startTime = Nothing
        End If

        Dim stopTime As TimeSpan
        If KCB_StopAt.Checked Then
            stopTime = DTP_StopAt.Value.TimeOfDay.Exact
        Else
            stopTime = Nothing
        End If

        ' A camera is set whenever this runs, because SetFields enables the panel only for a
        ' running camera.
        _SelectedCamera.Recording.StartScheduledRecording(interval, period, startTime, stopTime)

        ' The label stays "Cancel Records" until CameraPeriodicRecordsStarted sets it back to
        ' "Stop Records".
        Me.KB_StopRecords.Text = "Cancel Records"
        Me.KB_StopRecords.Enabled = True
        Me.KB_StartRecords.Enabled = False

    End Sub

    Private Sub KB_StopRecords_Click(sender As Object, e As EventArgs) Handles KB_StopRecords.Click
        ' The buttons are not changed here; they are reset when SetFields runs again.
        _SelectedCamera.Recording.StopScheduledRecording()
    End Sub

    Private Sub _SelectedCamera_CameraPeriodicRecordsStarted(sender As Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicRecordsStarted
        KB_StopRecords.Text = "Stop Records"
    End Sub

    Private Sub _SelectedCamera_CameraPeriodicRecordsFinished(sender As Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicRecordsFinished
        KB_StopRecords.Text = "Stop Records"
        ' Reassigning the same camera reruns SetFields, which resets the inputs and button states.
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraRecordingFinished(sender As Object, e As CameraRecordingFinishedReport) Handles _SelectedCamera.CameraRecordingFinished
        ' The user and detector recorders raise the same event.
        If e.Actor = CameraActorType.Scheduler Then
            ' Clearing the path first makes the box load again even if the new path equals the old
            ' one. The border is dark green only while the new path is assigned.
            CAB.SelectedAviFile = "" 'clear video box
            KG_LastVideo.StateCommon.Border.Color1 = Drawing.Color.DarkGreen
            CAB.SelectedAviFile = e.VideoPath
            KG_LastVideo.StateCommon.Border.Color1 = SystemColors.InactiveBorder
        End If
    End Sub

    Private Sub _SelectedCamera_CameraStarted(sender As Object, e As CameraStartedReport) Handles _SelectedCamera.CameraStarted
        ' SetFields, rerun through the property, sets Enabled again from the camera's running
        ' state.
        Enabled = True
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraStopped(sender As Object, e As CameraStoppedReport) Handles _SelectedCamera.CameraStopped
        Enabled = False
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraAborted(sender As Object, e As CameraAbortedReport) Handles _SelectedCamera.CameraAborted
        Enabled = False
        SelectedCamera = _SelectedCamera
    End Sub

End Class
