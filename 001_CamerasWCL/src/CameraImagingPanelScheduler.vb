''' <summary>
''' Lets the user schedule periodic camera shots by choosing a period and optional start and stop
''' times, then starting or cancelling them. Assigning SelectedCamera resets every input through
''' SetFields, and the whole panel is disabled unless a camera is set and its device is running. The
''' camera is held WithEvents, so its started, stopped, aborted and shots-ended events re-run
''' SetFields by assigning the same camera again. This keeps the Start and Stop buttons in step with
''' IsSchedulingShots. Image-saved events show the newest shot in CIB.
''' </summary>
Public Class CameraImagingPanelScheduler

    Private Sub CameraImagingPanelScheduler_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    ''' <summary>
    ''' Being WithEvents, assigning a different camera detaches the handlers below from the old one
    ''' and attaches them to the new one.
    ''' </summary>
    Private WithEvents _SelectedCamera As Camera
    Public Property SelectedCamera As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(value As Camera)
            _SelectedCamera = value
            SetFields()
        End Set
    End Property
    Private Sub SetFields()
        Me.SuspendLayout()

        If Me._SelectedCamera IsNot Nothing Then
            If Me._SelectedCamera.Device.IsRunning Then

                Me.Enabled = True

                Me.CIB.SelectedImagePath = ""

                ' This yields today's date with time-of-day 00:00:01. For example, at 14:30:00,
                ' TimeOfDay minus one second is 14:29:59, and subtracting that from Now leaves
                ' 00:00:01, the smallest allowed period.
                Me.DTP_Period.Value = Now.Subtract(Now.TimeOfDay - TimeSpan.FromSeconds(1))

                Me.DTP_StartAt.Value = Now
                Me.DTP_StopAt.Value = Now

                Me.DTP_StartAt.Enabled = False
                Me.DTP_StopAt.Enabled = False
                Me.KCB_StartAt.Checked = False
                Me.KCB_StopAt.Checked = False


                ' The buttons follow the camera's actual scheduling state, so reopening the panel
                ' mid-schedule offers only Stop.
                If Me._SelectedCamera.Imaging.IsSchedulingShots Then
                    Me.KB_StartShots.Enabled = False
                    Me.KB_StopShots.Enabled = True
                Else
                    Me.KB_StartShots.Enabled = True
                    Me.KB_StopShots.Enabled = False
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
        ' A zero period becomes 00:00:01. Setting Value raises this event again, but the check
        ' then fails, so it does not loop.
        If p.Hours = 0 AndAlso p.Minutes = 0 AndAlso p.Seconds = 0 Then
            DTP_Period.Value = DTP_Period.Value.AddSeconds(+1)
        End If

    End Sub

    Private Sub KCB_StartAt_CheckedChanged(sender As Object, e As EventArgs) Handles KCB_StartAt.CheckedChanged
        DTP_StartAt.Value = Now
        DTP_StartAt.Enabled = KCB_StartAt.Checked
    End Sub

    Private Sub KCB_StopAt_CheckedChanged(sender As Object, e As EventArgs) Handles KCB_StopAt.CheckedChanged
        DTP_StopAt.Value = Now
        DTP_StopAt.Enabled = KCB_StopAt.Checked
    End Sub


    Private Sub KB_StartShots_Click(sender As Object, e As EventArgs) Handles KB_StartShots.Click
        Dim period As TimeSpan = DTP_Period.Value.TimeOfDay.Exact

        Dim startTime As TimeSpan
        If KCB_StartAt.Checked Then
            startTime = DTP_StartAt.Value.TimeOfDay.Exact
        Else
            ' Nothing for a TimeSpan is TimeSpan.Zero, so an unchecked start or stop time is
            ' passed as zero.
            startTime = Nothing
        End If

        Dim stopTime As TimeSpan
        If KCB_StopAt.Checked Then
            stopTime = DTP_StopAt.Value.TimeOfDay.Exact
        Else
            stopTime = Nothing
        End If

        _SelectedCamera.Imaging.StartPeriodicShots(period, startTime, stopTime)

        ' The "Cancel Shots" label stays until the started event relabels the button "Stop Shots".
        Me.KB_StopShots.Text = "Cancel Shots"
        Me.KB_StopShots.Enabled = True
        Me.KB_StartShots.Enabled = False

    End Sub

    Private Sub KB_StopShots_Click(sender As Object, e As EventArgs) Handles KB_StopShots.Click
        _SelectedCamera.Imaging.StopPeriodicShots()
    End Sub

    Private Sub _SelectedCamera_CameraPeriodicShotsStarted(sender As Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicShotsStarted
        KB_StopShots.Text = "Stop Shots"
    End Sub

    Private Sub _SelectedCamera_CameraPeriodicShotsEnded(sender As Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicShotsEnded
        KB_StopShots.Text = "Stop Shots"
        ' Reassigning the same camera re-runs SetFields, which resets the inputs and re-enables
        ' Start.
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraSchedulerImageSaved(sender As Object, e As CameraSchedulerImageSavedReport) Handles _SelectedCamera.CameraSchedulerImageSaved
        CIB.SelectedImagePath = "" 'clear picture box
        ' The border shows green only while the new image path is being loaded, then it returns to
        ' the inactive colour.
        KG_LastShot.StateCommon.Border.Color1 = Drawing.Color.DarkGreen
        CIB.SelectedImagePath = e.ImageFile
        KG_LastShot.StateCommon.Border.Color1 = SystemColors.InactiveBorder
    End Sub

    Private Sub _SelectedCamera_CameraSchedulerImageNotSaved(sender As Object, e As CameraSchedulerImageNotSavedReport) Handles _SelectedCamera.CameraSchedulerImageNotSaved
        CIB.SelectedImagePath = "Unsaved!"
    End Sub

    Private Sub _SelectedCamera_CameraStarted(sender As Object, e As CameraStartedReport) Handles _SelectedCamera.CameraStarted
        ' SetFields still has the final say, because it re-checks Device.IsRunning.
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
