' Wraps the JPEGStream of a JpegCameraInfos as an ICameraDevice, turning stream callbacks into
' start, restart, stop and abort reports. Start and Restart attach a one-shot NewFrame handler,
' and the running flag, frame size and rate timer change only when the first frame of a run
' arrives. Stop attaches a PlayingFinished handler that clears them again. Each frame is copied
' under a lock for readers on other threads, and a one-second timer derives BPS and FPS from the
' stream's byte count.
Imports System.Drawing
Imports System.Threading
Imports System.Timers

Imports AForge.Video
Imports AForge.Imaging

Public Class JpegCameraDevice : Implements ICameraDevice, IDisposable

#Region "Instance Variables"

    Private _CameraInfos As JpegCameraInfos

    ''' <summary>
    ''' Same object as _CameraInfos.VideoSource. As a WithEvents field, its assignment in the
    ''' constructor attaches CatchEachFrame and CatchError before any AddHandler, so CatchEachFrame
    ''' runs first and the frame is already stored when CameraStarted or CameraRestarted is raised.
    ''' </summary>
    Private WithEvents _VideoSource As JPEGStream

    ''' <summary>
    ''' Taken from the first frame of each start or restart; later frames do not update it.
    ''' </summary>
    Private _CurrentFrameSize As Size
    Private _CurrentFrame As Bitmap
    Private ReadOnly _FrameLock As New Object

    ''' <summary>
    ''' Becomes True only when a run's first frame arrives, not when Start returns, and False when
    ''' the stream reports that it finished or hit an error.
    ''' </summary>
    Private _IsRunning As Boolean
    Private _FPS As Double
    Private _BPS As Double
    ''' <summary>
    ''' UTC time of the previous rate sample; the next tick divides the bytes received since then by
    ''' the seconds elapsed.
    ''' </summary>
    Private _Lastbps As Date

    ''' <summary>
    ''' No synchronizing object is set, so Elapsed fires every second on a thread-pool thread, not
    ''' on the caller's thread.
    ''' </summary>
    Private WithEvents _Timer As New System.Timers.Timer With {.Interval = 1000, .AutoReset = True}

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Creates no stream of its own, so settings changed on infos apply to the stream this device
    ''' starts.
    ''' </summary>
    Public Sub New(ByVal infos As JpegCameraInfos)
        _CameraInfos = infos
        _VideoSource = CType(infos.VideoSource, JPEGStream)
    End Sub
#End Region

#Region "Instance Properties"

    Public ReadOnly Property CameraInfos As ICameraInfos Implements ICameraDevice.CameraInfos
        Get
            Return _CameraInfos
        End Get
    End Property

    Public ReadOnly Property VideoSource As IVideoSource Implements ICameraDevice.VideoSource
        Get
            Return _VideoSource
        End Get
    End Property

    Public ReadOnly Property CurrentFrameSize As Size Implements ICameraDevice.CurrentFrameSize
        Get
            Return _CurrentFrameSize
        End Get
    End Property

    Public ReadOnly Property CurrentFrame As Bitmap Implements ICameraDevice.CurrentFrame
        Get
            ' A copy, as the device disposes its own frame when the next one comes.
            SyncLock _FrameLock
                Return If(_CurrentFrame Is Nothing, Nothing, AForge.Imaging.Image.Clone(_CurrentFrame))
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property IsRunning As Boolean Implements ICameraDevice.IsRunning
        Get
            Return _IsRunning
        End Get
    End Property

    Public ReadOnly Property FPS As Double Implements ICameraDevice.FPS
        Get
            Return _FPS
        End Get
    End Property

    Public ReadOnly Property BPS As Double Implements ICameraDevice.BPS
        Get
            Return _BPS
        End Get
    End Property

#End Region

#Region "Instance Methods: Main"

    ''' <summary>
    ''' The stream's BytesReceived restarts from zero each time it is read, so each tick sees only
    ''' the bytes since the previous read. FPS divides BPS by three bytes per unit of the frame
    ''' size's ToSurface value: with ToSurface at 100000 and 600000 bytes over one second, BPS is
    ''' 600000 and FPS is 600000 / 300000 = 2.
    ''' </summary>
    Private Sub _Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Elapsed
        Dim newtime As Date = System.DateTime.UtcNow
        _BPS = _VideoSource.BytesReceived / (newtime - _Lastbps).TotalSeconds
        _FPS = _BPS / (_CurrentFrameSize.ToSurface * 3)
        _Lastbps = newtime

        RaiseEvent CameraSecondWorkingEllapsed(Me, e)
    End Sub

#End Region

#Region "Instance Methods: Start"
    ''' <summary>
    ''' Returning does not mean the camera runs: CameraStarted follows with the first frame, raised
    ''' on the stream's thread, and a stream error arrives as CameraAborted. Does nothing while
    ''' IsRunning is True.
    ''' </summary>
    Public Sub Start() Implements ICameraDevice.Start
        If Not IsRunning Then
            RaiseEvent CameraStarting(Me, New CameraStartingReport)
            ' Attached before Start so the first frame cannot arrive unobserved. It removes
            ' itself after raising CameraStarted; it is removed first so a second Start before
            ' that frame does not attach it twice.
            RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            AddHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            Try
                _VideoSource.Start()
            Catch ex As Exception
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
                RaiseEvent CameraNotStarted(Me, New CameraNotStartedReport(ex))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the URL for the requested size and stores it through SetURL before starting, so the
    ''' new resolution stays in the infos. If building, storing or starting fails, the previous URL
    ''' is put back before CameraNotStarted.
    ''' </summary>
    Public Sub Start(ByVal framesize As Size) Implements ICameraDevice.Start
        If Not IsRunning Then
            RaiseEvent CameraStarting(Me, New CameraStartingReport)
            RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            AddHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            Dim currenturl As String = _VideoSource.Source
            Try
                Dim newurl As String = WebCamerasUtilities.WebCamUrlWithResolution(currenturl, framesize.Width, framesize.Height)
                _CameraInfos.SetURL(newurl)
                _VideoSource.Start()
            Catch ex As Exception
                _CameraInfos.SetURL(currenturl)
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
                RaiseEvent CameraNotStarted(Me, New CameraNotStartedReport(ex))
            End Try
        End If
    End Sub

    Public Sub Start(ByVal w As Integer, ByVal h As Integer) Implements ICameraDevice.Start
        Start(New Size(w, h))
    End Sub

#End Region

#Region "Instance Methods: Restart"
    ''' <summary>
    ''' Stops the stream, waits for its thread to end and starts it again on the same URL.
    ''' CatchLastFrame is not attached here, so IsRunning stays True and the timer keeps counting
    ''' across the gap.
    ''' </summary>
    Public Sub Restart() Implements ICameraDevice.Restart
        If IsRunning Then
            RaiseEvent CameraRestarting(Me, New CameraRestartingReport)
            Try
                _VideoSource.SignalToStop()
                _VideoSource.WaitForStop()
                ' Attached once the old run has ended, so none of its frames passes for the new one.
                AddHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                _VideoSource.Start()
            Catch ex As Exception
                _VideoSource.Source = _CameraInfos.DeviceId
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                RaiseEvent CameraNotRestarted(Me, New CameraNotRestartedReport(ex))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The new URL is stored before the stop, so if any step throws, currenturl is written back to
    ''' both the infos and the stream.
    ''' </summary>
    Public Sub Restart(ByVal framesize As Size) Implements ICameraDevice.Restart
        If IsRunning Then
            RaiseEvent CameraRestarting(Me, New CameraRestartingReport)
            Dim currenturl As String = _VideoSource.Source
            Try
                Dim newurl As String = WebCamerasUtilities.WebCamUrlWithResolution(currenturl, framesize.Width, framesize.Height)
                _CameraInfos.SetURL(newurl)
                _VideoSource.SignalToStop()
                _VideoSource.WaitForStop()
                ' Attached once the old run has ended, so none of its frames passes for the new one.
                AddHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                _VideoSource.Start()
            Catch ex As Exception
                _CameraInfos.SetURL(currenturl)
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                RaiseEvent CameraNotRestarted(Me, New CameraNotRestartedReport(ex))
            End Try
        End If
    End Sub

    Public Sub Restart(ByVal w As Integer, ByVal h As Integer) Implements ICameraDevice.Restart
        Restart(New Size(w, h))
    End Sub

#End Region

#Region "Instance Methods: Stop"
    ''' <summary>
    ''' WaitForStop blocks until the stream's thread ends. The result is reported by CatchLastFrame,
    ''' and only an exception from the stop calls raises CameraNotStopped here.
    ''' </summary>
    Public Sub [Stop]() Implements ICameraDevice.Stop
        ' A stream still waiting for its first frame is stopped too.
        If IsRunning OrElse _VideoSource.IsRunning Then
            RaiseEvent CameraStopping(Me, New CameraStoppingReport)
            AddHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
            Try
                _VideoSource.SignalToStop()
                _VideoSource.WaitForStop()
            Catch ex As Exception
                RemoveHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
                RaiseEvent CameraNotStopped(Me, New CameraNotStoppedReport(ex))
            End Try
        End If
    End Sub

#End Region

#Region "Instance Methods: Capture Frames"
    ''' <summary>
    ''' Runs on the stream's thread with a Start's first frame. It marks the device running, starts
    ''' the timer and records the frame size before CameraStarted, then detaches so later frames
    ''' reach only CatchEachFrame.
    ''' </summary>
    Private Sub CatchFirstFrame(ByVal sender As Object, ByVal e As NewFrameEventArgs)
        _IsRunning = True
        StartTimer()
        _CurrentFrameSize = e.Frame.Size
        RaiseEvent CameraStarted(Me, New CameraStartedReport(e.Frame.Size))
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
    End Sub
    Private Sub CatchEachFrame(ByVal sender As Object, ByVal e As NewFrameEventArgs) Handles _VideoSource.NewFrame
        ' The stream disposes the bitmap it passes in after the handlers return, so only a
        ' copy can be kept. This handler is attached through Handles and runs for every frame.
        ' The copy it replaces is disposed.
        SyncLock _FrameLock
            If _CurrentFrame IsNot Nothing Then _CurrentFrame.Dispose()
            _CurrentFrame = AForge.Imaging.Image.Clone(e.Frame)
        End SyncLock
    End Sub
    ''' <summary>
    ''' Counterpart for Restart. If the timer ran through the restart, StartTimer leaves it and the
    ''' rates as they are.
    ''' </summary>
    Private Sub CatchRestartFirstFrame(ByVal sender As Object, ByVal e As NewFrameEventArgs)
        _IsRunning = True
        StartTimer()
        _CurrentFrameSize = e.Frame.Size
        RaiseEvent CameraRestarted(Me, New CameraRestartedReport(e.Frame.Size))
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
    End Sub
    ''' <summary>
    ''' Running state, timer and any pending one-shot handler are cleared for every reason. Only a
    ''' user stop detaches this handler and raises CameraStopped; a lost device raises
    ''' CameraAborted, and any other reason raises no event.
    ''' </summary>
    Private Sub CatchLastFrame(ByVal sender As Object, ByVal e As ReasonToFinishPlaying)
        _IsRunning = False
        StopTimer()
        ' A run that ends before its first frame leaves no one-shot handler behind.
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
        Select Case e
            Case ReasonToFinishPlaying.StoppedByUser
                RemoveHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
                RaiseEvent CameraStopped(Me, New CameraStoppedReport)
            Case ReasonToFinishPlaying.DeviceLost
                RaiseEvent CameraAborted(Me, New CameraAbortedReport(New Exception("Device Connection Lost")))
        End Select
    End Sub
    ''' <summary>
    ''' Attached through Handles until Dispose, so any stream error ends the running state,
    ''' whatever call is in progress.
    ''' </summary>
    Private Sub CatchError(ByVal sender As Object, ByVal e As VideoSourceErrorEventArgs) Handles _VideoSource.VideoSourceError
        _IsRunning = False
        StopTimer()
        ' Detaches the one-shot handler of a start that failed before its first frame.
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
        RaiseEvent CameraAborted(Me, New CameraAbortedReport(New Exception(e.Description)))
    End Sub

#End Region

#Region "Instance Methods: Helper Methods"
    ''' <summary>
    ''' Guarded by Enabled, so a timer still running through a restart keeps its time base and
    ''' figures.
    ''' </summary>
    Private Sub StartTimer()
        If Not _Timer.Enabled Then
            _FPS = 0
            _BPS = 0
            _Lastbps = System.DateTime.UtcNow
            _Timer.Start()
            ' Reading BytesReceived zeroes the stream's counter, so the first tick counts only
            ' bytes received from here on.
            Dim currentBytes As Long = _VideoSource.BytesReceived
        End If
    End Sub
    ''' <summary>
    ''' FPS and BPS read 0 while the device is stopped.
    ''' </summary>
    Private Sub StopTimer()
        If _Timer.Enabled Then
            _Timer.Stop()
            _FPS = 0
            _BPS = 0
            Dim currentBytes As Long = _VideoSource.BytesReceived
        End If
    End Sub

#End Region

#Region "Instance: Public Events"
    ''' <summary>
    ''' Starting, Restarting, Stopping and the Not events are raised on the calling thread. Started,
    ''' Restarted, Stopped and Aborted come from the stream's thread, and
    ''' CameraSecondWorkingEllapsed comes from a thread-pool thread.
    ''' </summary>
    Public Event CameraStarting As EventHandler(Of CameraStartingReport) Implements ICameraDevice.CameraStarting
    Public Event CameraStarted As EventHandler(Of CameraStartedReport) Implements ICameraDevice.CameraStarted
    Public Event CameraNotStarted As EventHandler(Of CameraNotStartedReport) Implements ICameraDevice.CameraNotStarted
    Public Event CameraRestarting As EventHandler(Of CameraRestartingReport) Implements ICameraDevice.CameraRestarting
    Public Event CameraRestarted As EventHandler(Of CameraRestartedReport) Implements ICameraDevice.CameraRestarted
    Public Event CameraNotRestarted As EventHandler(Of CameraNotRestartedReport) Implements ICameraDevice.CameraNotRestarted
    Public Event CameraStopping As EventHandler(Of CameraStoppingReport) Implements ICameraDevice.CameraStopping
    Public Event CameraStopped As EventHandler(Of CameraStoppedReport) Implements ICameraDevice.CameraStopped
    Public Event CameraNotStopped As EventHandler(Of CameraNotStoppedReport) Implements ICameraDevice.CameraNotStopped
    Public Event CameraAborted As EventHandler(Of CameraAbortedReport) Implements ICameraDevice.CameraAborted
    Public Event CameraSecondWorkingEllapsed As EventHandler(Of EventArgs) Implements ICameraDevice.CameraSecondWorkingEllapsed

#End Region

#Region "Instance: IDisposable Implementation"
    Private disposedValue As Boolean = False

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Only the timer is released here, and this device's handlers are detached from
                ' the stream. The stream belongs to the JpegCameraInfos and is stopped by its Dispose.
                StopTimer()
                _Timer.Dispose()
                ' Clearing a WithEvents field also detaches _Timer_Tick from Elapsed.
                _Timer = Nothing
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                RemoveHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchEachFrame
                RemoveHandler _VideoSource.VideoSourceError, AddressOf CatchError
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
