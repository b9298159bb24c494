' Video recording through VideoRecorder, CameraRecording, AviFileInfos and CameraAviBox, with the
' stand-in capture device and the MJPEG test server (TestCameraServers.vb).
Imports System.Threading
Imports AForge.Video.DirectShow
Imports AForge.Video.VFW

''' <summary>Records "Name: text" lines from any thread and waits for them.</summary>
Friend Class RecordingLog
    Inherits TestEventLog

    ''' <summary>The texts of the events called name once there are count of them, waiting up to ms.</summary>
    Public Function WaitFor(name As String, Optional count As Integer = 1, Optional ms As Integer = 5000) As String()
        Return WaitAll(name, count, ms).Cast(Of String)().ToArray()
    End Function

    ''' <summary>Logs the recorder's four events.</summary>
    Public Sub Watch(rec As VideoRecorder)
        ' Each handler adds one line to the log from whatever thread raises the event. A failed
        ' start also records the type name of the recorder's LastError, so a test can tell which
        ' exception stopped the start.
        AddHandler rec.RecordingSarted, Sub(s, e) Add("Started")
        AddHandler rec.RecordingNotStarted, Sub(s, e) Add("NotStarted", rec.LastError.GetType().Name)
        AddHandler rec.RecordingFinished, Sub(s, e) Add("Finished")
        AddHandler rec.RecordingCanceled, Sub(s, e) Add("Canceled")
    End Sub

    ''' <summary>Logs the camera's recording events as "Started: User", "Finished: Scheduler|path" and so on.</summary>
    Public Sub Watch(cam As Camera)
        ' The actor's text is the first part of each entry. Finished entries also carry the video
        ' path after a "|" so callers can split the two apart.
        AddHandler cam.CameraRecordingStarted, Sub(s, e) Add("Started", e.Actor.ToString())
        AddHandler cam.CameraRecordingNotStarted, Sub(s, e) Add("NotStarted", e.Actor.ToString())
        AddHandler cam.CameraRecordingFinished, Sub(s, e) Add("Finished", e.Actor.ToString() & "|" & e.VideoPath)
        AddHandler cam.CameraRecordingCanceled, Sub(s, e) Add("Canceled", e.Actor.ToString())
        AddHandler cam.CameraPeriodicRecordsScheduled, Sub(s, e) Add("Scheduled")
        AddHandler cam.CameraPeriodicRecordsStarted, Sub(s, e) Add("PeriodsStarted")
        AddHandler cam.CameraPeriodicRecordsFinished, Sub(s, e) Add("PeriodsFinished")
    End Sub
End Class

''' <summary>A new empty folder, deleted with its files on Dispose.</summary>
Friend Class RecordingScratch
    Implements IDisposable
    ''' <summary>
    ''' The "N" GUID format gives 32 hex digits with no hyphens, so each scratch folder has a new
    ''' name under the temp folder.
    ''' </summary>
    Public ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "camcop-recording-" & Guid.NewGuid().ToString("N"))
    Public Sub New()
        IO.Directory.CreateDirectory(Path)
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The delete is recursive, so recorded videos and any leftover temp files go with the
        ' folder.
        IO.Directory.Delete(Path, True)
    End Sub
End Class

Friend Module RecordingRun
    ''' <summary>Runs test on a started camera, then disposes it and deletes its folder.</summary>
    Sub WithRunningCamera(cam As Camera, test As Action(Of Camera))
        ' The folder path is read before the try so it can still be deleted after the camera is
        ' disposed in the Finally block.
        Dim folder = cam.Directory.CameraFolderPath
        Try
            cam.Device.Start()
            ' The wait is for a positive FPS as well as IsRunning, so frames are actually arriving
            ' before the test starts recording, up to 5 s.
            Assert.True(SpinWait.SpinUntil(Function() cam.Device.IsRunning AndAlso cam.Device.FPS > 0, 5000), "camera not running")
            test(cam)
        Finally
            cam.Dispose()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    Function LocalMoniker() As String
        Dim devices As New FilterInfoCollection(FilterCategory.VideoInputDevice)
        ' Always takes the first video input device in the DirectShow list.
        Return devices(0).MonikerString
    End Function

    Function LocalCamera() As Camera
        ' xunit gives the test's thread a synchronization context; without one, the Camera raises its events at once on its parts' threads.
        SynchronizationContext.SetSynchronizationContext(Nothing)
        Return New Camera(New LocalCameraInfos(LocalMoniker()))
    End Function


    ''' <summary>Plays the file through AVIFileVideoSource to its end and returns the frames' sizes.</summary>
    Function PlayedFrames(file As String) As List(Of Size)
        Dim sizes As New List(Of Size)
        Dim log As New RecordingLog
        Dim src As New AVIFileVideoSource(file)
        AddHandler src.NewFrame, Sub(s, e) sizes.Add(e.Frame.Size)
        AddHandler src.PlayingFinished, Sub(s, r) log.Add("Finished", r.ToString())
        src.Start()
        ' The texts are ReasonToFinishPlaying names, so this requires the file to play to its end
        ' rather than stop on an error, within 10 s.
        Assert.Equal("EndOfStreamReached", log.WaitFor("Finished", 1, 10000)(0))
        Return sizes
    End Function
End Module

Public Class RecordingVideoRecorderTests

    <Fact> Public Sub StopRenamesTheTempFileToAnAviOfTheFramesSizeAndRate()
        Using scratch As New RecordingScratch
            Dim dir = scratch.Path
            WithRunningCamera(LocalCamera(),
                Sub(cam)
                    Dim log As New RecordingLog
                    Dim rec As New VideoRecorder(cam.Device.VideoSource)
                    log.Watch(rec)
                    Dim file = Path.Combine(dir, "clip.avi")
                    ' The requested rate of 12.5 is fractional, so the test can check how the rate
                    ' is stored in the file.
                    rec.Record(file, cam.Device.CurrentFrameSize, 12.5)
                    log.WaitFor("Started")
                    ' The recorder writes to "temp" plus the target file name in the same folder,
                    ' and the file exists as soon as Started is raised.
                    Assert.Equal(Path.Combine(dir, "tempclip.avi"), rec.VideoTempFile)
                    Assert.True(IO.File.Exists(rec.VideoTempFile))
                    Thread.Sleep(1000)
                    rec.Stop()
                    log.WaitFor("Finished")
                    ' After Finished the temp file is gone, because it has been renamed to the
                    ' target name.
                    Assert.False(IO.File.Exists(rec.VideoTempFile))

                    Dim infos As New AviFileInfos(file)
                    Assert.Equal(New Size(640, 480), infos.FrameSize)
                    ' The file reports 13 for the requested 12.5, so the stored rate comes back as
                    ' a whole number.
                    Assert.Equal(13.0, infos.FrameRate)
                    Assert.Equal(infos.FrameSize, infos.StartUpFrame.Size)
                    Dim frames = PlayedFrames(file)
                    Assert.True(frames.Count > 1, frames.Count & " frames")
                    Assert.All(frames, Sub(s) Assert.Equal(infos.FrameSize, s))
                    ' The played frame count must match the length times the rate. For example,
                    ' 1.0 s at 13 FPS gives 13 frames.
                    Assert.Equal(CDbl(frames.Count), Math.Round(infos.VideoTime.TotalSeconds * infos.FrameRate))
                End Sub)
        End Using
    End Sub

    <Fact> Public Sub CancelLeavesNoFileAndATimedRecordStopsByItself()
        Using scratch As New RecordingScratch
            Dim dir = scratch.Path
            WithRunningCamera(LocalCamera(),
                Sub(cam)
                    Dim log As New RecordingLog
                    Dim rec As New VideoRecorder(cam.Device.VideoSource)
                    log.Watch(rec)
                    ' This record uses the device's own FPS rather than a fixed rate.
                    rec.Record(Path.Combine(dir, "canceled.avi"), cam.Device.CurrentFrameSize, cam.Device.FPS)
                    Thread.Sleep(500)
                    rec.Cancel()
                    log.WaitFor("Canceled")
                    ' IsRecording clears after the Canceled event is raised, so the test spins on
                    ' it instead of asserting at once.
                    Assert.True(SpinWait.SpinUntil(Function() Not rec.IsRecording, 2000))
                    ' A canceled record leaves neither the temp file nor the target file.
                    Assert.Empty(IO.Directory.GetFiles(dir))

                    ' A 1 s record stops on the first frame at or after the start's whole second + 1 s + 1 s: over 1 s later.
                    Dim watch = Diagnostics.Stopwatch.StartNew()
                    rec.Record(Path.Combine(dir, "timed.avi"), cam.Device.CurrentFrameSize, cam.Device.FPS, TimeSpan.FromSeconds(1))
                    log.WaitFor("Finished", 1, 6000)
                    Assert.True(watch.ElapsedMilliseconds >= 1000, "stopped before its duration")
                    ' Only the timed record's final file remains; the canceled one left nothing
                    ' behind.
                    Assert.Equal({Path.Combine(dir, "timed.avi")}, IO.Directory.GetFiles(dir))
                    ' The log keeps every event in order across both records.
                    Assert.Equal({"Started", "Canceled", "Started", "Finished"}, log.Names())
                End Sub)
        End Using
    End Sub

End Class

Public Class RecordingCameraTests

    <Fact> Public Sub UserStartStopAndCancelRaiseTheirEventsAndWriteTheVideo()
        Using srv As New TestMjpegServer()
            ' Clearing the synchronization context makes the camera raise its events on its own
            ' threads, where the log can see them.
            SynchronizationContext.SetSynchronizationContext(Nothing) ' as in LocalCamera
            WithRunningCamera(New Camera(CameraType.MjpegCamera, srv.Url("cam")),
                Sub(cam)
                    Dim log As New RecordingLog
                    log.Watch(cam)
                    cam.Recording.StartRecording()
                    ' A start through the Recording object is logged with the User actor.
                    Assert.Equal("User", log.WaitFor("Started")(0))
                    Assert.True(cam.Recording.IsUserRecording)
                    Thread.Sleep(500)
                    cam.Recording.StopRecording()
                    Dim finished = log.WaitFor("Finished")(0).Split("|"c)
                    Assert.Equal("User", finished(0))
                    Assert.Equal(cam.Directory.VideosFolderPath, Path.GetDirectoryName(finished(1)))
                    ' A user video is named U followed by ten digits and sits in the camera's
                    ' videos folder.
                    Assert.Matches("^U\d{10}\.avi$", Path.GetFileName(finished(1)))
                    Dim infos As New AviFileInfos(finished(1))
                    ' The MJPEG test server serves 320 x 240 frames.
                    Assert.Equal(New Size(320, 240), infos.FrameSize)
                    ' The file's rate must equal the user recorder's VideoFrameRate converted to a
                    ' double.
                    Assert.Equal(CDbl(cam.Recording.UserRecorder.VideoFrameRate), infos.FrameRate)

                    ' IsRecording is reset only after the finished event.
                    Assert.True(SpinWait.SpinUntil(Function() Not cam.Recording.IsUserRecording, 2000))
                    cam.Recording.StartRecording()
                    ' WaitFor counts every entry of that name in the log, so the second start
                    ' needs a count of 2.
                    log.WaitFor("Started", 2)
                    cam.Recording.CancelRecording()
                    Assert.Equal("User", log.WaitFor("Canceled")(0))
                    ' The canceled second record adds no file; only the first video remains.
                    Assert.Equal({finished(1)}, IO.Directory.GetFiles(cam.Directory.VideosFolderPath))
                    Assert.Equal({"Started", "Finished", "Started", "Canceled"}, log.Names())
                End Sub)
        End Using
    End Sub

    <Fact> Public Sub ScheduledRecordingWritesSeveralVideosThenStops()
        WithRunningCamera(LocalCamera(),
            Sub(cam)
                Dim log As New RecordingLog
                log.Watch(cam)
                ' Periodic records start at once and are driven by the camera's scheduler.
                cam.Recording.StartScheduledRecording(TimeSpan.FromSeconds(1), TimeSpan.FromSeconds(1))
                Assert.True(cam.Recording.IsSchedulingRecords)
                ' The test waits for two finished scheduled videos, up to 15 s, before stopping
                ' the schedule.
                Dim finished = log.WaitFor("Finished", 2, 15000)
                cam.Recording.StopScheduledRecording()
                log.WaitFor("PeriodsFinished")
                Assert.False(cam.Recording.IsSchedulingRecords)
                ' A record running when the schedule stops still ends on its own, so
                ' IsSchedulerRecording is polled separately.
                Assert.True(SpinWait.SpinUntil(Function() Not cam.Recording.IsSchedulerRecording, 3000))

                Assert.Equal({"Scheduled", "PeriodsStarted", "Started"}, log.Names().Take(3).ToArray())
                Dim files = IO.Directory.GetFiles(cam.Directory.VideosFolderPath)
                ' Two videos were awaited. A third may exist from a record that was running when
                ' the schedule stopped.
                Assert.InRange(files.Length, 2, 3)
                For Each f In finished.Select(Function(t) t.Split("|"c))
                    Assert.Equal("Scheduler", f(0))
                    Assert.Contains(f(1), files)
                    ' Scheduled videos use an S prefix where user videos use U.
                    Assert.Matches("^S\d{10}\.avi$", Path.GetFileName(f(1)))
                    Assert.Equal(New Size(640, 480), New AviFileInfos(f(1)).FrameSize)
                Next

                ' Disposing the camera ends a schedule that is still running.
                cam.Recording.StartScheduledRecording(TimeSpan.FromSeconds(1), TimeSpan.FromSeconds(1))
                cam.Dispose()
                ' This is the second PeriodsFinished in the log, raised by Dispose ending the new
                ' schedule.
                log.WaitFor("PeriodsFinished", 2)
            End Sub)
    End Sub

End Class

Public Class RecordingAviBoxTests

    <Fact> Public Sub ShowsTheVideoDetailsAndPlaysItToTheEnd()
        Using scratch As New RecordingScratch
            Dim dir = scratch.Path
            ' The file name follows the same U-plus-ten-digits pattern as user recordings.
            Dim file = Path.Combine(dir, "U1200000000.avi")
            ' Five blank 160 x 120 frames at 10 FPS make a 0.5 s video.
            Using w As New AVIWriter With {.FrameRate = 10}
                w.Open(file, 160, 120)
                For i = 1 To 5
                    Using bmp As New Bitmap(160, 120)
                        w.AddFrame(bmp)
                    End Using
                Next
            End Using
            Using frm As New Form, box As New CameraAviBox
                frm.Controls.Add(box)
                ' The file is chosen before the box is shown, as the directory and recording pages do.
                box.SelectedAviFile = file
                frm.Show()
                ' The box's child controls are looked up by their names "PB" and "VSP".
                Dim pb = box.Controls("PB"), vsp = DirectCast(box.Controls("VSP"), AForge.Controls.VideoSourcePlayer)
                ' TT is a non-public instance property, so it is read through reflection.
                Dim tt = DirectCast(GetType(CameraAviBox).GetProperty("TT", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box), ToolTip)
                Dim tip = tt.GetToolTip(pb)
                ' The length line follows from 5 frames at 10 FPS, which is 0.5 s, shown as 0500.
                For Each line In {"U1200000000.avi", "Video Length(00:00:00:0500)", "Frame Size(160 x 120)", "Frame Rate(10.00 FPS)", "Video Codec(MJPG)"}
                    Assert.Contains(line, tip)
                Next

                ' Frames come on the source's thread; the player must paint them on the window's thread.
                Dim frames = 0, paints = 0, ui = Thread.CurrentThread, others = 0
                ' NewFrame fires on the source's thread, so the count uses Interlocked. Paint
                ' fires on the UI thread, so a plain increment is enough there.
                AddHandler vsp.NewFrame, Sub(s As Object, ByRef img As Bitmap) Interlocked.Increment(frames)
                AddHandler vsp.Paint, Sub() paints += 1
                ' The box shows and hides its parts on the window's thread only.
                For Each c In {pb, vsp}
                    ' Any VisibleChanged raised off the UI thread is counted; the count must still
                    ' be 0 at the end.
                    AddHandler c.VisibleChanged, Sub() If Thread.CurrentThread IsNot ui Then Interlocked.Increment(others)
                Next
                ' OnClick is protected, so a click is simulated by invoking it through reflection.
                Dim click = Sub(c As Control) GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
                click(pb)
                Dim watch = Diagnostics.Stopwatch.StartNew(), sawPlayer = False
                ' Messages are pumped until the player has been seen and the thumbnail is visible
                ' again, or 5 s pass.
                Do Until (sawPlayer AndAlso pb.Visible) OrElse watch.ElapsedMilliseconds > 5000
                    Application.DoEvents()
                    sawPlayer = sawPlayer OrElse vsp.Visible
                    Thread.Sleep(10)
                Loop
                Assert.True(sawPlayer, "the player was never shown")
                Assert.True(pb.Visible AndAlso Not vsp.Visible, "the thumbnail did not come back")
                ' Every one of the 5 written frames must reach the player.
                Assert.Equal(5, frames)
                Assert.True(paints >= 3, "No frame was painted; paints: " & paints)
                ' Playing the video must not change the tooltip.
                Assert.Equal(tip, tt.GetToolTip(pb))

                ' A click on the playing video stops it and brings the thumbnail back.
                click(pb)
                ' The second click starts playback again so that the player itself can be clicked.
                Assert.True(Pump(Function() vsp.Visible, 3000), "the player was not shown again")
                click(vsp)
                Assert.True(Pump(Function() pb.Visible AndAlso Not vsp.Visible, 3000), "the thumbnail did not come back after the stop")
                Assert.Equal(tip, tt.GetToolTip(pb))
                Assert.Equal(0, others)
            End Using
        End Using
    End Sub

End Class

Public Class RecordingErrorTests

    <Fact> Public Sub RecordOnAStoppedSourceDoesNothingAndAFailedStartLeavesTheRecorderFree()
        Using scratch As New RecordingScratch
            Dim dir = scratch.Path
            Dim log As New RecordingLog
            Dim source As New VideoCaptureDevice(LocalMoniker())
            Dim rec As New VideoRecorder(source)
            log.Watch(rec)
            ' Record on a source that is not running raises no event and creates no file.
            rec.Record(Path.Combine(dir, "stopped.avi"), New Size(640, 480), 10)
            Assert.False(rec.IsRecording)
            Assert.Empty(log.Names())
            Assert.Empty(IO.Directory.GetFiles(dir))

            source.Start()
            Try
                Assert.True(SpinWait.SpinUntil(Function() source.IsRunning, 2000))
                ' A target in a missing subfolder fails the start, reported through
                ' RecordingNotStarted with a DirectoryNotFoundException.
                rec.Record(Path.Combine(dir, "missing", "x.avi"), New Size(640, 480), 10)
                Assert.Equal("DirectoryNotFoundException", log.WaitFor("NotStarted")(0))
                Assert.False(rec.IsRecording)
                ' After the failed start the same recorder can record again.
                rec.Record(Path.Combine(dir, "next.avi"), New Size(640, 480), 10)
                log.WaitFor("Started")
                rec.Stop()
                log.WaitFor("Finished")
            Finally
                ' The capture device was started directly here, so the test must stop it and wait
                ' for its thread to end.
                source.SignalToStop()
                source.WaitForStop()
            End Try
        End Using
    End Sub

    <Fact> Public Sub AviFileInfosThrowsOnAFileThatIsNotAnAvi()
        ' GetTempFileName creates an empty file, which is then filled with plain text.
        Dim file = Path.GetTempFileName()
        Try
            IO.File.WriteAllText(file, "not a video")
            ' Text that is not an AVI makes the AviFileInfos constructor throw
            ' InvalidDataException.
            Assert.Throws(Of InvalidDataException)(Function() New AviFileInfos(file))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
