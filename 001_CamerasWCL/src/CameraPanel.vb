''' <summary>
''' A Container with a CameraViewPanel, CameraToolsPanel, and An Header with Camera Name
''' </summary>
Public Class CameraPanel

#Region "Properties"

    ''' <summary>
    ''' Declared WithEvents so each Handles clause below binds to whatever camera this field holds.
    ''' Assigning a new camera moves every subscription to it, and assigning Nothing detaches them
    ''' all. Reports therefore only ever arrive from the camera currently shown.
    ''' </summary>
    Private WithEvents _SelectedCamera As Camera

    ''' <summary>
    ''' Gets or Sets which Camera Is selected.
    ''' </summary>
    Public Property SelectedCamera() As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(ByVal value As Camera)
            ' The field is assigned first so the event bindings switch before anything else runs.
            ' The child controls then receive the same value, which may be Nothing, so the whole
            ' panel always shows one camera.
            _SelectedCamera = value

            'Update Content
            CTP.SelectedCamera = _SelectedCamera
            CVP.SelectedCamera = _SelectedCamera

            ' Both branches rewrite the same four display items (header image, heading,
            ' description and status). No stale text or icon from the previous camera survives a
            ' change of selection.
            If _SelectedCamera IsNot Nothing Then

                'Update Display
                If _SelectedCamera.Infos.CameraType = CameraType.LocalCamera Then
                    ' Only CameraType.LocalCamera gets the camera image; every other camera type
                    ' falls through to the webcam image.
                    Me.HeaderBar.Values.Image = My.Resources.Img_Camera
                Else
                    Me.HeaderBar.Values.Image = My.Resources.Img_Webcam
                End If
                Me.HeaderBar.Values.Heading = _SelectedCamera.Infos.CameraName
                ' The id is wrapped in parentheses under the name. For example, an id of 3 is
                ' shown as "(3)".
                Me.HeaderBar.Values.Description = "(" & _SelectedCamera.Infos.CameraId & ")"

                ' Selecting a camera overwrites whatever report message was showing. _LastReport
                ' is not touched here, so the details dialog still opens the most recent report
                ' received before this selection.
                Me.StatusBar.Values.Heading = "Camera Selected And Ready"
                Me.StatusBar_BSA_Details.Image = My.Resources.Img_CamGreen16

            Else

                'Update Display
                Me.HeaderBar.Values.Image = My.Resources.Img_Webcam
                ' Placeholder texts shown while no camera is selected; the red icon marks the
                ' empty state.
                Me.HeaderBar.Values.Heading = "Camera Name"
                Me.HeaderBar.Values.Description = "(Camera Id)"

                Me.StatusBar.Values.Heading = "No Camera Selected"
                Me.StatusBar_BSA_Details.Image = My.Resources.Img_CamRed16

            End If



        End Set
    End Property

    ''' <summary>
    ''' Starts as True to match a header bar that is visible by default. It only stays in step with
    ''' HeaderBar.Visible when visibility is changed through the property below.
    ''' </summary>
    Private _HeaderBarVisible As Boolean = True

    ''' <summary>
    ''' Gets or Sets the visibility of the Header Bar (Default=True)
    ''' </summary>
    Public Property HeaderBarVisible As Boolean
        Get
            ' Returns the stored flag rather than reading HeaderBar.Visible, so direct changes to
            ' the bar are not reflected here.
            Return _HeaderBarVisible
        End Get
        Set(value As Boolean)

            'Suspend-Display
            Me.SuspendLayout()

            'Set Visibility
            _HeaderBarVisible = value

            'Set Bar Visibility
            Me.HeaderBar.Visible = value

            'Resume Display
            Me.ResumeLayout()

        End Set
    End Property

#End Region

#Region "Reports"

    ''' <summary>
    ''' Holds the most recent non-null report handled by SetStatusReport. It stays Nothing until the
    ''' first report arrives, and it is never cleared afterwards.
    ''' </summary>
    Private _LastReport As CameraReport

    ''' <summary>
    ''' Sets the status Of The Panel By A Report
    ''' </summary>
    Private Sub SetStatusReport(report As CameraReport)

        'Has Report
        If report IsNot Nothing Then

            'Store Last Report
            _LastReport = report

            'Set Icon For Activity Or Error
            If report.Type = CameraReportType.Activity Then
                ' Only Activity and Error reports change the icon. A report of any other type
                ' keeps the current icon but still replaces the status message below it.
                Me.StatusBar_BSA_Details.Image = My.Resources.Img_CamGreen16
            ElseIf report.Type = CameraReportType.Error Then
                Me.StatusBar_BSA_Details.Image = My.Resources.Img_CamRed16
            End If

            'Set Message
            Me.StatusBar.Values.Heading = report.Description

        End If

    End Sub

    ''' <summary>
    ''' Each click opens a new non-modal dialog, so several can be open at once, each fixed to the
    ''' report current when it was opened.
    ''' </summary>
    Private Sub StatusBar_BSA_Details_Click(sender As System.Object, e As System.EventArgs) Handles StatusBar_BSA_Details.Click

        'Create Report Dialog
        Dim Dialog As New CameraReportDialog
        ' This may be Nothing if no report has been received since the panel was created.
        Dialog.Report = _LastReport

        'Show Dialog
        Dialog.Show()

    End Sub

    ''' <summary>
    ''' Each handler from here on forwards its report argument unchanged to SetStatusReport. The
    ''' status bar therefore always shows whichever event from the selected camera came last.
    ''' </summary>
    Private Sub _SelectedCamera_CameraAborted(sender As System.Object, e As CameraAbortedReport) Handles _SelectedCamera.CameraAborted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraDetectorImageNotSaved(sender As System.Object, e As CameraDetectorImageNotSavedReport) Handles _SelectedCamera.CameraDetectorImageNotSaved
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraDetectorImageSaved(sender As System.Object, e As CameraDetectorImageSavedReport) Handles _SelectedCamera.CameraDetectorImageSaved
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraNotRestarted(sender As System.Object, e As CameraNotRestartedReport) Handles _SelectedCamera.CameraNotRestarted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraNotStarted(sender As System.Object, e As CameraNotStartedReport) Handles _SelectedCamera.CameraNotStarted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraNotStopped(sender As System.Object, e As CameraNotStoppedReport) Handles _SelectedCamera.CameraNotStopped
        SetStatusReport(e)
    End Sub

    ''' <summary>
    ''' The periodic record and shot events all share the general CameraActivityReport type instead
    ''' of a dedicated report class.
    ''' </summary>
    Private Sub _SelectedCamera_CameraPeriodicRecordsFinished(sender As System.Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicRecordsFinished
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraPeriodicRecordsScheduled(sender As System.Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicRecordsScheduled
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraPeriodicRecordsStarted(sender As System.Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicRecordsStarted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraPeriodicShotsEnded(sender As System.Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicShotsEnded
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraPeriodicShotsStarted(sender As System.Object, e As CameraActivityReport) Handles _SelectedCamera.CameraPeriodicShotsStarted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraRecordingCanceled(sender As System.Object, e As CameraRecordingCanceledReport) Handles _SelectedCamera.CameraRecordingCanceled
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraRecordingFinished(sender As System.Object, e As CameraRecordingFinishedReport) Handles _SelectedCamera.CameraRecordingFinished
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraRecordingNotStarted(sender As System.Object, e As CameraRecordingNotStartedReport) Handles _SelectedCamera.CameraRecordingNotStarted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraRecordingStarted(sender As System.Object, e As CameraRecordingStartedReport) Handles _SelectedCamera.CameraRecordingStarted
        SetStatusReport(e)
    End Sub

    ''' <summary>
    ''' The name is read back from the camera's current Infos, not from the report. The id
    ''' description in the header is left as it was, since a rename only changes the heading.
    ''' </summary>
    Private Sub _SelectedCamera_CameraRenamed(sender As System.Object, e As CameraRenamedReport) Handles _SelectedCamera.CameraRenamed

        'Set Camera Name
        Me.HeaderBar.Values.Heading = _SelectedCamera.Infos.CameraName

        'Set Status Report
        SetStatusReport(e)

    End Sub

    ''' <summary>
    ''' Restarting and Restarted arrive as separate events, so the status moves from the first
    ''' message to the second as the camera raises them.
    ''' </summary>
    Private Sub _SelectedCamera_CameraRestarted(sender As System.Object, e As CameraRestartedReport) Handles _SelectedCamera.CameraRestarted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraRestarting(sender As System.Object, e As CameraRestartingReport) Handles _SelectedCamera.CameraRestarting
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraSchedulerImageNotSaved(sender As System.Object, e As CameraSchedulerImageNotSavedReport) Handles _SelectedCamera.CameraSchedulerImageNotSaved
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraSchedulerImageSaved(sender As System.Object, e As CameraSchedulerImageSavedReport) Handles _SelectedCamera.CameraSchedulerImageSaved
        SetStatusReport(e)
    End Sub

    ''' <summary>
    ''' Starting, Started, Stopping and Stopped each overwrite the status in the order the camera
    ''' raises them; only the last one remains visible.
    ''' </summary>
    Private Sub _SelectedCamera_CameraStarted(sender As System.Object, e As CameraStartedReport) Handles _SelectedCamera.CameraStarted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraStarting(sender As System.Object, e As CameraStartingReport) Handles _SelectedCamera.CameraStarting
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraStopped(sender As System.Object, e As CameraStoppedReport) Handles _SelectedCamera.CameraStopped
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraStopping(sender As System.Object, e As CameraStoppingReport) Handles _SelectedCamera.CameraStopping
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraUserImageNotSaved(sender As System.Object, e As CameraUserImageNotSavedReport) Handles _SelectedCamera.CameraUserImageNotSaved
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraUserImageSaved(sender As System.Object, e As CameraUserImageSavedReport) Handles _SelectedCamera.CameraUserImageSaved
        SetStatusReport(e)
    End Sub

    ''' <summary>
    ''' Motion appearing and disappearing both go through the same path, and their icon depends only
    ''' on the report's Type.
    ''' </summary>
    Private Sub _SelectedCamera_CameraWatchingMotionAppeared(sender As System.Object, e As CameraWatchingMotionAppearedReport) Handles _SelectedCamera.CameraWatchingMotionAppeared
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraWatchingMotionDisappeared(sender As System.Object, e As CameraWatchingMotionDisappearedReport) Handles _SelectedCamera.CameraWatchingMotionDisappeared
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraWatchingNotWaiting(sender As System.Object, e As CameraWatchingNotWaitingReport) Handles _SelectedCamera.CameraWatchingNotWaiting
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraWatchingStarted(sender As System.Object, e As CameraWatchingStartedReport) Handles _SelectedCamera.CameraWatchingStarted
        SetStatusReport(e)
    End Sub

    Private Sub _SelectedCamera_CameraWatchingStopped(sender As System.Object, e As CameraWatchingStoppedReport) Handles _SelectedCamera.CameraWatchingStopped
        SetStatusReport(e)
    End Sub

    ''' <summary>
    ''' This is the last watching-state event. Like the others, it also becomes the report the
    ''' details dialog shows until a newer one arrives.
    ''' </summary>
    Private Sub _SelectedCamera_CameraWatchingWaiting(sender As System.Object, e As CameraWatchingWaitingReport) Handles _SelectedCamera.CameraWatchingWaiting
        SetStatusReport(e)
    End Sub


#End Region

End Class
