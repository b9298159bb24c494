' Camera devices run through Camera against the test servers (TestCameraServers.vb) and the
' stand-in capture device.
Imports System.Threading
Imports AForge.Video.DirectShow

''' <summary>Records a camera's device and imaging events as "Name: description" and waits for them.</summary>
Friend Class DeviceEventLog
    Inherits TestEventLog

    ''' <summary>
    ''' Subscribes to every device and imaging event of cam. Each handler adds the event's name and
    ''' its description, or another text where noted.
    ''' </summary>
    Public Sub New(cam As Camera)
        AddHandler cam.CameraStarting, Sub(s, e) Add("Starting", e.Description)
        AddHandler cam.CameraStarted, Sub(s, e) Add("Started", e.Description)
        AddHandler cam.CameraNotStarted, Sub(s, e) Add("NotStarted", e.Description)
        AddHandler cam.CameraRestarting, Sub(s, e) Add("Restarting", e.Description)
        AddHandler cam.CameraRestarted, Sub(s, e) Add("Restarted", e.Description)
        AddHandler cam.CameraNotRestarted, Sub(s, e) Add("NotRestarted", e.Description)
        AddHandler cam.CameraStopping, Sub(s, e) Add("Stopping", e.Description)
        AddHandler cam.CameraStopped, Sub(s, e) Add("Stopped", e.Description)
        AddHandler cam.CameraAborted, Sub(s, e) Add("Aborted", e.Description)
        ' The per-second tick carries no text of its own, so it records the device's FPS read at
        ' the moment the tick is handled.
        AddHandler cam.CameraSecondWorking, Sub(s, e) Add("Second", cam.Device.FPS.ToString())
        AddHandler cam.CameraUserImageSaved, Sub(s, e) Add("ImageSaved", e.ImageFile)
        AddHandler cam.CameraUserImageNotSaved, Sub(s, e) Add("ImageNotSaved", e.Description)
    End Sub

    ''' <summary>The text of the last event called name, waiting up to ms for it to come.</summary>
    Public Function WaitFor(name As String, Optional ms As Integer = 5000) As String
        ' Takes the text of the last entry named name that WaitAll returns after waiting up to ms
        ' for one.
        Return CStr(WaitAll(name, 1, ms).Last())
    End Function

    ''' <summary>The names of the events so far, without the per-second ticks.</summary>
    Public Overrides Function Names() As String()
        ' The ticks come once a second while the device runs, so how many there are varies.
        ' Dropping them keeps the order checks exact.
        Return MyBase.Names().Where(Function(n) n <> "Second").ToArray()
    End Function
End Class

Friend Module DeviceRun
    ''' <summary>
    ''' Runs test on a new camera with its event log, then disposes it and deletes its folder. The
    ''' camera is made with context as this thread's synchronization context, in place of xunit's:
    ''' with Nothing, the Camera raises its events at once on its parts' threads.
    ''' </summary>
    Sub WithCamera(type As CameraType, id As String, test As Action(Of Camera, DeviceEventLog), Optional context As SynchronizationContext = Nothing)
        ' This must run before the Camera is built, since the camera takes the context current
        ' when it is made.
        SynchronizationContext.SetSynchronizationContext(context)
        Dim cam As New Camera(type, id)
        ' The folder is read now so it can still be deleted after the camera is disposed.
        Dim folder = cam.Directory.CameraFolderPath
        Try
            test(cam, New DeviceEventLog(cam))
        Finally
            ' Runs even when test fails. The camera is disposed before its folder is deleted.
            cam.Dispose()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>Start, a second of counting, a restart asked at asked that runs at got, and a stop.</summary>
    Sub StartCountRestartStop(cam As Camera, log As DeviceEventLog, firstSize As Size, asked As Size, got As Size)
        cam.Device.Start()
        ' The Started text names the frame size, and the device reports the same size.
        Assert.Contains(firstSize.FrameSizeString(), log.WaitFor("Started"))
        Assert.True(cam.Device.IsRunning)
        Assert.Equal(firstSize, cam.Device.CurrentFrameSize)
        ' Waits up to 3 s for the first tick, so frame counting is under way before the one-second
        ' sleep.
        log.WaitFor("Second", 3000)
        Thread.Sleep(1100) ' a whole second of frames: every source sends several
        ' More than two frames in that second.
        Assert.True(cam.Device.FPS > 2, cam.Device.FPS.ToString())

        ' asked is the requested size and got is the size the device ends up using. For web
        ' sources the two are equal, while for a local device got is the nearest capability.
        cam.Device.Restart(asked)
        Assert.Contains(got.FrameSizeString(), log.WaitFor("Restarted"))
        Assert.Equal(got, cam.Device.CurrentFrameSize)

        cam.Device.Stop()
        log.WaitFor("Stopped")
        Assert.False(cam.Device.IsRunning)
        ' The exact order of the events, without the ticks. Any extra event, such as Aborted,
        ' fails the test.
        Assert.Equal({"Starting", "Started", "Restarting", "Restarted", "Stopping", "Stopped"}, log.Names())
    End Sub
End Module

Public Class DeviceMjpegTests
    <Fact> Public Sub StartsCountsRestartsWithResolutionAndStops()
        Using srv As New TestMjpegServer()
            WithCamera(CameraType.MjpegCamera, srv.Url("cam"),
                       Sub(cam, log)
                           StartCountRestartStop(cam, log, New Size(320, 240), New Size(640, 480), New Size(640, 480))
                           ' A restart re-requests the stream with the new size as a query string
                           ' at the end of the URL.
                           Assert.EndsWith("?resolution=640x480", srv.LastRequest)
                       End Sub)
        End Using
    End Sub
End Class

Public Class DeviceJpegTests
    <Fact> Public Sub StartsCountsRestartsWithResolutionAndStops()
        Using srv As New TestJpegServer()
            WithCamera(CameraType.JpegCamera, srv.Url("cam"),
                       Sub(cam, log)
                           StartCountRestartStop(cam, log, New Size(320, 240), New Size(640, 480), New Size(640, 480))
                           ' Only the presence of the size parameter in the last request is
                           ' checked.
                           Assert.Contains("resolution=640x480", srv.LastRequest)
                       End Sub)
        End Using
    End Sub
End Class

Public Class DeviceLocalTests
    <Fact> Public Sub StartsCountsRestartsAtNearestCapabilityAndStops()
        Dim devices As New FilterInfoCollection(FilterCategory.VideoInputDevice)
        ' Needs a video input device. For the nearest-size check: 300 x 250 has a surface of
        ' 75000, which is 1800 from 320 x 240 (76800) and 232200 from 640 x 480 (307200), so 320 x
        ' 240 wins.
        Dim moniker = devices(0).MonikerString
        ' The stand-in starts at 640 x 480; 300 x 250 is nearest in surface to its 320 x 240.
        WithCamera(CameraType.LocalCamera, moniker,
                   Sub(cam, log) StartCountRestartStop(cam, log, New Size(640, 480), New Size(300, 250), New Size(320, 240)))
    End Sub
End Class

Public Class DeviceImagingTests
    <Fact> Public Sub UserShotSavesTheServedPictureInTodaysImagesFolder()
        Using srv As New TestJpegServer()
            ' A 200 x 100 red picture, so the saved file can be matched by its size and colour.
            srv.Frame = TestCameraServer.MakeFrame(200, 100, Color.Red)
            WithCamera(CameraType.JpegCamera, srv.Url("cam"),
                       Sub(cam, log)
                           cam.Device.Start()
                           log.WaitFor("Started")
                           cam.Imaging.TakeAShot()
                           ' The ImageSaved text is the path of the file written.
                           Dim file = log.WaitFor("ImageSaved")
                           Assert.Equal(cam.Directory.ImagesFolderPath, Path.GetDirectoryName(file))
                           Assert.StartsWith(CameraDirectory.TodayPath, file)
                           ' User shots are named U plus ten digits, with a .jpg extension.
                           Assert.Matches("^U\d{10}\.jpg$", Path.GetFileName(file))
                           Using img As New Bitmap(file)
                               Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg, img.RawFormat)
                               Assert.Equal(New Size(200, 100), img.Size)
                               ' The centre pixel of 200 x 100. The loose limits allow for the
                               ' colour shift of JPEG compression.
                               Dim c = img.GetPixel(100, 50)
                               Assert.True(c.R > 200 AndAlso c.G < 50 AndAlso c.B < 50, c.ToString())
                           End Using
                       End Sub)
        End Using
    End Sub
End Class

Public Class DeviceErrorTests
    <Fact> Public Sub RefusedLoginAbortsWithTheServerErrorAndTheRightLoginStarts()
        Using srv As New TestMjpegServer With {.Login = "user", .Password = "secret"}
            WithCamera(CameraType.MjpegCamera, srv.Url("cam"),
                       Sub(cam, log)
                           ' The infos are MJPEG infos for this camera type, so the login can be
                           ' set on them directly.
                           Dim infos = DirectCast(cam.Infos, MjpegCameraInfos)
                           infos.Login = "user" : infos.Password = "wrong"
                           cam.Device.Start()
                           ' The server refuses the wrong password and its HTTP 401 status shows
                           ' in the Aborted text.
                           Assert.Contains("401", log.WaitFor("Aborted"))
                           Assert.False(cam.Device.IsRunning)
                           ' The old source must have fully stopped before the same device starts
                           ' again.
                           cam.Device.VideoSource.WaitForStop()
                           infos.Password = "secret"
                           cam.Device.Start()
                           log.WaitFor("Started")
                           cam.Device.Stop()
                           ' A refused start gives Aborted, and neither Started nor Stopped.
                           Assert.Equal({"Starting", "Aborted", "Starting", "Started", "Stopping", "Stopped"}, log.Names())
                       End Sub)
        End Using
    End Sub

    <Fact> Public Sub DeadUrlAbortsWithTheConnectionError()
        Dim url As String
        Using srv As New TestJpegServer()
            ' The server is disposed at once, so nothing listens on its port anymore.
            url = srv.Url("cam")
        End Using
        ' The expected message comes from a plain WebRequest to the same URL, so the test does not
        ' depend on how the system words a refused connection.
        Dim expected = Assert.Throws(Of Net.WebException)(Function() Net.WebRequest.Create(url).GetResponse()).Message
        WithCamera(CameraType.JpegCamera, url,
                   Sub(cam, log)
                       cam.Device.Start()
                       ' The Aborted text ends with " : " followed by the connection error
                       ' message.
                       Assert.EndsWith(" : " & expected, log.WaitFor("Aborted"))
                       Assert.DoesNotContain("Started", log.Names())
                   End Sub)
    End Sub

    <Fact> Public Sub StopWhileWaitingForAFrameEndsAtOnceInStopped()
        Using srv As New TestMjpegServer()
            WithCamera(CameraType.MjpegCamera, srv.Url("cam"),
                       Sub(cam, log)
                           cam.Device.Start()
                           log.WaitFor("Started")
                           ' The server now waits a minute between frames, and the 200 ms sleep
                           ' leaves the device blocked waiting for the next one.
                           srv.FrameInterval = 60000
                           Thread.Sleep(200)
                           Dim watch = Diagnostics.Stopwatch.StartNew()
                           cam.Device.Stop()
                           log.WaitFor("Stopped", 3000)
                           ' Stop ends in well under the one-minute gap, so it does not wait for
                           ' the next frame.
                           Assert.True(watch.ElapsedMilliseconds < 3000)
                           ' A stop asked for by the user ends in Stopped, not in Aborted.
                           Assert.DoesNotContain("Aborted", log.Names())
                       End Sub)
        End Using
    End Sub

    <Theory, InlineData(CameraType.MjpegCamera), InlineData(CameraType.JpegCamera)>
    Public Sub StopBeforeTheFirstFrameEndsTheStreamInStopped(type As CameraType)
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint below.
        Dim silent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0) ' connects, never answers
        silent.Start()
        Try
            ' The request connects, but no HTTP answer ever comes, so no first frame arrives.
            WithCamera(type, String.Format("http://127.0.0.1:{0}/cam/video.cgi", CType(silent.LocalEndpoint, Net.IPEndPoint).Port),
                       Sub(cam, log)
                           cam.Device.Start()
                           Thread.Sleep(200)
                           cam.Device.Stop()
                           log.WaitFor("Stopped", 3000)
                           ' After Stop the video source itself is no longer running.
                           Assert.False(cam.Device.VideoSource.IsRunning)
                       End Sub)
        Finally
            ' The listener is stopped in Finally, even when the test fails.
            silent.Stop()
        End Try
    End Sub
End Class

Public Class DeviceDisposeTests
    <Theory, InlineData(CameraType.MjpegCamera), InlineData(CameraType.JpegCamera)>
    Public Sub DisposedDeviceTakesNoMoreFramesFromTheStreamItShares(type As CameraType)
        ' DirectCast gives both branches of If the same type, TestCameraServer.
        Using srv As TestCameraServer = If(type = CameraType.MjpegCamera, New TestMjpegServer(), DirectCast(New TestJpegServer(), TestCameraServer))
            WithCamera(type, srv.Url("cam"),
                       Sub(cam, log)
                           cam.Device.Start()
                           log.WaitFor("Started")
                           ' The device is disposed while the server keeps streaming.
                           DirectCast(cam.Device, IDisposable).Dispose()
                           srv.Frame = TestCameraServer.MakeFrame(320, 240, Color.Red)
                           ' Frames served after the switch to red have half a second to arrive.
                           ' The check below shows none of them reached the device.
                           Thread.Sleep(500)
                           ' Still the blue frame taken before Dispose.
                           Assert.True(cam.Device.CurrentFrame.GetPixel(10, 10).B > 100)
                       End Sub)
        End Using
    End Sub
End Class

Public Class DeviceThreadTests
    <Fact> Public Sub EventsAreHandledOnTheThreadThatMadeTheCamera()
        Using srv As New TestMjpegServer()
            ' The camera is made on this thread with a window message loop, pumped below.
            WithCamera(CameraType.MjpegCamera, srv.Url("cam"),
                       Sub(cam, log)
                           ' Hold the thread each handler ran on, or Nothing until it runs.
                           Dim started As Thread = Nothing, second As Thread = Nothing
                           AddHandler cam.CameraStarted, Sub() started = Thread.CurrentThread
                           AddHandler cam.CameraSecondWorking, Sub() second = Thread.CurrentThread
                           cam.Device.Start()
                           ' Pumping this thread's messages lets the events posted to it through
                           ' the context run.
                           Assert.True(Pump(Function() started IsNot Nothing AndAlso second IsNot Nothing), "CameraStarted or CameraSecondWorking not raised.")
                           ' Both events were handled on the test thread, not on the device's
                           ' thread.
                           Assert.Same(Thread.CurrentThread, started)
                           Assert.Same(Thread.CurrentThread, second)
                       End Sub, New WindowsFormsSynchronizationContext())
        End Using
    End Sub
End Class
