''' <summary>
''' Builds one camera out of an infos object for its settings and a device object for live frames,
''' both chosen by camera type, and hangs a directory, imaging, recording, watching and reporting
''' part on them. Both constructors build these parts in the same order, and each part gets the
''' parts built before it. Every event a part raises is caught by a handler here and raised again as
''' this camera's own event, with the camera as sender, through Relay. Dispose saves notes and
''' reports first. It then disposes the parts, then the device, then the infos.
''' </summary>
Public Class Camera
    Implements IDisposable

    '======================================================================================================================
    ' Constructors
    '======================================================================================================================

    Sub New(camType As CameraType, cameraid As String)

        ' If camType matches none of the three cases, _Infos and _Device stay Nothing and the
        ' parts below are built with Nothing. Assigning the WithEvents fields is what attaches the
        ' Handles methods further down.
        Select Case camType

            Case CameraType.LocalCamera
                ' The infos is built first from the id, and the device is built from that same
                ' infos. This keeps the infos class and the device class of one kind together,
                ' which the casts in Dispose depend on.
                _Infos = New LocalCameraInfos(cameraid)
                _Device = New LocalCameraDevice(_Infos)

            Case CameraType.JpegCamera
                _Infos = New JpegCameraInfos(cameraid)
                _Device = New JpegCameraDevice(_Infos)

            Case CameraType.MjpegCamera
                _Infos = New MjpegCameraInfos(cameraid)
                _Device = New MjpegCameraDevice(_Infos)

        End Select

        ' The order matters: Directory needs the infos, Imaging and Recording need the device and
        ' directory, Watching needs Imaging and Recording, and Reporting needs all of them. Moving
        ' a line up would hand a part Nothing.
        _Directory = New CameraDirectory(_Infos)
        _Imaging = New CameraImaging(_Device, _Directory)
        _Recording = New CameraRecording(_Device, _Directory)
        _Watching = New CameraWatching(_Device, _Imaging, _Recording)
        _Reporting = New CameraReporting(_Infos, _Device, _Directory, _Imaging, _Recording, _Watching)

    End Sub

    ''' <summary>
    ''' Takes an infos built elsewhere and picks the device from its CameraType alone. The infos
    ''' class itself is not checked. If the infos is one of the three known classes, Dispose will
    ''' later dispose it, so this camera takes it over.
    ''' </summary>
    Sub New(camerainfos As ICameraInfos)

        ' Assigned before the Select because the Select reads its CameraType. The assignment also
        ' hooks the CameraRenamed handler to this infos.
        _Infos = camerainfos

        ' With a CameraType outside the three cases, _Device stays Nothing, just as in the first
        ' constructor.
        Select Case _Infos.CameraType

            Case CameraType.LocalCamera
                _Device = New LocalCameraDevice(_Infos)

            Case CameraType.JpegCamera
                _Device = New JpegCameraDevice(_Infos)

            Case CameraType.MjpegCamera
                _Device = New MjpegCameraDevice(_Infos)

        End Select

        ' Same build order as in the first constructor, for the same reason.
        _Directory = New CameraDirectory(_Infos)
        _Imaging = New CameraImaging(_Device, _Directory)
        _Recording = New CameraRecording(_Device, _Directory)
        _Watching = New CameraWatching(_Device, _Imaging, _Recording)
        _Reporting = New CameraReporting(_Infos, _Device, _Directory, _Imaging, _Recording, _Watching)

    End Sub

    '======================================================================================================================
    ' Infos : Configuration
    '======================================================================================================================

    Private WithEvents _Infos As ICameraInfos
    ''' <summary>
    ''' All part properties are read-only, so the objects whose events are handled here cannot be
    ''' swapped after construction.
    ''' </summary>
    Public ReadOnly Property Infos As ICameraInfos

        Get
            Return _Infos
        End Get
    End Property

    '======================================================================================================================
    ' Device : Live image frame handling
    '======================================================================================================================
    Private WithEvents _Device As ICameraDevice
    ''' <summary>
    ''' The returned device is the one whose events the Handles methods below relay. Handlers
    ''' attached straight to it receive the device as sender and run on the device's own thread.
    ''' </summary>
    Public ReadOnly Property Device As ICameraDevice
        Get
            Return _Device
        End Get
    End Property

    '======================================================================================================================
    ' Directory
    '======================================================================================================================
    Private WithEvents _Directory As CameraDirectory
    ''' <summary>
    ''' Returns Nothing once Dispose has run, because the field is cleared there.
    ''' </summary>
    Public ReadOnly Property Directory As CameraDirectory
        Get
            Return _Directory
        End Get
    End Property

    '======================================================================================================================
    ' Imaging
    '======================================================================================================================
    Private WithEvents _Imaging As CameraImaging
    Public ReadOnly Property Imaging As CameraImaging
        Get
            Return _Imaging
        End Get
    End Property

    '======================================================================================================================
    ' Recording
    '======================================================================================================================
    Private WithEvents _Recording As CameraRecording
    Public ReadOnly Property Recording As CameraRecording
        Get
            Return _Recording
        End Get
    End Property

    '======================================================================================================================
    ' Watching
    '======================================================================================================================
    Private WithEvents _Watching As CameraWatching
    Public ReadOnly Property Watching As CameraWatching
        Get
            Return _Watching
        End Get
    End Property

    '======================================================================================================================
    ' Reporting
    '======================================================================================================================
    Private WithEvents _Reporting As CameraReporting
    Public ReadOnly Property Reporting As CameraReporting
        Get
            Return _Reporting
        End Get
    End Property

#Region " CAMERA RELATED EVENTS "

    ''' <summary>
    ''' The context of the thread that made this Camera, Nothing where that thread has none.
    ''' </summary>
    Private ReadOnly _Context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current

    ''' <summary>
    ''' Parts raise their events on their own threads (device frames, timers, recorders, watching),
    ''' and the windows that handle them may only be touched on their own thread. Each event is
    ''' posted to the context of the thread that made this Camera, in the order it was raised and
    ''' without making the part wait; it is dropped if this Camera is disposed by then. Where that
    ''' thread has no context, the event is raised at once.
    ''' </summary>
    Private Sub Relay(raise As Action)
        ' With no context, for instance when the camera is made on a pool thread, the event runs
        ' at once on the part's thread. The disposedValue check is not made on this path.
        If _Context Is Nothing Then
            raise()
        Else
            ' Post returns at once. disposedValue is read when the callback runs on the context
            ' thread, not when it is posted. For example, an event posted just before Dispose and
            ' run after it is dropped.
            _Context.Post(Sub(state) If Not disposedValue Then raise(), Nothing)
        End If
    End Sub

    '======================================================================================================================
    ' Infos related events
    '======================================================================================================================

    Public Event CameraRenamed As EventHandler(Of CameraRenamedReport)
    Private Sub _Infos_CameraRenamed(sender As Object, e As CameraRenamedReport) Handles _Infos.CameraRenamed
        ' Each handler replaces the sender with Me and passes e through unchanged. A subscriber
        ' therefore sees the camera, not the infos or device, and gets the same report object the
        ' part made.
        Relay(Sub() RaiseEvent CameraRenamed(Me, e))
    End Sub

    '======================================================================================================================
    ' Device related events
    '======================================================================================================================

    Public Event CameraAborted As EventHandler(Of CameraAbortedReport)
    ''' <summary>
    ''' All device events follow the same pattern. They are queued in the order the device raised
    ''' them, so a start-then-stop pair keeps its order on the context thread.
    ''' </summary>
    Private Sub _Device_CameraAborted(sender As Object, e As CameraAbortedReport) Handles _Device.CameraAborted
        Relay(Sub() RaiseEvent CameraAborted(Me, e))
    End Sub

    Public Event CameraNotRestarted As EventHandler(Of CameraNotRestartedReport)
    Private Sub _Device_CameraNotRestarted(sender As Object, e As CameraNotRestartedReport) Handles _Device.CameraNotRestarted
        Relay(Sub() RaiseEvent CameraNotRestarted(Me, e))
    End Sub

    Public Event CameraNotStarted As EventHandler(Of CameraNotStartedReport)
    Private Sub _Device_CameraNotStarted(sender As Object, e As CameraNotStartedReport) Handles _Device.CameraNotStarted
        Relay(Sub() RaiseEvent CameraNotStarted(Me, e))
    End Sub

    Public Event CameraNotStopped As EventHandler(Of CameraNotStoppedReport)
    Private Sub _Device_CameraNotStopped(sender As Object, e As CameraNotStoppedReport) Handles _Device.CameraNotStopped
        Relay(Sub() RaiseEvent CameraNotStopped(Me, e))
    End Sub

    Public Event CameraRestarted As EventHandler(Of CameraRestartedReport)
    Private Sub _Device_CameraRestarted(sender As Object, e As CameraRestartedReport) Handles _Device.CameraRestarted
        Relay(Sub() RaiseEvent CameraRestarted(Me, e))
    End Sub

    Public Event CameraRestarting As EventHandler(Of CameraRestartingReport)
    Private Sub _Device_CameraRestarting(sender As Object, e As CameraRestartingReport) Handles _Device.CameraRestarting
        Relay(Sub() RaiseEvent CameraRestarting(Me, e))
    End Sub

    Public Event CameraSecondWorking As EventHandler(Of EventArgs)
    ''' <summary>
    ''' The device event CameraSecondWorkingEllapsed is raised again here under the name
    ''' CameraSecondWorking, with plain EventArgs passed through.
    ''' </summary>
    Private Sub _Device_CameraSecondWorkingEllapsed(sender As Object, e As EventArgs) Handles _Device.CameraSecondWorkingEllapsed
        Relay(Sub() RaiseEvent CameraSecondWorking(Me, e))
    End Sub

    Public Event CameraStarted As EventHandler(Of CameraStartedReport)
    Private Sub _Device_CameraStarted(sender As Object, e As CameraStartedReport) Handles _Device.CameraStarted
        Relay(Sub() RaiseEvent CameraStarted(Me, e))
    End Sub

    Public Event CameraStarting As EventHandler(Of CameraStartingReport)
    Private Sub _Device_CameraStarting(sender As Object, e As CameraStartingReport) Handles _Device.CameraStarting
        Relay(Sub() RaiseEvent CameraStarting(Me, e))
    End Sub

    Public Event CameraStopped As EventHandler(Of CameraStoppedReport)
    Private Sub _Device_CameraStopped(sender As Object, e As CameraStoppedReport) Handles _Device.CameraStopped
        Relay(Sub() RaiseEvent CameraStopped(Me, e))
    End Sub

    Public Event CameraStopping As EventHandler(Of CameraStoppingReport)
    Private Sub _Device_CameraStopping(sender As Object, e As CameraStoppingReport) Handles _Device.CameraStopping
        Relay(Sub() RaiseEvent CameraStopping(Me, e))
    End Sub

    '======================================================================================================================
    ' Imaging related events
    '======================================================================================================================

    Public Event CameraDetectorImageNotSaved As EventHandler(Of CameraDetectorImageNotSavedReport)
    ''' <summary>
    ''' Imaging reports detector, scheduler and user saves as separate saved and not-saved events.
    ''' Each is relayed on its own, so a subscriber picks the sources it wants.
    ''' </summary>
    Private Sub _Imaging_CameraDetectorImageNotSaved(sender As Object, e As CameraDetectorImageNotSavedReport) Handles _Imaging.CameraDetectorImageNotSaved
        Relay(Sub() RaiseEvent CameraDetectorImageNotSaved(Me, e))
    End Sub

    Public Event CameraDetectorImageSaved As EventHandler(Of CameraDetectorImageSavedReport)
    Private Sub _Imaging_CameraDetectorImageSaved(sender As Object, e As CameraDetectorImageSavedReport) Handles _Imaging.CameraDetectorImageSaved
        Relay(Sub() RaiseEvent CameraDetectorImageSaved(Me, e))
    End Sub

    Public Event CameraPeriodicShotsEnded As EventHandler(Of CameraActivityReport)
    ''' <summary>
    ''' The periodic-shot start and end events both carry a CameraActivityReport. Only the event
    ''' name tells them apart.
    ''' </summary>
    Private Sub _Imaging_CameraPeriodicShotsEnded(sender As Object, e As CameraActivityReport) Handles _Imaging.CameraPeriodicShotsEnded
        Relay(Sub() RaiseEvent CameraPeriodicShotsEnded(Me, e))
    End Sub

    Public Event CameraPeriodicShotsStarted As EventHandler(Of CameraActivityReport)
    Private Sub _Imaging_CameraPeriodicShotsStarted(sender As Object, e As CameraActivityReport) Handles _Imaging.CameraPeriodicShotsStarted
        Relay(Sub() RaiseEvent CameraPeriodicShotsStarted(Me, e))
    End Sub

    Public Event CameraSchedulerImageNotSaved As EventHandler(Of CameraSchedulerImageNotSavedReport)
    Private Sub _Imaging_CameraSchedulerImageNotSaved(sender As Object, e As CameraSchedulerImageNotSavedReport) Handles _Imaging.CameraSchedulerImageNotSaved
        Relay(Sub() RaiseEvent CameraSchedulerImageNotSaved(Me, e))
    End Sub

    Public Event CameraSchedulerImageSaved As EventHandler(Of CameraSchedulerImageSavedReport)
    Private Sub _Imaging_CameraSchedulerImageSaved(sender As Object, e As CameraSchedulerImageSavedReport) Handles _Imaging.CameraSchedulerImageSaved
        Relay(Sub() RaiseEvent CameraSchedulerImageSaved(Me, e))
    End Sub

    Public Event CameraUserImageNotSaved As EventHandler(Of CameraUserImageNotSavedReport)
    Private Sub _Imaging_CameraUserImageNotSaved(sender As Object, e As CameraUserImageNotSavedReport) Handles _Imaging.CameraUserImageNotSaved
        Relay(Sub() RaiseEvent CameraUserImageNotSaved(Me, e))
    End Sub

    Public Event CameraUserImageSaved As EventHandler(Of CameraUserImageSavedReport)
    Private Sub _Imaging_CameraUserImageSaved(sender As Object, e As CameraUserImageSavedReport) Handles _Imaging.CameraUserImageSaved
        Relay(Sub() RaiseEvent CameraUserImageSaved(Me, e))
    End Sub

    '======================================================================================================================
    ' Recording related events
    '======================================================================================================================

    Public Event CameraPeriodicRecordsFinished As EventHandler(Of CameraActivityReport)
    ''' <summary>
    ''' Recording's periodic events share CameraActivityReport in the same way. The single recording
    ''' events each carry their own report type.
    ''' </summary>
    Private Sub _Recording_CameraPeriodicRecordsFinished(sender As Object, e As CameraActivityReport) Handles _Recording.CameraPeriodicRecordsFinished
        Relay(Sub() RaiseEvent CameraPeriodicRecordsFinished(Me, e))
    End Sub

    Public Event CameraPeriodicRecordsScheduled As EventHandler(Of CameraActivityReport)
    Private Sub _Recording_CameraPeriodicRecordsScheduled(sender As Object, e As CameraActivityReport) Handles _Recording.CameraPeriodicRecordsScheduled
        Relay(Sub() RaiseEvent CameraPeriodicRecordsScheduled(Me, e))
    End Sub

    Public Event CameraPeriodicRecordsStarted As EventHandler(Of CameraActivityReport)
    Private Sub _Recording_CameraPeriodicRecordsStarted(sender As Object, e As CameraActivityReport) Handles _Recording.CameraPeriodicRecordsStarted
        Relay(Sub() RaiseEvent CameraPeriodicRecordsStarted(Me, e))
    End Sub

    Public Event CameraRecordingCanceled As EventHandler(Of CameraRecordingCanceledReport)
    ''' <summary>
    ''' A canceled recording comes as its own event, separate from finished and not started.
    ''' </summary>
    Private Sub _Recording_CameraRecordingCanceled(sender As Object, e As CameraRecordingCanceledReport) Handles _Recording.CameraRecordingCanceled
        Relay(Sub() RaiseEvent CameraRecordingCanceled(Me, e))
    End Sub

    Public Event CameraRecordingFinished As EventHandler(Of CameraRecordingFinishedReport)
    Private Sub _Recording_CameraRecordingFinished(sender As Object, e As CameraRecordingFinishedReport) Handles _Recording.CameraRecordingFinished
        Relay(Sub() RaiseEvent CameraRecordingFinished(Me, e))
    End Sub

    Public Event CameraRecordingNotStarted As EventHandler(Of CameraRecordingNotStartedReport)
    Private Sub _Recording_CameraRecordingNotStarted(sender As Object, e As CameraRecordingNotStartedReport) Handles _Recording.CameraRecordingNotStarted
        Relay(Sub() RaiseEvent CameraRecordingNotStarted(Me, e))
    End Sub

    Public Event CameraRecordingStarted As EventHandler(Of CameraRecordingStartedReport)
    Private Sub _Recording_CameraRecordingStarted(sender As Object, e As CameraRecordingStartedReport) Handles _Recording.CameraRecordingStarted
        Relay(Sub() RaiseEvent CameraRecordingStarted(Me, e))
    End Sub

    '======================================================================================================================
    ' Watching related events
    '======================================================================================================================

    Public Event CameraWatchingMotionAppeared As EventHandler(Of CameraWatchingMotionAppearedReport)
    ''' <summary>
    ''' Watching events are relayed the same way. Appeared and disappeared keep the order Watching
    ''' raised them in, as long as a context exists.
    ''' </summary>
    Private Sub _Watching_CameraWatchingMotionAppeared(sender As Object, e As CameraWatchingMotionAppearedReport) Handles _Watching.CameraWatchingMotionAppeared
        Relay(Sub() RaiseEvent CameraWatchingMotionAppeared(Me, e))
    End Sub

    Public Event CameraWatchingMotionDisappeared As EventHandler(Of CameraWatchingMotionDisappearedReport)
    Private Sub _Watching_CameraWatchingMotionDisappeared(sender As Object, e As CameraWatchingMotionDisappearedReport) Handles _Watching.CameraWatchingMotionDisappeared
        Relay(Sub() RaiseEvent CameraWatchingMotionDisappeared(Me, e))
    End Sub

    Public Event CameraWatchingNotWaiting As EventHandler(Of CameraWatchingNotWaitingReport)
    Private Sub _Watching_CameraWatchingNotWaiting(sender As Object, e As CameraWatchingNotWaitingReport) Handles _Watching.CameraWatchingNotWaiting
        Relay(Sub() RaiseEvent CameraWatchingNotWaiting(Me, e))
    End Sub

    Public Event CameraWatchingStarted As EventHandler(Of CameraWatchingStartedReport)
    Private Sub _Watching_CameraWatchingStarted(sender As Object, e As CameraWatchingStartedReport) Handles _Watching.CameraWatchingStarted
        Relay(Sub() RaiseEvent CameraWatchingStarted(Me, e))
    End Sub

    Public Event CameraWatchingStopped As EventHandler(Of CameraWatchingStoppedReport)
    Private Sub _Watching_CameraWatchingStopped(sender As Object, e As CameraWatchingStoppedReport) Handles _Watching.CameraWatchingStopped
        Relay(Sub() RaiseEvent CameraWatchingStopped(Me, e))
    End Sub

    Public Event CameraWatchingWaiting As EventHandler(Of CameraWatchingWaitingReport)
    Private Sub _Watching_CameraWatchingWaiting(sender As Object, e As CameraWatchingWaitingReport) Handles _Watching.CameraWatchingWaiting
        Relay(Sub() RaiseEvent CameraWatchingWaiting(Me, e))
    End Sub

#End Region

#Region " IDisposable Support "

    ''' <summary>
    ''' This flag is also read by the callbacks Relay posts. Once it is True, queued events that
    ''' have not yet run are dropped.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(disposing As Boolean)

        ' A second call skips all the work, so the parts are never disposed twice through this
        ' camera.
        If Not Me.disposedValue Then

            ' With disposing False, nothing is released here. Only the flag is set below.
            If disposing Then
                ' Final actions before dispose
                Reporting.PersistNotes()
                ' Notes and reports are saved while Reporting and the parts it was built with are
                ' still alive, before any of them is disposed.
                Reporting.PersistReports()
                ' Disposes everything
                Reporting.Dispose()
                ' Reporting goes first because it was built on Imaging, Recording and Watching.
                ' Those go before the device and infos they were built on.
                Imaging.Dispose()
                Recording.Dispose()
                Watching.Dispose()
                ' The device is cast to the class that pairs with the infos class, so this works
                ' only while the two stay paired as the constructors build them. The device is
                ' released before its infos. With an infos of any other class, only its device is
                ' disposed. _Directory is only dropped, not disposed.
                If TypeOf _Infos Is LocalCameraInfos Then
                    ' This cast throws if the device class does not match the infos class. That
                    ' can only happen when the second constructor got an infos of a known class
                    ' whose CameraType names another kind.
                    CType(_Device, LocalCameraDevice).Dispose()
                    CType(_Infos, LocalCameraInfos).Dispose()
                ElseIf TypeOf _Infos Is JpegCameraInfos Then
                    CType(_Device, JpegCameraDevice).Dispose()
                    CType(_Infos, JpegCameraInfos).Dispose()
                ElseIf TypeOf _Infos Is MjpegCameraInfos Then
                    CType(_Device, MjpegCameraDevice).Dispose()
                    CType(_Infos, MjpegCameraInfos).Dispose()
                ElseIf TypeOf _Device Is IDisposable Then
                    ' Also reached when _Infos is Nothing, since TypeOf on Nothing is False.
                    CType(_Device, IDisposable).Dispose()
                End If
                ' Removes directory reference
                _Directory = Nothing
            End If

        End If
        ' Set outside both Ifs, so a call with disposing False also marks the camera disposed. Any
        ' event Relay posts after that point is dropped.
        Me.disposedValue = True

    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Tells the garbage collector not to run a finalizer for this object, since cleanup has
        ' already run through Dispose(True).
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
