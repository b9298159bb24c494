' Motion watching run through Camera on an MJPEG test server (TestCameraServers.vb) whose
' pictures the tests draw: a dark 320 x 240 scene with an 80 x 80 white square.
Imports System.Threading

''' <summary>Records a camera's watching, detector image and recording events with their reports.</summary>
Friend Class WatchingEventLog
    Inherits TestEventLog

    ''' <summary>
    ''' Each handler stores the event args under a short name, so WaitFor returns the report object
    ''' itself and Names lists events in the order they came. Handlers run on whatever thread raises
    ''' them; TestEventLog locks around each Add.
    ''' </summary>
    Public Sub New(cam As Camera)
        AddHandler cam.CameraWatchingWaiting, Sub(s, e) Add("Waiting", e)
        AddHandler cam.CameraWatchingNotWaiting, Sub(s, e) Add("NotWaiting", e)
        AddHandler cam.CameraWatchingStarted, Sub(s, e) Add("Started", e)
        AddHandler cam.CameraWatchingStopped, Sub(s, e) Add("Stopped", e)
        AddHandler cam.CameraWatchingMotionAppeared, Sub(s, e) Add("Appeared", e)
        AddHandler cam.CameraWatchingMotionDisappeared, Sub(s, e) Add("Disappeared", e)
        AddHandler cam.CameraDetectorImageSaved, Sub(s, e) Add("ImageSaved", e)
        AddHandler cam.CameraRecordingStarted, Sub(s, e) Add("RecordingStarted", e)
        AddHandler cam.CameraRecordingFinished, Sub(s, e) Add("RecordingFinished", e)
    End Sub

    ''' <summary>The report of the first event called name, waiting up to ms for it to come.</summary>
    Public Function WaitFor(name As String, Optional ms As Integer = 5000) As Object
        ' With count 1, WaitAll returns every report of that name logged so far, so First is the
        ' earliest; on timeout it throws with all logged events listed.
        Return WaitAll(name, 1, ms).First()
    End Function
End Class

Friend Module WatchingRun
    ''' <summary>A dark scene with the white square at x, or no square when x is negative.</summary>
    Function Scene(x As Integer, Optional grey As Integer = 30) As Bitmap
        ' The square is 80 × 80 at y = 80, so x up to 240 keeps it inside the 320-wide frame; grey
        ' sets the background level used by the threshold tests.
        Dim bmp = TestCameraServer.MakeFrame(320, 240, Color.FromArgb(grey, grey, grey))
        If x >= 0 Then
            Using g = Graphics.FromImage(bmp)
                g.FillRectangle(Brushes.White, x, 80, 80, 80)
            End Using
        End If
        Return bmp
    End Function

    ''' <summary>Moves the square back and forth until the event called name comes (5 s at most).</summary>
    Sub MoveUntil(srv As TestMjpegServer, log As WatchingEventLog, name As String)
        Dim deadline = Date.Now.AddSeconds(5)
        Dim i = 0
        Do Until log.Has(name) OrElse Date.Now > deadline
            ' x = 140 and x = 220 are side-by-side, non-overlapping places, so each change touches
            ' 2 × 6400 = 12800 of 76800 pixels, about 16.7 %. Changing every 30 ms, faster than
            ' the server's 40 ms parts, keeps successive frames different.
            srv.Frame = Scene(If(i Mod 2 = 0, 140, 220))
            i += 1
            Thread.Sleep(30)
        Loop
        ' With ms = 0 this checks once and throws if the event has not come, so an expired
        ' deadline fails with the list of events seen.
        log.WaitFor(name, 0)
    End Sub

    ''' <summary>Moves the square for ms and fails if motion is reported.</summary>
    Sub MoveWithoutMotion(srv As TestMjpegServer, log As WatchingEventLog, ms As Integer)
        Dim deadline = Date.Now.AddMilliseconds(ms)
        Dim i = 0
        Do Until Date.Now > deadline
            srv.Frame = Scene(If(i Mod 2 = 0, 140, 220))
            i += 1
            Thread.Sleep(30)
        Loop
        ' Only Appeared is checked; other events may be logged meanwhile.
        Assert.False(log.Has("Appeared"))
    End Sub

    ''' <summary>
    ''' Runs test on a started MJPEG camera showing the still scene, then stops watching and the
    ''' device, disposes the camera and deletes its folder.
    ''' </summary>
    Sub WithWatchedCamera(test As Action(Of Camera, TestMjpegServer, WatchingEventLog))
        Using srv As New TestMjpegServer()
            ' The still scene puts the square at x = 20, away from the places MoveUntil uses, so
            ' later moves are clear changes.
            srv.Frame = Scene(20)
            ' xunit gives the test's thread a synchronization context; without one, the Camera raises its events at once on its parts' threads.
            SynchronizationContext.SetSynchronizationContext(Nothing)
            Dim cam As New Camera(CameraType.MjpegCamera, srv.Url("cam"))
            ' Read before Dispose so the folder can still be deleted afterwards.
            Dim folder = cam.Directory.CameraFolderPath
            Dim started As New ManualResetEventSlim()
            AddHandler cam.CameraStarted, Sub(s, e) started.Set()
            Try
                cam.Device.Start()
                ' CameraStarted may come on another thread, so the test blocks on the event; Wait
                ' returns False after 5 s.
                Assert.True(started.Wait(5000), "camera not started")
                ' The log attaches only after the device has started, so it holds nothing from
                ' start-up.
                test(cam, srv, New WatchingEventLog(cam))
            Finally
                ' Runs even when test throws; watching stops before the device, and the folder is
                ' deleted only once the camera is disposed.
                cam.Watching.Stop()
                cam.Device.Stop()
                cam.Dispose()
                IO.Directory.Delete(folder, True)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The report raised through Camera is a report and is held in the camera's reports list
    ''' (Reporting adds it just after Camera has passed it on).
    ''' </summary>
    Function Reported(Of T As CameraReport)(cam As Camera, report As Object) As T
        Dim r = Assert.IsType(Of T)(report)
        Dim deadline = Date.Now.AddSeconds(1)
        ' Polls a fresh array copy every 10 ms for up to 1 s, because the report joins the list
        ' only after its event has been passed on; the assertion below turns a miss into a
        ' failure.
        Do Until cam.Reporting.ReportsList.ToArray().Contains(r) OrElse Date.Now > deadline
            Thread.Sleep(10)
        Loop
        Assert.Contains(r, cam.Reporting.ReportsList.ToArray())
        Return r
    End Function
End Module

Public Class WatchingJobsTests

    <Fact> Public Sub StartOnAStillSceneRaisesOnlyStartedAndStopRaisesStopped()
        WithWatchedCamera(Sub(cam, srv, log)
                              cam.Watching.Start()
                              Reported(Of CameraWatchingStartedReport)(cam, log.WaitFor("Started"))
                              Assert.True(cam.Watching.IsRunning)
                              Thread.Sleep(500)
                              ' Half a second on the unchanged scene must leave the level at
                              ' exactly zero.
                              Assert.Equal(0.0, cam.Watching.MotionLevel)
                              cam.Watching.Stop()
                              Reported(Of CameraWatchingStoppedReport)(cam, log.WaitFor("Stopped"))
                              Assert.False(cam.Watching.IsRunning)
                              ' The exact list shows no waiting or motion events came between
                              ' start and stop.
                              Assert.Equal({"Started", "Stopped"}, log.Names())
                          End Sub)
    End Sub

    ''' <summary>
    ''' Runs once per scene type; both must detect the square's moves.
    ''' </summary>
    <Theory>
    <InlineData(CameraMotionSceneType.StaticDetection)>
    <InlineData(CameraMotionSceneType.DynamicDetection)>
    Public Sub MovedObjectRaisesMotionAppearedAndShotsDetectorImages(scene As CameraMotionSceneType)
        WithWatchedCamera(Sub(cam, srv, log)
                              cam.Watching.MotionSceneType = scene
                              cam.Watching.MotionReaction = CameraMotionReactionType.ImagesShots
                              cam.Watching.Start()
                              log.WaitFor("Started")
                              ' Lets watching settle on the still scene first, so an Appeared here
                              ' would be a false report.
                              Thread.Sleep(300)
                              Assert.False(log.Has("Appeared"))
                              ' Keeps moving the square until an image has been saved; Appeared is
                              ' then read from the log.
                              MoveUntil(srv, log, "ImageSaved")
                              Reported(Of CameraWatchingMotionAppearedReport)(cam, log.WaitFor("Appeared"))
                              Dim file = Reported(Of CameraDetectorImageSavedReport)(cam, log.WaitFor("ImageSaved")).ImageFile
                              Assert.Equal(cam.Directory.ImagesFolderPath, Path.GetDirectoryName(file))
                              Assert.StartsWith(CameraDirectory.TodayPath, file)
                              ' D is the Detector prefix, as in the ImageAreaFileId pattern of
                              ' ExtensionsTests.
                              Assert.Matches("^D\d{10}\.jpg$", Path.GetFileName(file))
                              Assert.True(IO.File.Exists(file))
                          End Sub)
    End Sub

    <Fact> Public Sub VideosRecordsWritesADetectorAviFinishedWhenMotionDisappears()
        WithWatchedCamera(Sub(cam, srv, log)
                              ' The learned background keeps the motion on while the square stays moved.
                              cam.Watching.MotionSceneType = CameraMotionSceneType.DynamicDetection
                              cam.Watching.MotionReaction = CameraMotionReactionType.VideosRecords
                              cam.Watching.Start()
                              log.WaitFor("Started")
                              Thread.Sleep(300)
                              ' The square moves once to x = 160 and stays there.
                              srv.Frame = Scene(160)
                              log.WaitFor("RecordingStarted")
                              Thread.Sleep(600)
                              Assert.False(log.Has("Disappeared"))
                              ' Back at x = 20, the frame matches the scene before the move, which
                              ' must end the motion and then the recording.
                              srv.Frame = Scene(20)
                              Reported(Of CameraWatchingMotionDisappearedReport)(cam, log.WaitFor("Disappeared"))
                              Dim video = Reported(Of CameraRecordingFinishedReport)(cam, log.WaitFor("RecordingFinished")).VideoPath
                              Assert.Equal(cam.Directory.VideosFolderPath, Path.GetDirectoryName(video))
                              Assert.Matches("^D\d{10}\.avi$", Path.GetFileName(video))
                              Using avi As New AForge.Video.VFW.AVIReader()
                                  avi.Open(video)
                                  ' Over 600 ms at 40 ms per server part there is room for about
                                  ' 15 frames; 5 is a lower bound that allows for a slow start.
                                  Assert.True(avi.Length >= 5, avi.Length & " frames")
                                  Assert.Equal(320, avi.Width)
                              End Using
                              ' No temp files may remain once the recording has finished.
                              Assert.Empty(IO.Directory.GetFiles(cam.Directory.VideosFolderPath, "temp*"))
                              Assert.False(cam.Recording.IsDetectorRecording)
                          End Sub)
    End Sub

    <Fact> Public Sub ScheduledWatchingWaitsStartsAtStartAndStopsAtEnd()
        WithWatchedCamera(Sub(cam, srv, log)
                              ' Start is 1 s ahead and the end 1 s later; the 3000 ms waits below
                              ' cover each step.
                              Dim startat = Now.TimeOfDay + TimeSpan.FromSeconds(1)
                              Dim endat = startat + TimeSpan.FromSeconds(1)
                              cam.Watching.Start(startat, endat)
                              ' With ms = 0, Waiting must already be logged when Start returns.
                              Reported(Of CameraWatchingWaitingReport)(cam, log.WaitFor("Waiting", 0))
                              Assert.True(cam.Watching.IsWaiting)
                              Dim started = Reported(Of CameraWatchingStartedReport)(cam, log.WaitFor("Started", 3000))
                              ' Time is compared with startat, so watching must not start early.
                              Assert.True(started.Time >= startat, started.Time.ToString())
                              Assert.True(cam.Watching.IsRunning)
                              Dim stopped = Reported(Of CameraWatchingStoppedReport)(cam, log.WaitFor("Stopped", 3000))
                              Assert.True(stopped.Time >= endat, stopped.Time.ToString())
                              Assert.False(cam.Watching.IsRunning)
                              Assert.Equal({"Waiting", "Started", "Stopped"}, log.Names())
                          End Sub)
    End Sub

    <Fact> Public Sub DisposePersistsTheReportsAndNotesOfTodaysFolder()
        WithWatchedCamera(Sub(cam, srv, log)
                              ' Paths are read while the camera is still alive, before Dispose.
                              Dim reportsFile = cam.Directory.ReportsFilePath
                              Dim notesFile = cam.Directory.NotesFilePath
                              Dim infosFile = cam.Directory.InfosFilePath
                              Assert.StartsWith(CameraDirectory.TodayPath, reportsFile)
                              cam.Watching.Start()
                              cam.Watching.Stop()
                              cam.Reporting.AddNote("seen", "title")
                              cam.Device.Stop()
                              ' This Dispose writes the files loaded below; the reports list must
                              ' include both watching events.
                              cam.Dispose()
                              Dim reports = DirectCast(PersistingUtilities.LoadData(reportsFile), List(Of CameraReport))
                              Assert.Contains(reports, Function(r) TypeOf r Is CameraWatchingStartedReport)
                              Assert.Contains(reports, Function(r) TypeOf r Is CameraWatchingStoppedReport)
                              Dim notes = DirectCast(PersistingUtilities.LoadData(notesFile), List(Of CameraNote))
                              Assert.Equal("seen", Assert.Single(notes).Details)
                              ' The same camera made again today starts from what was saved.
                              Using again As New Camera(DirectCast(PersistingUtilities.LoadData(infosFile), ICameraInfos))
                                  Assert.Equal("seen", Assert.Single(again.Reporting.NotesList).Details)
                              End Using
                          End Sub)
    End Sub

End Class

Public Class WatchingRulesTests

    <Fact> Public Sub AChangeBelowTheDifferenceThresholdIsNoMotion()
        WithWatchedCamera(Sub(cam, srv, log)
                              ' No square: a flat grey 100 frame.
                              srv.Frame = Scene(-1, 100)
                              cam.Watching.MotionPixelThreshold = 15
                              cam.Watching.Start()
                              log.WaitFor("Started")
                              Thread.Sleep(300)
                              ' A step of 10 levels, below the threshold of 15, must not count as
                              ' motion.
                              srv.Frame = Scene(-1, 110)
                              Thread.Sleep(500)
                              Assert.False(log.Has("Appeared"))
                              ' A step of 30 or more levels passes the threshold.
                              srv.Frame = Scene(-1, 140)
                              log.WaitFor("Appeared")
                          End Sub)
    End Sub

    <Fact> Public Sub MotionBelowTheWatchAmountIsNotReported()
        WithWatchedCamera(Sub(cam, srv, log)
                              ' The moving square changes about 16 % of the frame.
                              cam.Watching.MotionWatchAmount = 0.3
                              cam.Watching.Start()
                              log.WaitFor("Started")
                              MoveWithoutMotion(srv, log, 600)
                              ' The whole frame changes from grey 30 to 200, far above 30 % of the
                              ' pixels.
                              srv.Frame = Scene(-1, 200)
                              log.WaitFor("Appeared")
                          End Sub)
    End Sub

    <Fact> Public Sub DisposeWhileWatchingLetsTheStreamEndReachItsOtherListeners()
        Using srv As New TestMjpegServer()
            WithCamera(CameraType.MjpegCamera, srv.Url("cam"),
                       Sub(cam, log)
                           cam.Device.Start()
                           log.WaitFor("Started")
                           cam.Watching.Start()
                           ' The camera page's player also listens to the stream's end, after the camera's parts.
                           Dim finished = False
                           ' Added after the camera's own handlers, so it runs only if those
                           ' handlers let the end event go on.
                           AddHandler cam.Infos.VideoSource.PlayingFinished, Sub() finished = True
                           ' As Shutdown does: the watching is disposed before the stream stops.
                           cam.Dispose()
                           ' finished is read with no wait, so the end must be raised during
                           ' Dispose on this thread.
                           Assert.True(finished, "The stream's end broke in the disposed watching.")
                       End Sub)
        End Using
    End Sub

    <Fact> Public Sub AnEndEarlierInTheDayThanTheStartIsTheNextDays()
        WithWatchedCamera(Sub(cam, srv, log)
                              Dim startat = Now.TimeOfDay
                              ' An end one hour before the start is taken as the next day's, 23 h
                              ' away, so watching must still run 2 s later.
                              cam.Watching.Start(startat, startat - TimeSpan.FromHours(1))
                              log.WaitFor("Started", 3000)
                              Thread.Sleep(2000)
                              Assert.True(cam.Watching.IsRunning)
                          End Sub)
    End Sub

    <Fact> Public Sub StartRightAfterStopWatchesAgain()
        WithWatchedCamera(Sub(cam, srv, log)
                              ' Many quick runs, so one run's end meets the next run's start.
                              For i = 1 To 20
                                  cam.Watching.Start()
                                  cam.Watching.Stop()
                                  cam.Watching.Start()
                                  ' After 50 ms the second Start must still hold.
                                  Thread.Sleep(50)
                                  Assert.True(cam.Watching.IsRunning, "stopped in run " & i & ": " & String.Join(",", log.Names()))
                                  cam.Watching.Stop()
                              Next
                              cam.Watching.Start()
                              cam.Watching.Stop()
                              cam.Watching.Start()
                              Thread.Sleep(500)
                              ' After all the quick runs, motion must still be detected.
                              MoveUntil(srv, log, "Appeared")
                          End Sub)
    End Sub

    <Fact> Public Sub StopWhileWaitingRaisesNotWaitingAndNeverStarts()
        WithWatchedCamera(Sub(cam, srv, log)
                              ' Start is 500 ms ahead, so Stop comes while watching waits.
                              Dim startat = Now.TimeOfDay + TimeSpan.FromMilliseconds(500)
                              cam.Watching.Start(startat, startat + TimeSpan.FromSeconds(5))
                              log.WaitFor("Waiting", 0)
                              cam.Watching.Stop()
                              Reported(Of CameraWatchingNotWaitingReport)(cam, log.WaitFor("NotWaiting", 0))
                              Assert.False(cam.Watching.IsWaiting)
                              ' 1.5 s passes the planned start by about 1 s; no Started may come.
                              Thread.Sleep(1500)
                              Assert.False(cam.Watching.IsRunning)
                              Assert.Equal({"Waiting", "NotWaiting"}, log.Names())
                          End Sub)
    End Sub

End Class
