' Watches a camera's video for motion by queueing a copy of each incoming frame and feeding the
' copies to an AForge motion detector on a background worker. Watching can start at once, or be
' armed for a time-of-day window; in that case a one-second timer checks first for the start and
' then for the end. When the motion level crosses the watch amount, events report that motion
' appeared or disappeared. The class's own handlers for those events play a looping alarm and
' start or stop recording, and image shots are saved on each frame while motion lasts. Detector
' settings are read at each start and reset to their defaults at each stop.
Imports System.ComponentModel
Imports System.IO
Imports AForge.Imaging
Imports AForge.Vision.Motion
Imports AForge.Video
Imports System.Media
Imports System.Timers

Public Class CameraWatching : Implements IDisposable

    ''' <summary>
    ''' A device is required. The imaging and recording helpers are not checked, and they are called
    ''' only when the motion reaction asks for images or videos. The video source is read from the
    ''' device once here, so this watching stays on that source.
    ''' </summary>
    Public Sub New(cameradevice As ICameraDevice, cameraimaging As CameraImaging, camerarecording As CameraRecording)
        If (cameradevice IsNot Nothing) Then
            Me._CamDevice = cameradevice
            Me._VideoSource = Me._CamDevice.VideoSource

            Me._CamImaging = cameraimaging

            Me._CamRecording = camerarecording

            Me._BackWorker = New BackgroundWorker()
            _BackWorker.WorkerSupportsCancellation = True

            ' One timer serves both waits. While armed, it checks each second for the start time;
            ' while running under a schedule, it checks each second for the end time.
            Me._Timer = New System.Timers.Timer()
            _Timer.AutoReset = True
            _Timer.Interval = 1000

            Me._SP = New SoundPlayer()

            ' The four alarm sounds are opened from the resources once and stay open until Dispose
            ' closes them.
            Me._Alarm1Stream = My.Resources.ResourceManager.GetStream("Alarm1")
            Me._Alarm2Stream = My.Resources.ResourceManager.GetStream("Alarm2")
            Me._Alarm3Stream = My.Resources.ResourceManager.GetStream("Alarm3")
            Me._Alarm4Stream = My.Resources.ResourceManager.GetStream("Alarm4")

        Else
            Throw New ArgumentNullException("cameradevice", "Null Camera Device Parameter")
        End If
    End Sub

    Private WithEvents _CamDevice As ICameraDevice
    Private WithEvents _CamImaging As CameraImaging
    Private _CamRecording As CameraRecording
    Private WithEvents _VideoSource As IVideoSource

    ''' <summary>
    ''' SetDetection builds only one of the two detectors at a time. _CurrentDetector points at it
    ''' for MotionFrame and MotionLevel, and _MotionDetector wraps it for the frames the worker
    ''' processes.
    ''' </summary>
    Private _StaticDetector As CustomFrameDifferenceDetector
    Private _DynamicDetector As SimpleBackgroundModelingDetector
    Private _MotionDetector As MotionDetector
    Private _CurrentDetector As IMotionDetector

    Private WithEvents _BackWorker As BackgroundWorker
    Private WithEvents _Timer As System.Timers.Timer
    Private _Alarm1Stream As UnmanagedMemoryStream
    Private _Alarm2Stream As UnmanagedMemoryStream
    Private _Alarm3Stream As UnmanagedMemoryStream
    Private _Alarm4Stream As UnmanagedMemoryStream

    ''' <summary>
    ''' These defaults are the same values ResetDetection restores at every stop.
    ''' </summary>
    Private _MotionSceneType As CameraMotionSceneType = CameraMotionSceneType.StaticDetection
    Private _MotionPixelThreshold As Integer = 15
    Private _MotionNoiseSuppressed As Boolean = True
    Private _MotionObjectsEdgesKeeped As Boolean = False

    Private _MotionFramesUpdate As Integer = 2
    Private _MotionTimeUpdate As Integer = 0
    Private _MotionWatchAmount As Double = 0.1

    Private _MotionAlarm As CameraMotionAlarmType
    Private _MotionReaction As CameraMotionReactionType

    ''' <summary>
    ''' Arming sets waiting. Start turns waiting into running, and Stop clears whichever of the two
    ''' is set.
    ''' </summary>
    Private _IsWaiting As Boolean = False
    Private _IsRunning As Boolean = False
    Private _StartAt As TimeSpan
    Private _EndAt As TimeSpan

    ''' <summary>
    ''' Holds cloned frames from the video thread until the worker processes them. A new queue is
    ''' made at every Start and set to Nothing when that run ends.
    ''' </summary>
    Private _FramesQueue As Queue(Of Bitmap)
    ''' <summary>
    ''' Written by the worker thread and read by the frame handler and by Stop. Because the motion
    ''' events fire only when this flag changes, they mark a change of state rather than each frame.
    ''' </summary>
    Private _MotionDetected As Boolean = False

    Private _SP As New SoundPlayer()

#Region "Public Properties"
    Public Property MotionSceneType As CameraMotionSceneType
        Get
            Return Me._MotionSceneType
        End Get
        Set(value As CameraMotionSceneType)
            Me._MotionSceneType = value
        End Set
    End Property

    Public Property MotionPixelThreshold As Integer
        Get
            Return Me._MotionPixelThreshold
        End Get
        Set(value As Integer)
            ' Values outside 1 to 255 are ignored, and the previous threshold stays.
            If (value >= 1 AndAlso value <= 255) Then
                Me._MotionPixelThreshold = value
            End If
        End Set
    End Property

    Public Property MotionNoiseSuppressed As Boolean
        Get
            Return Me._MotionNoiseSuppressed
        End Get
        Set(value As Boolean)
            Me._MotionNoiseSuppressed = value
        End Set
    End Property

    Public Property MotionObjectsEdgesKeeped As Boolean
        Get
            Return Me._MotionObjectsEdgesKeeped
        End Get
        Set(value As Boolean)
            Me._MotionObjectsEdgesKeeped = value
        End Set
    End Property

    Public Property MotionFramesUpdate As Integer
        Get
            Return Me._MotionFramesUpdate
        End Get
        Set(value As Integer)
            ' Setting the frame count also clears MotionTimeUpdate to 0, so a time-based update
            ' must be set after the frame count, not before. Values outside 0 to 50 are ignored.
            ' Both values reach the detector only for DynamicDetection.
            If (value >= 0 AndAlso value <= 50) Then
                Me._MotionTimeUpdate = 0
                Me._MotionFramesUpdate = value
            End If
        End Set
    End Property

    Public Property MotionTimeUpdate As Integer
        Get
            Return Me._MotionTimeUpdate
        End Get
        Set(value As Integer)
            ' Only 0 to 5000 milliseconds are kept. Like the frame count, this value is used only
            ' by the dynamic detector.
            If (value >= 0 AndAlso value <= 5000) Then
                Me._MotionTimeUpdate = value
            End If
        End Set
    End Property

    Public Property MotionWatchAmount As Double
        Get
            Return Me._MotionWatchAmount
        End Get
        Set(value As Double)
            ' Compared with the motion level the detector returns for each frame. The lower bound
            ' is exclusive, so 0.01 itself is refused, while 100 is accepted.
            If (value > 0.01 AndAlso value <= 100) Then
                Me._MotionWatchAmount = value
            End If
        End Set
    End Property

    Public Property MotionAlarm As CameraMotionAlarmType
        Get
            Return Me._MotionAlarm
        End Get
        Set(value As CameraMotionAlarmType)
            Me._MotionAlarm = value
        End Set
    End Property

    Public Property MotionReaction As CameraMotionReactionType
        Get
            Return Me._MotionReaction
        End Get
        Set(value As CameraMotionReactionType)
            Me._MotionReaction = value
        End Set
    End Property

    Public ReadOnly Property MotionFrame As UnmanagedImage
        Get
            ' Gives the detector's motion frame only while running; when stopped or before any
            ' start, the result is Nothing.
            If (Me._CurrentDetector IsNot Nothing AndAlso Me._IsRunning) Then
                Return Me._CurrentDetector.MotionFrame
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MotionLevel As Double
        Get
            If (Me._CurrentDetector IsNot Nothing AndAlso Me._IsRunning) Then
                Return Me._CurrentDetector.MotionLevel
            End If
            ' Returned whenever watching is not running or no detector has been built yet.
            Return -1.0
        End Get
    End Property

    Public ReadOnly Property IsWaiting As Boolean
        Get
            Return Me._IsWaiting
        End Get
    End Property

    Public ReadOnly Property IsRunning As Boolean
        Get
            Return Me._IsRunning
        End Get
    End Property
#End Region

#Region "Public Watching Methods"
    ''' <summary>
    ''' Arms watching for a time-of-day window, and only from idle. It just hooks the start check to
    ''' the timer, so no frames are processed until the start time comes. Calling Start() directly
    ''' runs at once with no end time.
    ''' </summary>
    Public Sub Start(startat As TimeSpan, endat As TimeSpan)
        If (Not Me._IsRunning AndAlso Not Me._IsWaiting) Then
            Me._StartAt = startat
            Me._EndAt = endat

            AddHandler Me._Timer.Elapsed, AddressOf TimerStartSecondElapsed

            Me._Timer.Start()
            Me._IsWaiting = True
            RaiseEvent CameraWatchingWaiting(Me, New CameraWatchingWaitingReport())
        End If
    End Sub

    Private Sub TimerStartSecondElapsed(sender As Object, e As ElapsedEventArgs)
        ' Only times of day are compared. With StartAt 08:00, the first tick at or after 08:00
        ' starts watching; arming at 09:00 for an 08:00 start begins on the first tick.
        Dim actuallytime As TimeSpan = Now.TimeOfDay

        If (actuallytime >= Me._StartAt) Then
            ' The start handler is swapped for the end handler on the same timer, which keeps
            ' running, so from the next tick the timer checks for the end. This handler runs on a
            ' timer thread, so Start and its Started event run there too.
            RemoveHandler Me._Timer.Elapsed, AddressOf TimerStartSecondElapsed

            AddHandler Me._Timer.Elapsed, AddressOf TimerEndSecondElapsed
            Me.Start()
        End If
    End Sub

    Private Sub TimerEndSecondElapsed(sender As Object, e As ElapsedEventArgs)
        Dim actuallytime As TimeSpan = Now.TimeOfDay

        ' An end earlier in the day than the start is the next day's, as in 22:00 to 06:00.
        If (actuallytime >= Me._EndAt AndAlso (Me._EndAt > Me._StartAt OrElse actuallytime < Me._StartAt)) Then
            ' Traced for 22:00 to 06:00: at 23:00 the time is past 06:00, but the end is not after
            ' the start and 23:00 is not before 22:00, so watching goes on. At 06:00 the time has
            ' reached the end and is before the start, so watching stops. For 08:00 to 18:00 the
            ' second part always holds, and only the first part decides.
            RemoveHandler Me._Timer.Elapsed, AddressOf TimerEndSecondElapsed

            Me._Timer.Stop()
            Me.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Runs only when not already running. It builds the detector from the current settings each
    ''' time, so property changes made while running take effect only at the next start.
    ''' </summary>
    Public Sub Start()
        If (Not Me._IsRunning) Then
            'Settings Detector
            Me.SetDetection()

            ' Each run gets its own queue, handed to its DoWork, which may begin only after a quick
            ' Stop and Start; the end of the run sets it back to Nothing. A worker still ending an
            ' earlier run is left to end alone, with its own queue, and a new one runs this one.
            If Me._BackWorker.IsBusy Then Me._BackWorker = New BackgroundWorker With {.WorkerSupportsCancellation = True}
            Me._FramesQueue = New Queue(Of Bitmap)()
            Me._BackWorker.RunWorkerAsync(Me._FramesQueue)
            ' Frames start flowing only after the worker and its queue exist, so the handler finds
            ' a queue to lock.
            AddHandler Me._VideoSource.NewFrame, AddressOf _VideoSource_NewFrame
            Me._IsRunning = True
            Me._IsWaiting = False
            RaiseEvent CameraWatchingStarted(Me, New CameraWatchingStartedReport())
        End If
    End Sub

    ''' <summary>
    ''' Undoes whichever state is current. When neither waiting nor running, it does nothing, which
    ''' lets the source's finished and error handlers call it freely.
    ''' </summary>
    Public Sub [Stop]()
        If (Me._IsWaiting) Then
            RemoveHandler Me._Timer.Elapsed, AddressOf TimerStartSecondElapsed
            Me._Timer.Stop()
            Me._IsWaiting = False
            RaiseEvent CameraWatchingNotWaiting(Me, New CameraWatchingNotWaitingReport())
        ElseIf (Me._IsRunning) Then
            ' Frames are unhooked first, so no more reach the queue. The worker is then only asked
            ' to cancel, and its completion disposes any frames left.
            RemoveHandler Me._VideoSource.NewFrame, AddressOf _VideoSource_NewFrame

            RemoveHandler Me._Timer.Elapsed, AddressOf TimerEndSecondElapsed
            Me._BackWorker.CancelAsync()
            ' Every detector setting returns to its default, so a caller that changed them must
            ' set them again before the next Start. MotionAlarm and MotionReaction are kept.
            Me.ResetDetection()
            Me._Timer.Stop()
            Me._IsRunning = False

            ' A motion still in progress is closed with its own event, so its handler stops the
            ' alarm and any recording before Stopped is raised.
            If Me._MotionDetected Then
                RaiseEvent CameraWatchingMotionDisappeared(Me, New CameraWatchingMotionDisappearedReport())
                Me._MotionDetected = False
            End If
            RaiseEvent CameraWatchingStopped(Me, New CameraWatchingStoppedReport())
        End If
    End Sub
#End Region

#Region "Detectors Settings"
    ''' <summary>
    ''' Builds a fresh detector from the settings and sets the unused kind to Nothing. The frame and
    ''' time update values go only to the background-modelling detector.
    ''' </summary>
    Private Sub SetDetection()
        Select Case Me._MotionSceneType
            Case CameraMotionSceneType.StaticDetection
                'Setting Detector
                Me._StaticDetector = New CustomFrameDifferenceDetector()
                Me._StaticDetector.DifferenceThreshold = Me.MotionPixelThreshold
                Me._StaticDetector.SuppressNoise = Me.MotionNoiseSuppressed
                Me._StaticDetector.KeepObjectsEdges = Me.MotionObjectsEdgesKeeped

                Me._DynamicDetector = Nothing

                Me._CurrentDetector = Me._StaticDetector

                Me._MotionDetector = New MotionDetector(Me._StaticDetector)


            Case CameraMotionSceneType.DynamicDetection
                Me._DynamicDetector = New SimpleBackgroundModelingDetector()
                Me._DynamicDetector.DifferenceThreshold = Me.MotionPixelThreshold
                Me._DynamicDetector.SuppressNoise = Me.MotionNoiseSuppressed
                Me._DynamicDetector.KeepObjectsEdges = Me.MotionObjectsEdgesKeeped

                Me._DynamicDetector.MillisecondsPerBackgroundUpdate = Me.MotionTimeUpdate
                Me._DynamicDetector.FramesPerBackgroundUpdate = Me.MotionFramesUpdate

                Me._StaticDetector = Nothing

                Me._CurrentDetector = Me._DynamicDetector
                Me._MotionDetector = New MotionDetector(Me._DynamicDetector)

        End Select
    End Sub

    ''' <summary>
    ''' Called only by Stop.
    ''' </summary>
    Private Sub ResetDetection()
        Me._MotionSceneType = CameraMotionSceneType.StaticDetection
        Me._MotionPixelThreshold = 15
        Me._MotionNoiseSuppressed = True
        Me._MotionObjectsEdgesKeeped = False

        Me._MotionFramesUpdate = 2
        Me._MotionTimeUpdate = 0
        Me._MotionWatchAmount = 0.1
    End Sub
#End Region

#Region "Detector Handling Events/Methods"
    ''' <summary>
    ''' Runs on the video source's thread. The frame is cloned so the queue owns its own copy, which
    ''' the worker disposes after processing.
    ''' </summary>
    Private Sub _VideoSource_NewFrame(sender As Object, eventArgs As AForge.Video.NewFrameEventArgs)
        SyncLock Me._FramesQueue
            Me._FramesQueue.Enqueue(Image.Clone(eventArgs.Frame))
        End SyncLock

        ' While motion lasts, every new frame asks for a detector image when the reaction includes
        ' images. Images are therefore saved at the camera's frame rate, not once per motion.
        If (Me._MotionDetected) Then
            If (Me._MotionReaction = CameraMotionReactionType.ImagesAnsVideos OrElse Me._MotionReaction = CameraMotionReactionType.ImagesShots) Then
                Me._CamImaging.SaveDetectorImage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread until cancelled, polling the queue it was handed and feeding frames
    ''' one by one to the motion detector.
    ''' </summary>
    Private Sub _BackWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles _BackWorker.DoWork
        Dim worker As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        Dim frames As Queue(Of Bitmap) = DirectCast(e.Argument, Queue(Of Bitmap))
        While (Not worker.CancellationPending)
            If (frames.Count > 0) Then
                Dim frame As Bitmap
                ' Dequeues under the same lock the frame handler uses to enqueue.
                SyncLock frames
                    frame = frames.Dequeue()
                End SyncLock
                Dim motionvalue As Double = Me._MotionDetector.ProcessFrame(frame)
                ' The clone is not needed once it has been processed.
                frame.Dispose()

                ' With the default watch amount 0.1, the levels 0.05, 0.2, 0.3 and 0.08 give
                ' nothing, Appeared, nothing, then Disappeared; a level of exactly 0.1 counts as
                ' no motion. The events are raised on this worker thread, so the alarm and
                ' recording handlers run here.
                If (motionvalue > Me._MotionWatchAmount AndAlso Not Me._MotionDetected) Then
                    Me._MotionDetected = True
                    RaiseEvent CameraWatchingMotionAppeared(Me, New CameraWatchingMotionAppearedReport())

                ElseIf (motionvalue <= Me._MotionWatchAmount AndAlso Me._MotionDetected) Then

                    Me._MotionDetected = False
                    RaiseEvent CameraWatchingMotionDisappeared(Me, New CameraWatchingMotionDisappearedReport())

                End If
            End If
        End While
        ' Handed on, so the end of this run clears its own queue and not a later run's.
        e.Result = frames
    End Sub


    ''' <summary>
    ''' Runs after cancellation, on the queue of the run that ended. The worker is no longer busy
    ''' by then, so a Start may already have built a fresh queue; that one is left alone.
    ''' </summary>
    Private Sub _BackWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles _BackWorker.RunWorkerCompleted
        ' No queue is handed on by a run that failed (its result would throw), nor by one whose
        ' worker was replaced before its DoWork began.
        Dim frames As Queue(Of Bitmap) = If(e.Error Is Nothing, DirectCast(e.Result, Queue(Of Bitmap)), Nothing)
        If frames Is Nothing Then Return
        ' Locked on the same queue the frame handler locks while that queue is current, so no
        ' frame is added while the leftovers are disposed and cleared.
        SyncLock frames
            For Each frame As Bitmap In frames
                frame.Dispose()
            Next
            frames.Clear()
        End SyncLock
        Threading.Interlocked.CompareExchange(Me._FramesQueue, Nothing, frames)
    End Sub


    ''' <summary>
    ''' The end of the stream, or a source error, stops watching, or disarms it if it was only
    ''' waiting.
    ''' </summary>
    Private Sub _VideoSource_PlayingFinished(sender As Object, reason As ReasonToFinishPlaying) Handles _VideoSource.PlayingFinished
        Me.Stop()
    End Sub

    Private Sub _VideoSource_VideoSourceError(sender As Object, eventArgs As VideoSourceErrorEventArgs) Handles _VideoSource.VideoSourceError
        Me.Stop()
    End Sub


    ''' <summary>
    ''' Handles the class's own event on the thread that raised it. The alarm starts looping and,
    ''' for video reactions, the recording helper starts recording as the Detector actor with an
    ''' empty TimeSpan and Rectangle.
    ''' </summary>
    Private Sub CameraWatching_CameraWatchingMotionAppeared(sender As Object, e As EventArgs) Handles Me.CameraWatchingMotionAppeared
        Me.PlayAlarm()

        If (Me._MotionReaction = CameraMotionReactionType.ImagesAnsVideos OrElse Me._MotionReaction = CameraMotionReactionType.VideosRecords) Then
            Me._CamRecording.StartRecord(CameraActorType.Detector, New TimeSpan(), New Rectangle())
        End If
    End Sub

    ''' <summary>
    ''' Undoes what the appear handler did: recording is stopped first, then the alarm.
    ''' </summary>
    Private Sub CameraWatching_CameraWatchingMotionDisappeared(sender As Object, e As EventArgs) Handles Me.CameraWatchingMotionDisappeared

        If (Me._MotionReaction = CameraMotionReactionType.ImagesAnsVideos OrElse Me._MotionReaction = CameraMotionReactionType.VideosRecords) Then
            Me._CamRecording.StopRecord(CameraActorType.Detector)
        End If

        Me.StopAlarm()
    End Sub

#End Region

#Region "Alarms play management"
    ''' <summary>
    ''' With None, nothing plays. Otherwise the matching resource stream is given to the player and
    ''' loops until StopAlarm.
    ''' </summary>
    Private Sub PlayAlarm()
        If (Me._MotionAlarm <> CameraMotionAlarmType.None) Then
            Select Case Me._MotionAlarm
                Case CameraMotionAlarmType.Alarm1
                    Me._SP.Stream = Me._Alarm1Stream
                Case CameraMotionAlarmType.Alarm2
                    Me._SP.Stream = Me._Alarm2Stream
                Case CameraMotionAlarmType.Alarm3
                    Me._SP.Stream = Me._Alarm3Stream
                Case CameraMotionAlarmType.Alarm4
                    Me._SP.Stream = Me._Alarm4Stream

            End Select

            Me._SP.PlayLooping()
        End If
    End Sub

    Private Sub StopAlarm()
        ' The check is needed because Dispose sets the player to Nothing.
        If (Me._SP IsNot Nothing) Then
            Me._SP.Stop()
        End If
    End Sub
#End Region

#Region "Events Reports to Application's Layer"

    ''' <summary>
    ''' Waiting, NotWaiting, Started and Stopped are raised on the thread that called Start or Stop.
    ''' That is a timer thread for scheduled starts and ends, and the video source's thread when the
    ''' stream ends or fails. The motion events come from the worker thread, or from Stop.
    ''' </summary>
    Public Event CameraWatchingWaiting As EventHandler(Of CameraWatchingWaitingReport)
    Public Event CameraWatchingNotWaiting As EventHandler(Of CameraWatchingNotWaitingReport)
    Public Event CameraWatchingStarted As EventHandler(Of CameraWatchingStartedReport)
    Public Event CameraWatchingStopped As EventHandler(Of CameraWatchingStoppedReport)
    Public Event CameraWatchingMotionAppeared As EventHandler(Of CameraWatchingMotionAppearedReport)
    Public Event CameraWatchingMotionDisappeared As EventHandler(Of CameraWatchingMotionDisappearedReport)

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Repeated calls do nothing; the worker is asked to cancel before it is disposed. The
        ' video source is let go first, so its frames and its end no longer reach this watching.
        If Not Me.disposedValue Then
            If disposing Then
                RemoveHandler Me._VideoSource.NewFrame, AddressOf _VideoSource_NewFrame
                Me._VideoSource = Nothing
                Me._BackWorker.CancelAsync()
                Me._BackWorker.Dispose()
                Me._BackWorker = Nothing

                Me._Timer.Stop()
                Me._Timer.Dispose()
                Me._Timer = Nothing

                Me._SP.Dispose()
                Me._SP = Nothing

                ' The resource streams are closed after the player that read them has been
                ' disposed.
                Me._Alarm1Stream.Dispose()
                Me._Alarm1Stream = Nothing
                Me._Alarm2Stream.Dispose()
                Me._Alarm2Stream = Nothing
                Me._Alarm3Stream.Dispose()
                Me._Alarm3Stream = Nothing
                Me._Alarm4Stream.Dispose()
                Me._Alarm4Stream = Nothing

            End If

        End If
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


#End Region

End Class
