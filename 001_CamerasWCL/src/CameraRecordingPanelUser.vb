''' <summary>
''' Panel for recordings the user starts on the selected camera: start with an optional fixed
''' length, stop or cancel, and show the last finished video in CAB. SetFields enables it only while
''' a camera is set and its device runs. The camera's started, stopped and aborted events rerun
''' SetFields by assigning SelectedCamera again. The Start, Stop and Cancel buttons follow the
''' recording events for the User actor, not the clicks.
''' </summary>
Public Class CameraRecordingPanelUser

    Private Sub CameraRecordingPanelUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This shared setting turns off the cross-thread check for every control in the process,
        ' not only this panel.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    ''' <summary>
    ''' With WithEvents, each assignment detaches the Handles methods below from the old camera and
    ''' attaches them to the new one.
    ''' </summary>
    Private WithEvents _SelectedCamera As Camera
    Public Property SelectedCamera As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(value As Camera)
            _SelectedCamera = value
            ' Every assignment rebuilds the fields, including the reassignments of the same camera
            ' in the camera event handlers.
            SetFields()
        End Set
    End Property
    Private Sub SetFields()
        Me.SuspendLayout()

        If Me._SelectedCamera IsNot Nothing Then
            If Me._SelectedCamera.Device.IsRunning Then

                Me.Enabled = True

                ' Clears the video box, so a video from an earlier camera or run is no longer
                ' shown.
                Me.CAB.SelectedAviFile = ""

                ' Unchecked, the recording runs until Stop or Cancel. The picker is reset to
                ' 00:00:01, the smallest allowed length (see CameraImagingPanelScheduler).
                Me.KCB_Duration.Checked = False
                Me.DTP_Duration.Enabled = False
                ' At 14:30:00, TimeOfDay minus one second is 14:29:59, and subtracting that from
                ' Now leaves today at 00:00:01.
                Me.DTP_Duration.Value = Now.Subtract(Now.TimeOfDay - TimeSpan.FromSeconds(1))

                ' The buttons follow the user recorder's own state, so a recording started
                ' elsewhere (the tools panel) can still be stopped here.
                SetButtons(Me._SelectedCamera.Recording.IsUserRecording)

            Else

                Me.Enabled = False

            End If
        Else
            Me.Enabled = False
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Start is always the opposite of Stop and Cancel, so only one side can be clicked at a time.
    ''' </summary>
    Private Sub SetButtons(ByVal recording As Boolean)
        Me.KB_StartRecord.Enabled = Not recording
        Me.KB_StopRecord.Enabled = recording
        Me.KB_CancelRecord.Enabled = recording
    End Sub

    Private Sub DTP_Duration_ValueChanged(sender As Object, e As EventArgs) Handles DTP_Duration.ValueChanged
        'make sure the length selected is at least 1 second:
        Dim d As TimeSpan = DTP_Duration.Value.TimeOfDay
        ' A value of 00:00:00 becomes 00:00:01. The assignment raises ValueChanged again, but the
        ' seconds are then 1, so it stops there.
        If d.Hours = 0 AndAlso d.Minutes = 0 AndAlso d.Seconds = 0 Then
            DTP_Duration.Value = DTP_Duration.Value.AddSeconds(+1)
        End If
    End Sub

    Private Sub KCB_Duration_CheckedChanged(sender As Object, e As EventArgs) Handles KCB_Duration.CheckedChanged
        DTP_Duration.Enabled = KCB_Duration.Checked
    End Sub

    ' The buttons are left unchanged in the click handlers. They switch only when the user
    ' recording reports arrive.
    Private Sub KB_StartRecord_Click(sender As Object, e As EventArgs) Handles KB_StartRecord.Click
        Dim videoTime As TimeSpan
        If KCB_Duration.Checked Then
            ' A picker showing 00:02:30 gives a length of two and a half minutes.
            videoTime = DTP_Duration.Value.TimeOfDay.Exact
        Else
            ' Nothing means record until Stop or Cancel.
            videoTime = Nothing
        End If

        ' For a TimeSpan, Nothing is the zero length; the picker's one-second minimum keeps every
        ' chosen length apart from it.
        _SelectedCamera.Recording.StartRecording(videoTime)
    End Sub

    Private Sub KB_StopRecord_Click(sender As Object, e As EventArgs) Handles KB_StopRecord.Click
        _SelectedCamera.Recording.StopRecording()
    End Sub

    Private Sub KB_CancelRecord_Click(sender As Object, e As EventArgs) Handles KB_CancelRecord.Click
        _SelectedCamera.Recording.CancelRecording()
    End Sub

    ' The scheduler and detector recorders raise the same events, so only the user's count here.
    Private Sub _SelectedCamera_CameraRecordingStarted(sender As Object, e As CameraRecordingStartedReport) Handles _SelectedCamera.CameraRecordingStarted
        ' A start reported for another actor leaves the buttons unchanged.
        If e.Actor = CameraActorType.User Then SetButtons(True)
    End Sub

    Private Sub _SelectedCamera_CameraRecordingNotStarted(sender As Object, e As CameraRecordingNotStartedReport) Handles _SelectedCamera.CameraRecordingNotStarted
        If e.Actor = CameraActorType.User Then SetButtons(False)
    End Sub

    Private Sub _SelectedCamera_CameraRecordingCanceled(sender As Object, e As CameraRecordingCanceledReport) Handles _SelectedCamera.CameraRecordingCanceled
        If e.Actor = CameraActorType.User Then SetButtons(False)
    End Sub

    Private Sub _SelectedCamera_CameraRecordingFinished(sender As Object, e As CameraRecordingFinishedReport) Handles _SelectedCamera.CameraRecordingFinished
        ' Only a finished user recording replaces the last video shown, with the path from the
        ' report.
        If e.Actor = CameraActorType.User Then
            SetButtons(False)
            CAB.SelectedAviFile = "" 'clear video box
            KG_LastVideo.StateCommon.Border.Color1 = Drawing.Color.DarkGreen
            CAB.SelectedAviFile = e.VideoPath
            KG_LastVideo.StateCommon.Border.Color1 = SystemColors.InactiveBorder
        End If
    End Sub

    Private Sub _SelectedCamera_CameraStarted(sender As Object, e As CameraStartedReport) Handles _SelectedCamera.CameraStarted
        Enabled = True
        ' Assigning the same camera reruns SetFields, which sets Enabled and the buttons from
        ' Device.IsRunning and IsUserRecording.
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
