' Wraps the AForge capture device held by a LocalCameraInfos as an ICameraDevice that reports its
' life cycle through events. Start, Restart and Stop drive the video source, but the device only
' counts as running once a one-shot NewFrame handler sees the first frame; it stops counting as
' running when playing finishes or the source reports an error. Every frame is cloned into a
' shared bitmap under a lock. While running, a one-second timer turns the bytes received into BPS
' and FPS figures. Frame handlers run on the capture thread and the timer on a pool thread, so
' events may reach subscribers off the caller's thread.
Option Explicit On
Option Strict On

Imports System.Linq
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Vision
Imports AForge.Imaging
Imports AForge.Imaging.Filters

Public Class LocalCameraDevice
    Implements ICameraDevice, IDisposable

    ''' <summary>
    ''' Shares its video source with this device; Start and Stop here drive that same object.
    ''' </summary>
    Private _CameraInfos As LocalCameraInfos
    Private WithEvents _VideoSource As VideoCaptureDevice
    ''' <summary>
    ''' Filled once in the constructor from the device's capabilities, in the order the device lists
    ''' them; NearestAllowedSizeTo picks from this list.
    ''' </summary>
    Private _AllowedFramesSizes As List(Of Size)
    ''' <summary>
    ''' Set only from the first frame of each run, so it stays empty until a run has delivered a
    ''' frame.
    ''' </summary>
    Private _CurrentFrameSize As Size
    Private _CurrentFrame As Bitmap
    ''' <summary>
    ''' Guards _CurrentFrame between the capture thread, which disposes and replaces it, and readers
    ''' of CurrentFrame, so a reader never clones a bitmap that is being disposed.
    ''' </summary>
    Private ReadOnly _FrameLock As New Object

    Private _IsRunning As Boolean
    Private _FPS As Double, _BPS As Double
    ''' <summary>
    ''' UTC time of the previous rate sample; the timer divides by the real elapsed time since then
    ''' rather than assuming exactly one second.
    ''' </summary>
    Private _Lastbps As Date

    Private WithEvents _Timer As New System.Timers.Timer With {.Interval = 1000, .AutoReset = True}

    Sub New(infos As LocalCameraInfos)
        _CameraInfos = infos
        _VideoSource = DirectCast(infos.VideoSource, VideoCaptureDevice)
        _AllowedFramesSizes = New List(Of Size)
        For Each vc In _VideoSource.VideoCapabilities
            _AllowedFramesSizes.Add(vc.FrameSize)
        Next
    End Sub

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

    Public ReadOnly Property AllowedFramesSizes As List(Of Size)
        Get
            Return _AllowedFramesSizes
        End Get
    End Property
    Public ReadOnly Property CurrentFrameSize As Size Implements ICameraDevice.CurrentFrameSize
        Get
            Return _CurrentFrameSize
        End Get
    End Property
    Public ReadOnly Property CurrentFrame As System.Drawing.Bitmap Implements ICameraDevice.CurrentFrame
        Get
            ' A copy, as the device disposes its own frame when the next one comes.
            SyncLock _FrameLock
                ' Cloned inside the lock so the copy is finished before CatchEachFrame can dispose
                ' the source bitmap.
                Return If(_CurrentFrame Is Nothing, Nothing, Image.Clone(_CurrentFrame))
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

    Private Sub _Timer_Tick(sender As Object, e As System.EventArgs) Handles _Timer.Elapsed
        Dim curtime As Date
        curtime = Date.UtcNow

        ' Reading BytesReceived on an AForge device also resets its counter, so each tick sees
        ' only the bytes received since the previous read.
        _BPS = _VideoSource.BytesReceived / (curtime - _Lastbps).TotalSeconds
        ' Treats each frame as three bytes per unit of ToSurface. For example, with a ToSurface of
        ' 307200 a frame counts as 921600 bytes, so a BPS of 27648000 gives an FPS of 30.
        _FPS = _BPS / (_CurrentFrameSize.ToSurface * 3)
        _Lastbps = curtime

        RaiseEvent CameraSecondWorkingEllapsed(Me, e)
    End Sub
    Public Sub Start() Implements ICameraDevice.Start
        ' IsRunning stays false until the first frame arrives, so a second call before then passes
        ' this check again.
        If IsRunning = False Then
            RaiseEvent CameraStarting(Me, New CameraStartingReport)
            ' Removing before adding keeps a repeated Start from attaching CatchFirstFrame twice.
            RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            AddHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
            Try
                _VideoSource.Start()
            Catch ex As Exception
                ' Detached so a start that failed cannot later announce itself as started.
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
                RaiseEvent CameraNotStarted(Me, New CameraNotStartedReport(ex))
            End Try
        End If
    End Sub
    Public Sub Start(framesize As Size) Implements ICameraDevice.Start
        If IsRunning = False Then
            ' Setting the desired size only while stopped, so the source picks it up on its next
            ' start.
            _VideoSource.DesiredFrameSize = NearestAllowedSizeTo(framesize)
            Start()
        End If
    End Sub
    Public Sub Start(w As Integer, h As Integer) Implements ICameraDevice.Start
        Start(New Size(w, h))
    End Sub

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
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                RaiseEvent CameraNotRestarted(Me, New CameraNotRestartedReport(ex))
            End Try
        End If
    End Sub
    Public Sub Restart(framesize As Size) Implements ICameraDevice.Restart
        If IsRunning Then
            ' Set after the running check and before the inner Restart stops the source, so the
            ' new size applies to the relaunched run.
            _VideoSource.DesiredFrameSize = NearestAllowedSizeTo(framesize)
            Restart()
        End If
    End Sub
    Public Sub Restart(w As Integer, h As Integer) Implements ICameraDevice.Restart
        Restart(New Size(w, h))
    End Sub

    Public Sub [Stop]() Implements ICameraDevice.Stop
        ' A device still waiting for its first frame is stopped too.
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

    Private Sub CatchFirstFrame(sender As Object, e As NewFrameEventArgs)
        _IsRunning = True
        StartTimer()
        _CurrentFrameSize = e.Frame.Size
        RaiseEvent CameraStarted(Me, New CameraStartedReport(e.Frame.Size))
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
    End Sub
    ''' <summary>
    ''' AForge disposes the frame after its handlers return, so it must be cloned to stay usable.
    ''' The clone it replaces is disposed.
    ''' </summary>
    Private Sub CatchEachFrame(sender As Object, e As NewFrameEventArgs) Handles _VideoSource.NewFrame
        SyncLock _FrameLock
            If _CurrentFrame IsNot Nothing Then _CurrentFrame.Dispose()
            _CurrentFrame = Image.Clone(e.Frame)
        End SyncLock
    End Sub
    Private Sub CatchRestartFirstFrame(sender As Object, e As NewFrameEventArgs)
        _IsRunning = True
        StartTimer()
        _CurrentFrameSize = e.Frame.Size
        RaiseEvent CameraRestarted(Me, New CameraRestartedReport(e.Frame.Size))
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
    End Sub
    Private Sub CatchLastFrame(sender As Object, e As ReasonToFinishPlaying)
        _IsRunning = False
        StopTimer()
        ' A run that ends before its first frame leaves no one-shot handler behind.
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
        ' The handler is only detached after a user-requested stop; a DeviceLost finish raises
        ' CameraAborted instead.
        If e = ReasonToFinishPlaying.StoppedByUser Then
            RemoveHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
            RaiseEvent CameraStopped(Me, New CameraStoppedReport)
        ElseIf e = ReasonToFinishPlaying.DeviceLost Then
            RaiseEvent CameraAborted(Me, New CameraAbortedReport(New Exception("Device Connection Lost")))
        End If
    End Sub
    Private Sub CatchError(sender As Object, e As VideoSourceErrorEventArgs) Handles _VideoSource.VideoSourceError
        _IsRunning = False
        StopTimer()
        ' Detaches the one-shot handler of a start that failed before its first frame.
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
        RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
        RaiseEvent CameraAborted(Me, New CameraAbortedReport(New Exception(e.Description)))
    End Sub

    ''' <summary>
    ''' Picks the allowed size whose ToSurface value is closest to the request's. For example, with
    ''' allowed values 100, 300 and 500 and a request of 320, the distances are 220, 20 and 180, so
    ''' index 1 wins. On ties, the earlier size wins. An empty capability list makes Min throw.
    ''' </summary>
    Private Function NearestAllowedSizeTo(si As Size) As Size
        Dim dists As New List(Of Integer),
            surf As Integer
        surf = si.ToSurface
        For Each cr In _AllowedFramesSizes
            dists.Add(Math.Abs(surf - cr.ToSurface))
        Next
        ' IndexOf finds the first occurrence, so duplicate sizes all map to the index of their
        ' first copy, and First returns that copy.
        Return _AllowedFramesSizes.Where(Function(s) _AllowedFramesSizes.IndexOf(s) = dists.IndexOf(dists.Min)).First
    End Function
    Private Sub StartTimer()
        ' Only the first frame of a run resets the counters and the baseline, so Restart does not
        ' double-start the timer.
        If Not _Timer.Enabled Then
            _FPS = 0
            _BPS = 0
            _Lastbps = Date.UtcNow
            _Timer.Start()
            ' Discarded read whose only purpose is to reset the byte counter, so bytes from before
            ' the run do not inflate the first sample.
            Dim r = _VideoSource.BytesReceived
        End If
    End Sub
    Private Sub StopTimer()
        If _Timer.Enabled Then
            _Timer.Stop()
            _FPS = 0
            _BPS = 0
            ' Clears the byte counter again, so a later StartTimer begins from zero.
            Dim r = _VideoSource.BytesReceived
        End If
    End Sub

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

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Stops the timer before disposing it, so no tick reads the video source after
                ' disposal.
                StopTimer()
                _Timer.Dispose()
                ' Setting a WithEvents field to Nothing also detaches its Handles clause from the
                ' old timer.
                _Timer = Nothing
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchFirstFrame
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchRestartFirstFrame
                RemoveHandler _VideoSource.PlayingFinished, AddressOf CatchLastFrame
                ' Also detaches the handlers bound through Handles, so the shared video source no
                ' longer calls into this object.
                RemoveHandler _VideoSource.NewFrame, AddressOf CatchEachFrame
                RemoveHandler _VideoSource.VideoSourceError, AddressOf CatchError
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
