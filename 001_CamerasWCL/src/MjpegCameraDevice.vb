Imports AForge.Video
Imports System.Timers

''' <summary>
''' Device class that support MJPEG Web Camera
''' </summary>
''' <remarks></remarks>
Public Class MjpegCameraDevice
    Implements ICameraDevice, IDisposable

#Region "Private Fields"
    ''' <summary>
    ''' Settings object whose MJPEGStream this device drives. SetURL on it changes the URL the
    ''' stream uses on its next Start.
    ''' </summary>
    Private _CameraInfos As MjpegCameraInfos

    ''' <summary>
    ''' WithEvents lets the Handles clauses on CatchEachFrame and CatchError attach to the
    ''' stream assigned here. They stay attached until Dispose, while the first-frame
    ''' and last-frame handlers are added and removed per call.
    ''' </summary>
    Private WithEvents _VideoSource As MJPEGStream

    Private _CurrentFrameSize As Size
    Private _CurrentFrame As Bitmap
    Private ReadOnly _FrameLock As New Object

    ''' <summary>
    ''' Becomes True only when the first frame after a start or restart arrives, not when Start
    ''' returns. It goes False only in CatchLastFrame or CatchError. Start, Restart and Stop all
    ''' test it.
    ''' </summary>
    Private _IsRunning As Boolean
    Private _FPS As Double
    Private _BPS As Double
    ''' <summary>
    ''' Time at the previous tick, in UTC so that midnight does not turn it back. The span since
    ''' it is the interval that the bytes counted on the next tick are divided by.
    ''' </summary>
    Private _Lastbps As Date

    ''' <summary>
    ''' Fires every 1000 ms until stopped. System.Timers.Timer raises Elapsed on a thread pool
    ''' thread, so the tick and the event it raises run off the UI thread.
    ''' </summary>
    Private WithEvents _Timer As New System.Timers.Timer With {.Interval = 1000, .AutoReset = True}
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' InfosCamera returned the camera CameraInfos object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CameraInfos As ICameraInfos _
        Implements ICameraDevice.CameraInfos
        Get
            Return _CameraInfos
        End Get
    End Property

    ''' <summary>
    ''' VideoSource returned the camera Video Source object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property VideoSource As IVideoSource _
        Implements ICameraDevice.VideoSource
        Get
            Return _VideoSource
        End Get
    End Property

    ''' <summary>
    ''' Get the Camera Frame Size
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrentFrameSize As Size _
        Implements ICameraDevice.CurrentFrameSize
        Get
            Return _CurrentFrameSize
        End Get
    End Property

    ''' <summary>
    ''' Get the Current Camera Frame
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrentFrame As Bitmap _
        Implements ICameraDevice.CurrentFrame
        Get
            ' A copy, as the device disposes its own frame when the next one comes.
            SyncLock _FrameLock
                Return If(_CurrentFrame Is Nothing, Nothing, AForge.Imaging.Image.Clone(_CurrentFrame))
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Get the Is Running Flag
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsRunning As Boolean _
        Implements ICameraDevice.IsRunning
        Get
            Return _IsRunning
        End Get
    End Property

    ''' <summary>
    ''' get the current Frames Per Second
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FPS As Double _
        Implements ICameraDevice.FPS
        Get
            Return _FPS
        End Get
    End Property

    ''' <summary>
    ''' get the current Bytes Per Second
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property BPS As Double _
        Implements ICameraDevice.BPS
        Get
            Return _BPS
        End Get
    End Property
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Create a new MjpegCameraDevice object
    ''' </summary>
    ''' <param name="infos">MjpegCameraInfos object</param>
    ''' <remarks></remarks>
    Public Sub New(infos As MjpegCameraInfos)
        _CameraInfos = infos
        _VideoSource = infos.VideoSource
    End Sub
#End Region

#Region "Private Timer Handler"
    ''' <summary>
    ''' Privae Timer Tick to calculate the fps
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Timer.Elapsed
        Dim newtime As Date = Date.UtcNow
        ' BytesReceived on an AForge stream counts bytes since the property was last read, so
        ' each tick gets only this interval's bytes. Example: 460,800 bytes over 0.5 s gives
        ' 921,600 per second.
        _BPS = _VideoSource.BytesReceived / (newtime - _Lastbps).TotalSeconds
        ' Divides by three bytes per ToSurface unit. With BPS 1,843,200 and ToSurface 307,200
        ' this gives 1,843,200 / 921,600 = 2. VB "/" is floating-point division, so a zero
        ' divisor gives Infinity or NaN rather than an exception.
        _FPS = _BPS / (_CurrentFrameSize.ToSurface * 3)
        _Lastbps = newtime
        ' Raised on the timer thread, so Windows Forms handlers must marshal to the UI thread
        ' before touching controls.
        RaiseEvent CameraSecondWorkingEllapsed(Me, e)
    End Sub
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Start the Camera Video Source and catch the first frame automatically to get the camera framesize
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Start() _
        Implements ICameraDevice.Start
        ' Does nothing while running, and no event is raised in that case.
        If Not IsRunning Then
            RaiseEvent CameraStarting(Me, New CameraStartingReport)
            ' Attached before Start so the first frame cannot arrive before the handler
            ' exists. The handler removes itself once it has run; it is removed first so a
            ' second Start before that frame does not attach it twice.
            RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            AddHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            Try
                _VideoSource.Start()
            Catch ex As Exception
                ' Detached on failure so a later Start does not add a second copy and raise
                ' CameraStarted twice.
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
                RaiseEvent CameraNotStarted(Me, New CameraNotStartedReport(ex))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Start the Camera Video Source
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Start(framesize As Size) _
        Implements ICameraDevice.Start
        If Not IsRunning Then
            RaiseEvent CameraStarting(Me, New CameraStartingReport)
            RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            AddHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            ' Kept so the previous URL can be put back if building the new one or starting
            ' fails.
            Dim currentvideourl = _VideoSource.Source
            Dim resolutionvideourl As String
            Try
                resolutionvideourl = WebCamerasUtilities.WebCamUrlWithResolution(currentvideourl,
                                                                     framesize.Width,
                                                                     framesize.Height)
                ' SetURL updates both the infos DeviceId and the shared stream's Source, so
                ' the Start below uses the resolution URL.
                _CameraInfos.SetURL(resolutionvideourl)
                _VideoSource.Start()
            Catch ex As Exception
                ' Restores both DeviceId and Source to the URL used before this call.
                _CameraInfos.SetURL(currentvideourl)
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
                RaiseEvent CameraNotStarted(Me, New CameraNotStartedReport(ex))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Start the Camera Video Source
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Start(w As Integer, h As Integer) _
        Implements ICameraDevice.Start
        Start(New Size(w, h))
    End Sub

    ''' <summary>
    ''' Restart the Camera Video Source
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Restart() _
        Implements ICameraDevice.Restart
        ' Only a running camera can be restarted. A stopped one is left as is and nothing is
        ' raised.
        If IsRunning Then
            RaiseEvent CameraRestarting(Me, New CameraRestartingReport)
            ' The restart handler is used instead of CatchFirstFrame so listeners get
            ' CameraRestarted. CatchLastFrame is not attached, so stopping here raises no
            ' CameraStopped, and IsRunning stays True with the timer still going.
            Try
                _VideoSource.SignalToStop()
                ' Blocks until the stream's worker thread ends, so the Start below begins a
                ' new connection rather than finding the old one still running.
                _VideoSource.WaitForStop()
                ' Attached once the old run has ended, so none of its frames passes for the new one.
                AddHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                _VideoSource.Start()
            Catch ex As Exception
                ' On failure the stream Source is reset to DeviceId, the URL last passed to
                ' SetURL.
                _VideoSource.Source = _CameraInfos.DeviceId
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                RaiseEvent CameraNotRestarted(Me, New CameraNotRestartedReport(ex))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Restart the Camera Video Source
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Restart(framesize As Size) _
        Implements ICameraDevice.Restart
        If IsRunning Then
            RaiseEvent CameraRestarting(Me, New CameraRestartingReport)
            Dim currentvideourl = _VideoSource.Source
            Dim resolutionvideourl As String
            Try
                resolutionvideourl = WebCamerasUtilities.WebCamUrlWithResolution(currentvideourl,
                                                                     framesize.Width,
                                                                     framesize.Height)
                ' Set before stopping so the new URL takes effect at the Start below.
                _CameraInfos.SetURL(resolutionvideourl)
                _VideoSource.SignalToStop()
                _VideoSource.WaitForStop()
                ' Attached once the old run has ended, so none of its frames passes for the new one.
                AddHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                _VideoSource.Start()
            Catch ex As Exception
                _CameraInfos.SetURL(currentvideourl)
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                RaiseEvent CameraNotRestarted(Me, New CameraNotRestartedReport(ex))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Restart the Camera Video Source
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Restart(w As Integer, h As Integer) _
        Implements ICameraDevice.Restart
        Restart(New Size(w, h))
    End Sub

    ''' <summary>
    ''' Stop the Camera Video Source
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub [Stop]() _
        Implements ICameraDevice.Stop
        ' A stream still waiting for its first frame is stopped too.
        If IsRunning OrElse _VideoSource.IsRunning Then
            RaiseEvent CameraStopping(Me, New CameraStoppingReport)
            ' Attached before the stop is signalled so the PlayingFinished raised by this stop
            ' reaches it. CatchLastFrame then clears IsRunning and raises CameraStopped.
            AddHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
            Try
                _VideoSource.SignalToStop()
                ' Blocks the caller until the stream thread has finished.
                _VideoSource.WaitForStop()
            Catch ex As Exception
                RemoveHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
                RaiseEvent CameraNotStopped(Me, New CameraNotStoppedReport(ex))
            End Try
        End If
    End Sub

#End Region

#Region "Private Camera Methods"
    ''' <summary>
    ''' Catch the First Frame for the camera being started
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CatchFirstFrame(ByVal sender As Object, ByVal e As NewFrameEventArgs)
        ' Runs on the stream's worker thread. IsRunning is set before CameraStarted so
        ' listeners already see the camera as running.
        _IsRunning = True
        StartTimer()
        _CurrentFrameSize = e.Frame.Size
        RaiseEvent CameraStarted(Me, New CameraStartedReport(e.Frame.Size))
        ' One-shot: later frames go only to CatchEachFrame.
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
    End Sub

    ''' <summary>
    ''' Catch Each Frame to keep a copy of it
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CatchEachFrame(ByVal sender As Object, ByVal e As NewFrameEventArgs) Handles _VideoSource.NewFrame
        ' The frame passed with NewFrame is only valid during the handler, so a copy is kept
        ' for CurrentFrame. The copy it replaces is disposed.
        SyncLock _FrameLock
            If _CurrentFrame IsNot Nothing Then _CurrentFrame.Dispose()
            _CurrentFrame = AForge.Imaging.Image.Clone(e.Frame)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Catch the First Frame for the camera being restarted
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CatchRestartFirstFrame(ByVal sender As Object, ByVal e As NewFrameEventArgs)
        _IsRunning = True
        StartTimer()
        _CurrentFrameSize = e.Frame.Size
        RaiseEvent CameraRestarted(Me, New CameraRestartedReport(e.Frame.Size))
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
    End Sub

    ''' <summary>
    ''' Catch the Last Frame for the camera being stopped
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CatchLastFrame(ByVal sender As Object, ByVal e As ReasonToFinishPlaying)
        _IsRunning = False
        StopTimer()
        ' A run that ends before its first frame leaves no one-shot handler behind.
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
        ' Only a stop by the user detaches this handler and raises CameraStopped. A lost
        ' device raises CameraAborted. Any other reason only clears the flag and stops the
        ' timer.
        If e = ReasonToFinishPlaying.StoppedByUser Then
            RemoveHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
            RaiseEvent CameraStopped(Me, New CameraStoppedReport)
        ElseIf e = ReasonToFinishPlaying.DeviceLost Then
            RaiseEvent CameraAborted(Me, New CameraAbortedReport(New Exception("Device Connection Lost")))
        End If
    End Sub

    ''' <summary>
    ''' Catch the exceptional error that can occurs and raise a CameraAbortedEvent
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CatchError(ByVal sender As Object, ByVal e As VideoSourceErrorEventArgs) Handles _VideoSource.VideoSourceError
        ' Attached through Handles until Dispose, so an error in any phase ends the run and raises
        ' CameraAborted with the source's description.
        _IsRunning = False
        StopTimer()
        ' Detaches the one-shot handler of a start that failed before its first frame.
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
        RaiseEvent CameraAborted(Me, New CameraAbortedReport(New Exception(e.Description)))
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Private Method to start the Timer counter for caclulate the fps
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StartTimer()
        ' Skipped when the timer is already running, as after a Restart, so the figures are
        ' not reset to zero.
        If Not _Timer.Enabled Then
            _FPS = 0
            _BPS = 0
            ' Baseline for the first tick's interval.
            _Lastbps = Date.UtcNow
            _Timer.Start()
            ' Reading BytesReceived resets its count, so the first tick measures only bytes
            ' received after the timer started.
            Dim bps As Long = _VideoSource.BytesReceived
        End If
    End Sub

    ''' <summary>
    ''' Private Method to stop the Timer counter for caclulate the fps
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StopTimer()
        If _Timer.Enabled Then
            _Timer.Stop()
            _FPS = 0
            _BPS = 0
            ' Reading BytesReceived resets its count to zero.
            Dim bps As Long = _VideoSource.BytesReceived
        End If
    End Sub
#End Region

#Region "Camera Events"
    ''' <summary>
    ''' Raised when the Video Source begins to start
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraStarting As EventHandler(Of CameraStartingReport) _
        Implements ICameraDevice.CameraStarting

    ''' <summary>
    ''' Raised when the Video Source was successfully started
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraStarted As EventHandler(Of CameraStartedReport) _
        Implements ICameraDevice.CameraStarted

    ''' <summary>
    ''' Raised when the Video Source was not successfully started
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraNotStarted As EventHandler(Of CameraNotStartedReport) _
        Implements ICameraDevice.CameraNotStarted

    ''' <summary>
    ''' Raised when the Video Source begins to re-start
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraRestarting As EventHandler(Of CameraRestartingReport) _
        Implements ICameraDevice.CameraRestarting

    ''' <summary>
    ''' Raised when the Video Source was successfully re-started
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraRestarted As EventHandler(Of CameraRestartedReport) _
        Implements ICameraDevice.CameraRestarted

    ''' <summary>
    ''' Raised when the Video Source was not successfully re-started
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraNotRestarted As EventHandler(Of CameraNotRestartedReport) _
        Implements ICameraDevice.CameraNotRestarted

    ''' <summary>
    ''' Raised when the Video Source begins to stop
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraStopping As EventHandler(Of CameraStoppingReport) _
        Implements ICameraDevice.CameraStopping

    ''' <summary>
    ''' Raised when the Video Source was successfully stopped
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraStopped As EventHandler(Of CameraStoppedReport) _
        Implements ICameraDevice.CameraStopped

    ''' <summary>
    ''' Raised when the Video Source was not successfully stopped
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraNotStopped As EventHandler(Of CameraNotStoppedReport) _
        Implements ICameraDevice.CameraNotStopped

    ''' <summary>
    ''' Raised when the Video Source was aborted for reason found by the class
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraAborted As EventHandler(Of CameraAbortedReport) _
        Implements ICameraDevice.CameraAborted

    ''' <summary>
    ''' Raised every seconds with the current running timespan
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraSecondWorkingEllapsed As EventHandler(Of EventArgs) _
        Implements ICameraDevice.CameraSecondWorkingEllapsed
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean

    ''' <summary>
    ''' Protected Dispose disposing for corrected dispose pattern
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The stream belongs to the infos object and is neither stopped nor released
                ' here; only the timer is, and this device's handlers are detached from it.
                StopTimer()
                _Timer.Dispose()
                _Timer = Nothing
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                RemoveHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchEachFrame
                RemoveHandler _VideoSource.VideoSourceError, AddressOf CatchError
            End If
        End If
        ' Set even when disposing is False, so any later call does nothing.
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Dispose the Object and dispose the timer object if not allready does
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() _
           Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
