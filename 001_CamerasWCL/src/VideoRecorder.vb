' Records frames from a running video source into an AVI file, writing to a temp file beside the
' target and renaming it when recording ends normally. Record opens the writer and attaches one of
' two NewFrame handlers, which copy each frame, crop it to the optional area and queue it; a
' BackgroundWorker takes frames off the queue and writes them. Stop, Cancel, the timed handler,
' the source finishing or a source error end the worker loop; the worker then writes what is left,
' and its completion closes the file and renames or deletes it.
Imports System.ComponentModel
Imports System.IO
Imports AForge.Imaging
Imports AForge.Video
Imports AForge.Video.VFW

Public Class VideoRecorder
    Implements IDisposable

    Public Sub New(videosource As IVideoSource)
        MyBase.New()

        _VideoSource = videosource

    End Sub

    ''' <summary>
    ''' PlayingFinished and VideoSourceError are bound through Handles for the object's whole
    ''' lifetime; NewFrame is attached only while recording, by Record.
    ''' </summary>
    Private WithEvents _VideoSource As IVideoSource
    Private WithEvents _BackWorker As BackgroundWorker
    Private _AviWriter As AVIWriter
    ''' <summary>
    ''' Filled on the video source's thread and emptied on the worker's thread, so every Enqueue and
    ''' Dequeue locks on the queue itself.
    ''' </summary>
    Private _Frames As Queue(Of Bitmap)

    ''' <summary>
    ''' Both flags end the worker loop; _Cancel also makes the completion delete the temp file
    ''' instead of keeping it.
    ''' </summary>
    Private _Cancel As Boolean
    Private _Stop As Boolean

    Private _VideoFile As String
    Private _VideoTempFile As String
    Private _VideoFrameRate As Integer
    Private _VideoFrameSize As Size
    Private _VideoQuality As Integer = -1
    Private _VideoCodec As String = "xvid"

    Private _IsRecording As Boolean
    Private _LastError As Exception

    Private _VideoTime As TimeSpan = Nothing
    Private _StartTime As Date = Nothing

    Private _Area As Rectangle = Nothing

    Public ReadOnly Property VideoFile() As String
        Get
            Return _VideoFile
        End Get
    End Property

    Public ReadOnly Property VideoTempFile() As String
        Get
            Return _VideoTempFile
        End Get
    End Property

    Public ReadOnly Property VideoFrameRate() As Integer
        Get
            Return _VideoFrameRate
        End Get
    End Property

    Public ReadOnly Property VideoFrameSize() As Size
        Get
            Return _VideoFrameSize
        End Get
    End Property

    Public Property VideoQuality() As Integer
        Get
            Return _VideoQuality
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0 to 100 fall back to -1, the same value as when no quality was set.
            If value >= 0 AndAlso value <= 100 Then
                _VideoQuality = value
            Else
                _VideoQuality = -1
            End If
        End Set
    End Property

    Public Property VideoCodec() As String
        Get
            Return _VideoCodec
        End Get
        Set(ByVal value As String)
            _VideoCodec = value
        End Set
    End Property

    Public ReadOnly Property IsRecording() As Boolean
        Get
            Return _IsRecording
        End Get
    End Property

    Public ReadOnly Property LastError() As Exception
        Get
            Return _LastError
        End Get
    End Property

    Public Sub Record(videofile As String, framesize As Size, fps As Double, Optional videotime As TimeSpan = Nothing, Optional area As Rectangle = Nothing)
        If _VideoSource IsNot Nothing AndAlso _VideoSource.IsRunning AndAlso Not _IsRecording Then
            Try
                If _Frames IsNot Nothing Then
                    _Frames.Clear()
                    _Frames = Nothing
                End If

                _IsRecording = True
                _Cancel = False
                _Stop = False

                _VideoFile = videofile
                ' The temp file sits in the same folder with "temp" before the name, so
                ' C:\v\clip.avi becomes C:\v\tempclip.avi, and the final rename stays within one
                ' folder.
                _VideoTempFile = System.IO.Path.Combine(IO.Directory.GetParent(_VideoFile).FullName, "temp" & IO.Path.GetFileName(_VideoFile))
                ' The writer takes a whole frame rate, so a fractional rate is rounded up: 29.97
                ' gives 30, and 25.0 stays 25.
                _VideoFrameRate = CInt(Math.Ceiling(fps))
                _VideoFrameSize = framesize

                _BackWorker = New BackgroundWorker

                _AviWriter = New AVIWriter With {
                    .Codec = _VideoCodec,
                    .FrameRate = _VideoFrameRate,
                    .Quality = _VideoQuality
                }

                Dim vWidth As Integer = _VideoFrameSize.Width
                Dim vHeight As Integer = _VideoFrameSize.Height

                ' With a crop area, the file's frame size is the area's size, since each queued
                ' frame is cut to that area.
                If area <> Nothing Then
                    vWidth = area.Width
                    vHeight = area.Height
                End If

                _AviWriter.Open(_VideoTempFile, vWidth, vHeight)

                _Frames = New Queue(Of Bitmap)
                _Area = area

                ' TimeSpan Nothing is zero, so only a nonzero length picks the handler that stops
                ' itself after that time.
                If videotime = Nothing OrElse videotime.Exact() = TimeSpan.Zero Then
                    AddHandler _VideoSource.NewFrame, AddressOf _VideoSource_NewFrameNotTimed
                Else
                    AddHandler _VideoSource.NewFrame, AddressOf _VideoSource_NewFrameTimed
                End If

                ' Read once, so the date and the time of day can't fall either side of midnight.
                Dim vNow As Date = Now
                ' _StartTime keeps the full date, so the timed stop check still works when a
                ' recording crosses midnight.
                _StartTime = vNow.Date + vNow.TimeOfDay.Exact
                _VideoTime = videotime

                _BackWorker.RunWorkerAsync()

                RaiseEvent RecordingSarted(Me, Nothing)
            Catch ex As Exception
                ' On failure, the writer is released and the flag is cleared so a later Record can
                ' try again; the error is kept in LastError.
                _LastError = ex
                _IsRecording = False
                If _AviWriter IsNot Nothing Then
                    _AviWriter.Dispose()
                    _AviWriter = Nothing
                End If
                RaiseEvent RecordingNotStarted(Me, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Detaching the handlers first keeps new frames out of the queue before the worker sees the
    ''' flag. Frames already queued are still written, and then the whole temp file is deleted.
    ''' </summary>
    Public Sub Cancel()
        If _IsRecording Then
            RemoveHandler _VideoSource.NewFrame, AddressOf _VideoSource_NewFrameNotTimed
            RemoveHandler _VideoSource.NewFrame, AddressOf _VideoSource_NewFrameTimed
            _Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Works like Cancel, but the completion keeps the file, so every frame already queued ends up
    ''' in the video.
    ''' </summary>
    Public Sub [Stop]()
        If _IsRecording Then
            RemoveHandler _VideoSource.NewFrame, AddressOf _VideoSource_NewFrameNotTimed
            RemoveHandler _VideoSource.NewFrame, AddressOf _VideoSource_NewFrameTimed
            _Stop = True
        End If
    End Sub

    Private Sub _VideoSource_NewFrameNotTimed(sender As Object, eventArgs As NewFrameEventArgs)
        ' The frame is copied so the queued bitmap belongs to this class; the worker disposes it
        ' after writing. A crop area must lie inside the frame for Clone to succeed.
        Dim vFrame As Bitmap = AForge.Imaging.Image.Clone(eventArgs.Frame)

        Dim vResultFrame As Bitmap
        If _Area <> Nothing Then
            vResultFrame = vFrame.Clone(_Area, vFrame.PixelFormat)
            vFrame.Dispose()
        Else
            vResultFrame = vFrame
        End If

        SyncLock _Frames
            _Frames.Enqueue(vResultFrame)
        End SyncLock
    End Sub

    Private Sub _VideoSource_NewFrameTimed(sender As Object, eventArgs As NewFrameEventArgs)
        Dim vFrame As Bitmap = AForge.Imaging.Image.Clone(eventArgs.Frame)

        Dim vResultFrame As Bitmap
        If _Area <> Nothing Then
            vResultFrame = vFrame.Clone(_Area, vFrame.PixelFormat)
            vFrame.Dispose()
        Else
            vResultFrame = vFrame
        End If

        SyncLock _Frames
            _Frames.Enqueue(vResultFrame)
        End SyncLock

        ' The frame that crosses the limit is still queued. With a start of 10:00:00 and a
        ' 30-second length, the first frame at or after 10:00:31 calls Stop, so about one second
        ' more than the length is captured.
        If Now >= _StartTime + _VideoTime + TimeSpan.FromSeconds(1) Then
            [Stop]()
        End If
    End Sub

    ''' <summary>
    ''' Ending through Stop rather than Cancel keeps the frames captured so far when the source
    ''' stops or fails.
    ''' </summary>
    Private Sub _VideoSource_PlayingFinished(sender As Object, reason As ReasonToFinishPlaying) Handles _VideoSource.PlayingFinished
        If _IsRecording Then
            [Stop]()
        End If
    End Sub

    Private Sub _VideoSource_VideoSourceError(sender As Object, eventArgs As VideoSourceErrorEventArgs) Handles _VideoSource.VideoSourceError
        If _IsRecording Then
            [Stop]()
        End If
    End Sub

    ''' <summary>
    ''' Loops without waiting while recording, writing one frame per pass. Only this loop dequeues,
    ''' so a Count above zero read outside the lock still has a frame at Dequeue.
    ''' </summary>
    Private Sub _BackWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles _BackWorker.DoWork
        While _IsRecording AndAlso Not _Cancel

            If _Stop Then Exit While

            If _Frames.Count > 0 Then
                Dim vBitmap As Bitmap
                SyncLock _Frames
                    vBitmap = _Frames.Dequeue()
                End SyncLock
                _AviWriter.AddFrame(vBitmap)
                vBitmap.Dispose()
            End If
        End While

        ' After the loop ends, whether by Stop or Cancel, whatever is still queued is written, so
        ' the writer gets every captured frame before it is closed.
        SyncLock _Frames
            While _Frames.Count > 0
                Using vBitmap As Bitmap = _Frames.Dequeue
                    _AviWriter.AddFrame(vBitmap)
                End Using
            End While
        End SyncLock
    End Sub

    ''' <summary>
    ''' Runs after DoWork ends; the writer is closed before the temp file is renamed or deleted.
    ''' </summary>
    Private Sub _BackWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles _BackWorker.RunWorkerCompleted
        _AviWriter.Close()

        _BackWorker.Dispose()
        _BackWorker = Nothing

        _AviWriter.Dispose()
        _AviWriter = Nothing

        ' A failed write is ended as a cancel, with its error in LastError.
        If e.Error IsNot Nothing Then _LastError = e.Error
        If _Cancel OrElse e.Error IsNot Nothing Then
            File.Delete(_VideoTempFile)
            RaiseEvent RecordingCanceled(Me, Nothing)
        Else
            ' RenameFile takes only the new file name, so the temp file gets the target's name in
            ' the same folder.
            My.Computer.FileSystem.RenameFile(_VideoTempFile, IO.Path.GetFileName(_VideoFile))
            RaiseEvent RecordingFinished(Me, Nothing)
        End If

        ' The flags are cleared only here, so a Record call is ignored until the previous file is
        ' finished.
        _Cancel = False
        _Stop = False
        _IsRecording = False

        _Area = Nothing

    End Sub

    Public Event RecordingSarted As EventHandler(Of EventArgs)
    Public Event RecordingNotStarted As EventHandler(Of EventArgs)
    Public Event RecordingCanceled As EventHandler(Of EventArgs)
    Public Event RecordingFinished As EventHandler(Of EventArgs)

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Руководствуйтесь следующим, чтобы определить лишние вызовы

    ' Переопределить Finalize(), только если приведенный выше код Dispose(ByVal disposing As Boolean) использует код для освобождения неуправляемых ресурсов.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Освободить управляемые ресурсы, вызванные другим кодом.
                If _IsRecording Then
                    [Stop]()
                    ' The worker's completion still closes the file and releases the writer and the worker.
                    Me.disposedValue = True
                    Return
                End If

                ' Releases whatever is still held, such as the worker created by a Record that
                ' failed.
                If _BackWorker IsNot Nothing Then
                    _BackWorker.Dispose()
                    _BackWorker = Nothing
                End If

                If _AviWriter IsNot Nothing Then
                    _AviWriter.Dispose()
                    _AviWriter = Nothing
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Этот код добавлен правильной реализацией класса, чтобы разрешить последующее освобождение ресурсов.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Не изменяйте этот код. Разместите код очистки в приведенном выше методе Dispose(disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
