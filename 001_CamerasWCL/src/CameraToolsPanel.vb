''' <summary>
''' A toolbar panel that drives one camera at a time: it starts, restarts and stops the device,
''' changes its frame size, takes shots, controls recording and opens detail forms for that camera.
''' Assigning SelectedCamera is the central step. It rebuilds the menus and resets the status
''' labels, and every later click acts on that camera. The camera's report events feed back into the
''' same setter or toggle the recording buttons, so the toolbar follows the device's state. A
''' once-per-second event refreshes the frame rate, frame size and clock labels, and each detail
''' form keeps its button disabled until that form closes.
''' </summary>
Public Class CameraToolsPanel

    Private Sub CameraToolsPanel_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This shared Control flag turns off WinForms' cross-thread check for every control in the
        ' process. Handlers below that set menu and label properties therefore raise no exception
        ' if a camera event arrives off the UI thread.
        CheckForIllegalCrossThreadCalls = False
    End Sub

#Region "Forms Management"
    ''' <summary>
    ''' Each form field is WithEvents so its FormClosed handler can re-enable the matching toolbar
    ''' button; each field holds only the most recently opened instance.
    ''' </summary>
    Private WithEvents CInfosForm As CameraInfosForm
    Private WithEvents CDirectoryForm As CameraDirectoryForm
    Private WithEvents CReportingForm As CameraReportingForm
    Private WithEvents CImagingForm As CameraImagingForm
    Private WithEvents CRecordingForm As CameraRecordingForm
    Private WithEvents CWatchingForm As CameraWatchingForm
#End Region

#Region "Camera Informations"
    ''' <summary>
    ''' Because this field is WithEvents, assigning it moves the Handles subscriptions below from
    ''' the old camera to the new one.
    ''' </summary>
    Private WithEvents _SelectedCamera As Camera
    Public Property SelectedCamera() As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(ByVal value As Camera)
            ' Re-assigning the same camera, as the report handlers do, re-runs the whole refresh
            ' below and leaves the subscriptions on that camera.
            _SelectedCamera = value
            ' With Nothing the whole panel is disabled, which also disables its child menus, so
            ' the click handlers that dereference _SelectedCamera cannot fire.
            If Not _SelectedCamera Is Nothing Then
                Enabled = True
                ' Only local devices list their allowed sizes and a property page; any other type
                ' hides LFS and shows WFS instead.
                If _SelectedCamera.Infos.CameraType = CameraType.LocalCamera Then
                    ' The list is cleared first so switching cameras does not accumulate sizes;
                    ' each item's text is later parsed back by SizeFromString in LFS_ItemClicked.
                    LFS.Items.Clear()
                    For Each S As Size In CType(_SelectedCamera.Device, LocalCameraDevice).AllowedFramesSizes
                        LFS.Items.Add(New ToolStripMenuItem(S.FrameSizeString))
                    Next
                    DeviceTSMI_VideoProperties.Enabled = True
                    DeviceTSMI_LFS.Visible = True
                    DeviceTSMI_WFS.Visible = False
                Else
                    DeviceTSMI_VideoProperties.Enabled = False
                    DeviceTSMI_LFS.Visible = False
                    DeviceTSMI_WFS.Visible = True
                End If
                ' The three recording buttons mirror the camera's current state, so exactly one of
                ' start or stop/cancel is usable.
                Dim RecordingEnabled As Boolean = _SelectedCamera.Recording.IsUserRecording
                MenuTSB_StartRecord.Enabled = Not RecordingEnabled
                MenuTSB_StopRecord.Enabled = RecordingEnabled
                MenuTSB_CancelRecord.Enabled = RecordingEnabled
                ' The labels reset to zero placeholders until the next CameraSecondWorking event
                ' fills them.
                MenuTSL_FrameRate.Text = 0R.FPSString(2)
                MenuTSL_FrameSize.Text = New Size(0, 0).FrameSizeString
                MenuTSL_CameraTime.Text = TimeSpan.Zero.ToShortText
            Else
                Enabled = False
            End If
        End Set
    End Property
#End Region

#Region "Device Menu"
    Private Sub DeviceTSMI_Start_Click(sender As Object, e As EventArgs) Handles DeviceTSMI_Start.Click
        _SelectedCamera.Device.Start()
    End Sub
    Private Sub DeviceTSMI_Restart_Click(sender As Object, e As EventArgs) Handles DeviceTSMI_Restart.Click
        _SelectedCamera.Device.Restart()
    End Sub
    Private Sub DeviceTSMI_Stop_Click(sender As Object, e As EventArgs) Handles DeviceTSMI_Stop.Click
        _SelectedCamera.Device.Stop()
    End Sub
    Private Sub DeviceTSMI_VideoProperties_Click(sender As Object, e As EventArgs) Handles DeviceTSMI_VideoProperties.Click
        ' This cast assumes an AForge DirectShow capture device, which matches the setter enabling
        ' this item only for LocalCamera. IntPtr.Zero gives the property page no owner window.
        CType(_SelectedCamera.Infos.VideoSource, AForge.Video.DirectShow.VideoCaptureDevice).DisplayPropertyPage(IntPtr.Zero)
    End Sub
    ''' <summary>
    ''' The clicked text is turned back into a Size, for example an item produced by
    ''' FrameSizeString. A stopped device is started at that size, while a running one is restarted
    ''' with it.
    ''' </summary>
    Private Sub LFS_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles LFS.ItemClicked
        Dim NewSize As Size = e.ClickedItem.Text.SizeFromString
        If Not _SelectedCamera.Device.IsRunning Then
            _SelectedCamera.Device.Start(NewSize)
        Else
            _SelectedCamera.Device.Restart(NewSize)
        End If
    End Sub
    ''' <summary>
    ''' Same start-or-restart choice as LFS_ItemClicked, for items under CIF.
    ''' </summary>
    Private Sub CIF_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles CIF.ItemClicked
        Dim NewSize As Size = e.ClickedItem.Text.SizeFromString
        If Not _SelectedCamera.Device.IsRunning Then
            _SelectedCamera.Device.Start(NewSize)
        Else
            _SelectedCamera.Device.Restart(NewSize)
        End If
    End Sub
    ''' <summary>
    ''' Same start-or-restart choice as LFS_ItemClicked, for items under VGA.
    ''' </summary>
    Private Sub VGA_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles VGA.ItemClicked
        Dim NewSize As Size = e.ClickedItem.Text.SizeFromString
        If Not _SelectedCamera.Device.IsRunning Then
            _SelectedCamera.Device.Start(NewSize)
        Else
            _SelectedCamera.Device.Restart(NewSize)
        End If
    End Sub
#End Region

#Region "Foreground Forms Display"
    Private Sub MenuTSB_Infos_Click(sender As Object, e As EventArgs) Handles MenuTSB_Infos.Click
        ' The button stays disabled while its form is open, so at most one form of each kind is
        ' opened from here; CInfosForm_FormClosed re-enables it.
        MenuTSB_Infos.Enabled = False
        CInfosForm = New CameraInfosForm
        ' The form receives the camera before Show, so it has its data when it first displays.
        CInfosForm.SelectedCamera = _SelectedCamera
        CInfosForm.Show()
    End Sub
    Private Sub MenuTSB_Directory_Click(sender As Object, e As EventArgs) Handles MenuTSB_Directory.Click
        MenuTSB_Directory.Enabled = False
        CDirectoryForm = New CameraDirectoryForm
        CDirectoryForm.SelectedCamera = _SelectedCamera
        CDirectoryForm.Show()
    End Sub
    Private Sub MenuTSB_Reporting_Click(sender As Object, e As EventArgs) Handles MenuTSB_Reporting.Click
        MenuTSB_Reporting.Enabled = False
        CReportingForm = New CameraReportingForm
        CReportingForm.SelectedCamera = _SelectedCamera
        CReportingForm.Show()
    End Sub
    Private Sub MenuTSB_Imaging_Click(sender As Object, e As EventArgs) Handles MenuTSB_Imaging.Click
        MenuTSB_Imaging.Enabled = False
        CImagingForm = New CameraImagingForm
        CImagingForm.SelectedCamera = _SelectedCamera
        CImagingForm.Show()
    End Sub
    Private Sub MenuTSB_Recording_Click(sender As Object, e As EventArgs) Handles MenuTSB_Recording.Click
        MenuTSB_Recording.Enabled = False
        CRecordingForm = New CameraRecordingForm
        CRecordingForm.SelectedCamera = _SelectedCamera
        CRecordingForm.Show()
    End Sub
    Private Sub MenuTSB_Watching_Click(sender As Object, e As EventArgs) Handles MenuTSB_Watching.Click
        MenuTSB_Watching.Enabled = False
        CWatchingForm = New CameraWatchingForm
        CWatchingForm.SelectedCamera = _SelectedCamera
        CWatchingForm.Show()
    End Sub
    ''' <summary>
    ''' Each FormClosed handler re-enables the button disabled by the matching click handler;
    ''' without it that form could not be reopened.
    ''' </summary>
    Private Sub CInfosForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles CInfosForm.FormClosed
        MenuTSB_Infos.Enabled = True
    End Sub
    Private Sub CDirectoryForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles CDirectoryForm.FormClosed
        MenuTSB_Directory.Enabled = True
    End Sub
    Private Sub CReportingForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles CReportingForm.FormClosed
        MenuTSB_Reporting.Enabled = True
    End Sub
    Private Sub CImagingForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles CImagingForm.FormClosed
        MenuTSB_Imaging.Enabled = True
    End Sub
    Private Sub CRecordingForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles CRecordingForm.FormClosed
        MenuTSB_Recording.Enabled = True
    End Sub
    Private Sub CWatchingForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles CWatchingForm.FormClosed
        MenuTSB_Watching.Enabled = True
    End Sub
#End Region

#Region "Devices Interaction Report Handling"
    ''' <summary>
    ''' Every device start, stop, restart or failure report re-assigns the current camera, so the
    ''' setter re-evaluates the device menus and recording buttons and resets the status labels.
    ''' </summary>
    Private Sub _SelectedCamera_CameraAborted(sender As Object, e As CameraAbortedReport) Handles _SelectedCamera.CameraAborted
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraNotRestarted(sender As Object, e As CameraNotRestartedReport) Handles _SelectedCamera.CameraNotRestarted
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraNotStarted(sender As Object, e As CameraNotStartedReport) Handles _SelectedCamera.CameraNotStarted
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraNotStopped(sender As Object, e As CameraNotStoppedReport) Handles _SelectedCamera.CameraNotStopped
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraRestarted(sender As Object, e As CameraRestartedReport) Handles _SelectedCamera.CameraRestarted
        SelectedCamera = _SelectedCamera
    End Sub

    Private Sub _SelectedCamera_CameraStarted(sender As Object, e As CameraStartedReport) Handles _SelectedCamera.CameraStarted
        SelectedCamera = _SelectedCamera
    End Sub
    Private Sub _SelectedCamera_CameraStopped(sender As Object, e As CameraStoppedReport) Handles _SelectedCamera.CameraStopped
        SelectedCamera = _SelectedCamera
    End Sub
    ''' <summary>
    ''' Recording buttons are switched here on the camera's report, not in
    ''' MenuTSB_StartRecord_Click, so they only change once recording has actually begun.
    ''' </summary>
    Private Sub _SelectedCamera_CameraRecordingStarted(sender As Object, e As CameraRecordingStartedReport) Handles _SelectedCamera.CameraRecordingStarted
        MenuTSB_StartRecord.Enabled = False
        MenuTSB_CancelRecord.Enabled = True
        MenuTSB_StopRecord.Enabled = True
    End Sub

    ''' <summary>
    ''' Finishing, failing to start and cancelling all return the buttons to the idle state: start
    ''' enabled, stop and cancel disabled.
    ''' </summary>
    Private Sub _SelectedCamera_CameraRecordingFinished(sender As Object, e As CameraRecordingFinishedReport) Handles _SelectedCamera.CameraRecordingFinished
        MenuTSB_StartRecord.Enabled = True
        MenuTSB_CancelRecord.Enabled = False
        MenuTSB_StopRecord.Enabled = False
    End Sub

    Private Sub _SelectedCamera_CameraRecordingNotStarted(sender As Object, e As CameraRecordingNotStartedReport) Handles _SelectedCamera.CameraRecordingNotStarted
        MenuTSB_StartRecord.Enabled = True
        MenuTSB_CancelRecord.Enabled = False
        MenuTSB_StopRecord.Enabled = False
    End Sub

    Private Sub _SelectedCamera_CameraRecordingCanceled(sender As Object, e As CameraRecordingCanceledReport) Handles _SelectedCamera.CameraRecordingCanceled
        MenuTSB_StartRecord.Enabled = True
        MenuTSB_CancelRecord.Enabled = False
        MenuTSB_StopRecord.Enabled = False
    End Sub

    ''' <summary>
    ''' This runs on each once-per-second report. The rate is formatted with two decimals, and the
    ''' time label shows the local time of day rather than a duration of the camera's work.
    ''' </summary>
    Private Sub _SelectedCamera_CameraSecondWorking(sender As Object, e As EventArgs) Handles _SelectedCamera.CameraSecondWorking
        MenuTSL_FrameRate.Text = _SelectedCamera.Device.FPS.FPSString(2)
        MenuTSL_FrameSize.Text = _SelectedCamera.Device.CurrentFrameSize.FrameSizeString
        MenuTSL_CameraTime.Text = Now.TimeOfDay.ToShortText
    End Sub

#End Region

#Region "Recording"
    Private Sub MenuTSB_TakeAShot_Click(sender As Object, e As EventArgs) Handles MenuTSB_TakeAShot.Click
        _SelectedCamera.Imaging.TakeAShot()
    End Sub
    Private Sub MenuTSB_StartRecord_Click(sender As Object, e As EventArgs) Handles MenuTSB_StartRecord.Click
        ' Both arguments are passed as Nothing. The buttons change only when
        ' CameraRecordingStarted or CameraRecordingNotStarted arrives.
        _SelectedCamera.Recording.StartRecording(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Stop and cancel only ask the camera to act; the buttons reset when CameraRecordingFinished
    ''' or CameraRecordingCanceled is raised.
    ''' </summary>
    Private Sub MenuTSB_StopRecord_Click(sender As Object, e As EventArgs) Handles MenuTSB_StopRecord.Click
        _SelectedCamera.Recording.StopRecording()
    End Sub
    Private Sub MenuTSB_CancelRecord_Click(sender As Object, e As EventArgs) Handles MenuTSB_CancelRecord.Click
        _SelectedCamera.Recording.CancelRecording()
    End Sub

#End Region

End Class
