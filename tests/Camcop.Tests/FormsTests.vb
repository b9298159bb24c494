' Tests of the camera page's tool windows, driven as a person would: a CameraPanel on a shown
' form, a camera on an MJPEG server at 127.0.0.1, the tools panel's buttons opening the forms,
' and the forms' own buttons and lists. Set CAMCOP_SHOTS to a folder to get a screenshot of
' each form there (ImageMagick's import, on the test's X display).
Imports System.Threading

''' <summary>
''' A host form holding a CameraPanel on a running camera, with helpers that pump the UI thread
''' (the test's own thread) and reach the designers' Friend fields by name.
''' </summary>
Friend Class FormsRig
    Implements IDisposable

    ''' <summary>
    ''' One MJPEG server per rig, disposed in Dispose after the camera.
    ''' </summary>
    Public ReadOnly Server As New TestMjpegServer()
    ''' <summary>
    ''' A fixed size and a fixed place at the screen origin give every screenshot the same frame.
    ''' </summary>
    Public ReadOnly Host As New Form With {.ClientSize = New Size(520, 420), .StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0)}
    Public ReadOnly Panel As New CameraPanel With {.Dock = DockStyle.Fill}
    Public ReadOnly Cam As Camera
    ''' <summary>
    ''' Read at construction, so it can still be deleted after the camera is disposed.
    ''' </summary>
    Private ReadOnly _Folder As String

    Public Sub New(Optional start As Boolean = True)
        ' The camera reads the server's "cam" path.
        Cam = New Camera(New MjpegCameraInfos(Server.Url("cam")))
        _Folder = Cam.Directory.CameraFolderPath
        ' The panel is placed and the host is shown before the camera is given to the panel.
        Host.Controls.Add(Panel)
        Host.Show()
        Panel.SelectedCamera = Cam
        If start Then
            Cam.Device.Start()
            ' Waits up to 10 s for a running device and an enabled tools panel. Tests built with
            ' start:=False start the camera themselves.
            Assert.True(Pump(Function() Cam.Device.IsRunning AndAlso Tools.Enabled, 10000), "The camera did not start.")
        End If
    End Sub

    Public ReadOnly Property Tools As CameraToolsPanel
        Get
            ' Looked up again on every read.
            Return Part(Of CameraToolsPanel)(Panel, "CTP")
        End Get
    End Property

    ''' <summary>Clicks a tools panel button and returns the form it opened.</summary>
    Public Function Open(Of T As Form)(button As String) As T
        ' Clicks the tools panel button, then waits up to 5 s for a visible form of type T.
        Click(Tools, button)
        Dim form As T = Nothing
        Assert.True(Pump(Function()
                             ' The lambda assigns form on each poll, so form holds the one found
                             ' when the wait ends.
                             form = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                             Return form IsNot Nothing AndAlso form.Visible
                         End Function, 5000), GetType(T).Name & " did not open.")
        ' While its form is open the button stays disabled, so a second form of the same kind
        ' cannot open.
        Assert.False(Part(Of ToolStripItem)(Tools, button).Enabled)
        Return form
    End Function

    ''' <summary>Closes form through its own button; its tools panel button is enabled again.</summary>
    Public Sub CloseThrough(form As Form, closeButton As String, toolsButton As String)
        Click(form, closeButton)
        ' The form is gone from OpenForms once closed, and its tools button is enabled again.
        Assert.True(Pump(Function() Not Application.OpenForms.OfType(Of Form)().Contains(form), 5000), form.GetType().Name & " did not close.")
        Assert.True(Part(Of ToolStripItem)(Tools, toolsButton).Enabled)
    End Sub

    ''' <summary>The next count modal dialogs shown on this thread (each within 5 s) are answered with their accept buttons.</summary>
    Public Shared Sub AnswerNextDialog(Optional count As Integer = 1)
        ' Must be called before the click that opens the dialog, since the click blocks in the
        ' modal loop. The Forms timer still ticks inside that loop.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        Dim clock = Stopwatch.StartNew()
        AddHandler t.Tick, Sub()
                               ' Only modal forms with an AcceptButton are answered.
                               Dim dialog = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.AcceptButton IsNot Nothing)
                               ' Keeps polling every 100 ms until a dialog appears or 5 s have
                               ' passed.
                               If dialog Is Nothing AndAlso clock.ElapsedMilliseconds < 5000 Then Return
                               ' The timer ends after its first hit or at the time limit, so each
                               ' timer answers at most one dialog.
                               t.Dispose()
                               If dialog IsNot Nothing Then CType(dialog.AcceptButton, Button).PerformClick()
                               ' With count 2, the first dialog is accepted and a new timer with a
                               ' fresh 5 s clock waits for the second, which may open from the
                               ' first.
                               If dialog IsNot Nothing AndAlso count > 1 Then AnswerNextDialog(count - 1)
                           End Sub
        t.Start()
    End Sub

    Public Shared Sub Shot(name As String)
        ' Screenshots are taken only when CAMCOP_SHOTS names a folder. Unset or empty means skip.
        Dim folder = Environment.GetEnvironmentVariable("CAMCOP_SHOTS")
        If String.IsNullOrEmpty(folder) Then Return
        ' A condition that is never true, so this pumps messages for the full 400 ms and lets the
        ' windows repaint first.
        Pump(Function() False, 400)
        ' ImageMagick's import with -window root captures the whole screen into name.png, and the
        ' wait for it is capped at 10 s.
        Using p = Process.Start("import", "-window root " & Path.Combine(folder, name & ".png"))
            p.WaitForExit(10000)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Tool windows and dialogs are closed before the host. The copy allows OpenForms to change
        ' during the loop.
        For Each f In Application.OpenForms.OfType(Of Form)().Where(Function(x) x IsNot Host).ToList()
            f.Close()
        Next
        Host.Close()
        ' A running device is stopped, and the rig waits up to 5 s for that before the camera is
        ' disposed.
        If Cam.Device.IsRunning Then
            Cam.Device.Stop()
            Pump(Function() Not Cam.Device.IsRunning, 5000)
        End If
        Cam.Dispose()
        Server.Dispose()
        ' The folder is deleted where possible, and an IOException leaves it in place.
        Try
            Directory.Delete(_Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

Public Class FormsPagesTests

    <Fact> Public Sub PagesWaitForTheDeviceAndTimesStayAtLeastOneSecond()
        ' Built without starting the camera, so the pages first appear disabled.
        Using rig As New FormsRig(start:=False)
            Dim imaging = Part(Of CameraImagingPanelScheduler)(rig.Open(Of CameraImagingForm)("MenuTSB_Imaging"), "CIPS")
            Dim recording = rig.Open(Of CameraRecordingForm)("MenuTSB_Recording")
            Dim user = Part(Of CameraRecordingPanelUser)(recording, "CRPU")
            Dim scheduler = Part(Of CameraRecordingPanelScheduler)(recording, "CRPS")
            Dim watching = rig.Open(Of CameraWatchingForm)("MenuTSB_Watching")
            Dim start = Part(Of Button)(watching, "KB_StartWatching")
            ' With the device stopped, each of the four controls is disabled.
            Assert.False(imaging.Enabled OrElse user.Enabled OrElse scheduler.Enabled OrElse start.Enabled)

            ' Started only after the forms are open, so the pages must react to the start rather
            ' than read a running state when they open.
            rig.Cam.Device.Start()
            ' The pages follow CameraStarted, raised on the device's thread after IsRunning.
            Assert.True(Pump(Function() imaging.Enabled AndAlso user.Enabled AndAlso scheduler.Enabled, 10000))

            ' A period, a length or a clip time of 00:00:00 becomes 00:00:01.
            For Each picker In {Part(Of DateTimePicker)(imaging, "DTP_Period"), Part(Of DateTimePicker)(user, "DTP_Duration"),
                                Part(Of DateTimePicker)(scheduler, "DTP_Period"), Part(Of DateTimePicker)(scheduler, "DTP_Interval")}
                ' Setting 00:00:05 first makes the later 00:00:00 a real change. ValueChanged only
                ' fires on a change, and that is when it raises 00:00:00 to 00:00:01.
                picker.Value = Today.AddSeconds(5)
                picker.Value = Today
                Assert.Equal(TimeSpan.FromSeconds(1), picker.Value.TimeOfDay)
            Next
        End Using
    End Sub

End Class

Public Class FormsImagingTests

    <Fact> Public Sub PeriodicShotsEverySecondUntilAStopTimeAreWrittenShownAndEnd()
        Using rig As New FormsRig()
            Dim form = rig.Open(Of CameraImagingForm)("MenuTSB_Imaging")
            Dim page = Part(Of CameraImagingPanelScheduler)(form, "CIPS")
            Assert.True(page.Visible AndAlso page.Enabled)
            Dim ended = False, shown As String = Nothing
            ' These flags are set from the camera's events. shown takes the image box's selected
            ' path each time a scheduler shot is saved.
            AddHandler rig.Cam.CameraPeriodicShotsEnded, Sub() ended = True
            AddHandler rig.Cam.CameraSchedulerImageSaved, Sub() shown = Part(Of CameraImageBox)(page, "CIB").SelectedImagePath
            Part(Of CheckBox)(page, "KCB_StopAt").Checked = True
            ' Shots are taken until three seconds from now.
            Part(Of DateTimePicker)(page, "DTP_StopAt").Value = Now.AddSeconds(3)
            Click(page, "KB_StartShots")
            Assert.True(Part(Of Button)(page, "KB_StopShots").Enabled)
            ' The first shot must appear in the image box within 5 s.
            Assert.True(Pump(Function() shown IsNot Nothing, 5000), "No shot was shown.")
            FormsRig.Shot("imaging")

            Assert.True(Pump(Function() ended, 10000), "The periodic shots did not end.")
            Dim shots = rig.Cam.Directory.ImagesListFromScheduler.OrderBy(Function(p) Path.GetFileName(p)).ToList()
            ' About one shot a second for some three seconds, with room either way for timing.
            Assert.InRange(shots.Count, 2, 6)
            ' Scheduler shots are named S plus ten digits.
            Assert.All(shots, Sub(p) Assert.Matches("^S\d{10}\.jpg$", Path.GetFileName(p)))
            ' Sorted by name, the last file is the one the box showed last.
            Assert.Equal(shots.Last(), shown)
            Assert.True(Part(Of Button)(page, "KB_StartShots").Enabled)
            rig.CloseThrough(form, "MenuTSB_Close", "MenuTSB_Imaging")
        End Using
    End Sub

End Class

Public Class FormsRecordingTests

    <Fact> Public Sub UserPageRecordsAThreeSecondClipByItselfAndShowsIt()
        Using rig As New FormsRig()
            Dim form = rig.Open(Of CameraRecordingForm)("MenuTSB_Recording")
            Dim page = Part(Of CameraRecordingPanelUser)(form, "CRPU")
            Assert.True(page.Visible AndAlso page.Enabled)
            Dim video As String = Nothing
            AddHandler rig.Cam.CameraRecordingFinished, Sub(s, e) video = e.VideoPath
            Part(Of CheckBox)(page, "KCB_Duration").Checked = True
            ' A 3 s length, with the duration box checked, so the recording stops by itself.
            Part(Of DateTimePicker)(page, "DTP_Duration").Value = Today.AddSeconds(3)
            Dim clock = Stopwatch.StartNew()
            Click(page, "KB_StartRecord")
            Assert.True(Pump(Function() Part(Of Button)(page, "KB_StopRecord").Enabled, 3000), "The recording did not start.")
            FormsRig.Shot("recording-user")

            Assert.True(Pump(Function() video IsNot Nothing, 10000), "The recording did not end by itself.")
            ' The clip ends no sooner than its 3 s length, and within 8 s of the click.
            Assert.InRange(clock.Elapsed.TotalSeconds, 3, 8)
            Assert.Matches("^U\d{10}\.avi$", Path.GetFileName(video))
            ' This user clip is the only video in the folder.
            Assert.Equal({video}, rig.Cam.Directory.VideosList.ToArray())
            Assert.Equal(video, Part(Of CameraAviBox)(page, "CAB").SelectedAviFile)
            ' Reads the box's private _IsLoaded field to see the clip was actually loaded.
            Assert.True(Part(Of Boolean)(Part(Of CameraAviBox)(page, "CAB"), "_IsLoaded"), "The clip is not shown.")
            Assert.True(Part(Of Button)(page, "KB_StartRecord").Enabled)
            rig.CloseThrough(form, "MenuTSB_Close", "MenuTSB_Recording")
        End Using
    End Sub

    <Fact> Public Sub UserPageStopKeepsTheClipAndCancelDropsIt()
        Using rig As New FormsRig()
            Dim form = rig.Open(Of CameraRecordingForm)("MenuTSB_Recording")
            Dim page = Part(Of CameraRecordingPanelUser)(form, "CRPU")
            ' Recording while Stop is enabled. Idle when Start is back and the camera is no longer
            ' user-recording.
            Dim recording = Function() Part(Of Button)(page, "KB_StopRecord").Enabled
            Dim idle = Function() Part(Of Button)(page, "KB_StartRecord").Enabled AndAlso Not rig.Cam.Recording.IsUserRecording

            Click(page, "KB_StartRecord")
            Assert.True(Pump(recording, 3000))
            ' Half a second of frames before stopping, so the clip has content.
            Pump(Function() False, 500)
            Click(page, "KB_StopRecord")
            Assert.True(Pump(idle, 5000), "Stop did not end the recording.")
            ' The list after Stop, which the cancelled recording must not change.
            Dim kept = rig.Cam.Directory.VideosList
            Assert.Single(kept)
            Assert.Equal(kept(0), Part(Of CameraAviBox)(page, "CAB").SelectedAviFile)

            Click(page, "KB_StartRecord")
            Assert.True(Pump(recording, 3000))
            Pump(Function() False, 500)
            Click(page, "KB_CancelRecord")
            Assert.True(Pump(idle, 5000), "Cancel did not end the recording.")
            ' Cancel adds no video and leaves no temp file behind in the videos folder.
            Assert.Equal(kept, rig.Cam.Directory.VideosList)
            Assert.Empty(Directory.GetFiles(rig.Cam.Directory.VideosFolderPath, "temp*"))
            Assert.False(Part(Of Button)(page, "KB_CancelRecord").Enabled)
        End Using
    End Sub

    <Fact> Public Sub SchedulerPageWritesAClipEveryPeriodAndStops()
        Using rig As New FormsRig()
            Dim form = rig.Open(Of CameraRecordingForm)("MenuTSB_Recording")
            ' The scheduler page is not the first page shown, so the test switches to it.
            Click(form, "MenuTSB_Scheduler")
            Dim page = Part(Of CameraRecordingPanelScheduler)(form, "CRPS")
            Assert.True(page.Visible AndAlso page.Enabled)
            Dim finished = False, shown As String = Nothing
            AddHandler rig.Cam.CameraPeriodicRecordsFinished, Sub() finished = True
            Part(Of CheckBox)(page, "KCB_StopAt").Checked = True
            ' Clips are written until five seconds from now.
            Part(Of DateTimePicker)(page, "DTP_StopAt").Value = Now.AddSeconds(5)
            Click(page, "KB_StartRecords")
            Assert.True(Part(Of Button)(page, "KB_StopRecords").Enabled)
            FormsRig.Shot("recording-scheduler")

            ' Waits for both the finished event and the end of scheduler recording, up to 15 s.
            Assert.True(Pump(Function() finished AndAlso Not rig.Cam.Recording.IsSchedulerRecording, 15000), "The scheduled records did not stop.")
            Dim clips = rig.Cam.Directory.VideosListFromScheduler.OrderBy(Function(p) Path.GetFileName(p)).ToList()
            ' Two or three clips fit in the five seconds.
            Assert.InRange(clips.Count, 2, 3)
            Assert.All(clips, Sub(p) Assert.Matches("^S\d{10}\.avi$", Path.GetFileName(p)))
            ' The last clip by name is the one shown.
            Assert.Equal(clips.Last(), Part(Of CameraAviBox)(page, "CAB").SelectedAviFile)
            Assert.True(Part(Of Button)(page, "KB_StartRecords").Enabled)
            Assert.False(Part(Of Button)(page, "KB_StopRecords").Enabled)
            rig.CloseThrough(form, "MenuTSB_Close", "MenuTSB_Recording")
        End Using
    End Sub

End Class

Public Class FormsDirectoryTests

    <Fact> Public Sub ImagesPageListsFiltersShowsAndExportsTheShots()
        Using rig As New FormsRig()
            ' Two user shots taken through the tools panel. The count check below expects two
            ' separate files.
            For i = 1 To 2
                Click(rig.Tools, "MenuTSB_TakeAShot")
                Thread.Sleep(20)
            Next
            ' Sorted by name, newest name first, which is also the order the list shows.
            Dim user = rig.Cam.Directory.ImagesListFromUser.OrderByDescending(Function(p) Path.GetFileName(p)).ToList()
            Assert.Equal(2, user.Count)
            ' A copy under a scheduler-style name gives a third image for the scheduler filter
            ' without running the scheduler.
            File.Copy(user(0), Path.Combine(rig.Cam.Directory.ImagesFolderPath, "S0000000000.jpg"))

            Dim form = rig.Open(Of CameraDirectoryForm)("MenuTSB_Directory")
            Dim page = Part(Of CameraDirectoryPanelImages)(form, "CDPI")
            Dim list = Part(Of ListBox)(page, "ImagesList_KLB")
            Dim count = Part(Of ToolStripItem)(page, "HeaderTSL_ImagesCount")
            Dim box = Part(Of CameraImageBox)(page, "CIB")
            Assert.True(page.Visible)
            ' The two user shots come first, then the scheduler file.
            Assert.Equal({Path.GetFileName(user(0)), Path.GetFileName(user(1)), "S0000000000.jpg"}, list.Items.Cast(Of String)().ToArray())
            ' The count label starts with the total, 3.
            Assert.StartsWith("3 - ", count.Text)
            Assert.Equal(user(0), box.SelectedImagePath)
            FormsRig.Shot("directory-images")

            ' Each filter item changes the list. The label then shows shown/total: 1/3 for the
            ' scheduler image, 0/3, then two items for the user images.
            Click(page, "CMS_FSI")
            Assert.Equal({"S0000000000.jpg"}, list.Items.Cast(Of String)().ToArray())
            Assert.StartsWith("1/3 - ", count.Text)
            Click(page, "CMS_FDI")
            Assert.Empty(list.Items)
            Assert.StartsWith("0/3 - ", count.Text)
            Click(page, "CMS_FUI")
            Assert.Equal(2, list.Items.Count)
            list.SelectedIndex = 1
            ' Selecting the second item shows that shot in the image box.
            Assert.Equal(user(1), box.SelectedImagePath)

            ' A fresh, uniquely named folder, deleted in Finally.
            Dim target = Path.Combine(Path.GetTempPath(), "dev6-export-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(target)
            Try
                ' The target path is set before the export, and the dialog the export then opens
                ' is answered.
                Part(Of FolderBrowserDialog)(page, "FBD").SelectedPath = target
                FormsRig.AnswerNextDialog()
                Click(page, "HeaderTSB_ExportImage")
                ' The selected shot, user(1), is the only file in the target.
                Assert.Equal({Path.GetFileName(user(1))}, Directory.GetFiles(target).Select(Function(p) Path.GetFileName(p)).ToArray())
                ' A second export finds the file there: the failure is shown and the button comes back.
                FormsRig.AnswerNextDialog(2)
                ' Two dialogs this time, and the export button is enabled again afterwards.
                Click(page, "HeaderTSB_ExportImage")
                Assert.True(Part(Of ToolStripItem)(page, "HeaderTSB_ExportImage").Enabled)
            Finally
                Directory.Delete(target, True)
            End Try
            rig.CloseThrough(form, "MenuTSB_Close", "MenuTSB_Directory")
        End Using
    End Sub

    <Fact> Public Sub VideosAndReportsPagesListTheirFiles()
        Using rig As New FormsRig()
            ' A half-second user clip recorded through the tools panel gives the videos page one
            ' file.
            Click(rig.Tools, "MenuTSB_StartRecord")
            Assert.True(Pump(Function() rig.Cam.Recording.IsUserRecording, 3000))
            Pump(Function() False, 500)
            Click(rig.Tools, "MenuTSB_StopRecord")
            Assert.True(Pump(Function() Not rig.Cam.Recording.IsUserRecording, 5000))
            ' Single also checks that exactly one video exists.
            Dim video = rig.Cam.Directory.VideosList.Single()

            Dim form = rig.Open(Of CameraDirectoryForm)("MenuTSB_Directory")
            Click(form, "MenuTSB_Videos")
            Dim videos = Part(Of CameraDirectoryPanelVideos)(form, "CDPV")
            Assert.True(videos.Visible)
            Assert.Equal({Path.GetFileName(video)}, Part(Of ListBox)(videos, "VideosList_KLB").Items.Cast(Of String)().ToArray())
            Assert.StartsWith("1 - ", Part(Of ToolStripItem)(videos, "HeaderTSL_VideosCount").Text)
            Assert.Equal(video, Part(Of CameraAviBox)(videos, "CAB").SelectedAviFile)
            FormsRig.Shot("directory-videos")
            ' An export into a folder that holds a file of that name is shown as failed; the button comes back.
            Dim target = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "camcop-export-" & Guid.NewGuid().ToString("N"))).FullName
            ' The file is already there before the export.
            Try
                File.WriteAllText(Path.Combine(target, Path.GetFileName(video)), "kept")
                Part(Of FolderBrowserDialog)(videos, "FBD").SelectedPath = target
                FormsRig.AnswerNextDialog(2)
                ' Two dialogs are answered and the export fails, so the existing file must stay
                ' unchanged.
                Click(videos, "HeaderTSB_ExportVideo")
                Assert.True(Part(Of ToolStripItem)(videos, "HeaderTSB_ExportVideo").Enabled)
                ' The existing file still holds "kept", so it was not overwritten.
                Assert.Equal("kept", File.ReadAllText(Path.Combine(target, Path.GetFileName(video))))
            Finally
                Directory.Delete(target, True)
            End Try

            Click(form, "MenuTSB_Reports")
            Dim reports = Part(Of CameraDirectoryPanelReports)(form, "CDPR")
            Assert.True(reports.Visible)
            Dim dir = rig.Cam.Directory
            ' The reports page shows the infos, notes and reports file paths and the reports
            ' file's size.
            Assert.Equal(dir.InfosFilePath, Part(Of Label)(reports, "KL_InfosFilePath").Text)
            Assert.Equal(dir.NotesFilePath, Part(Of Label)(reports, "KL_NotesFilePath").Text)
            Assert.Equal(dir.ReportsFilePath, Part(Of Label)(reports, "KL_ReportsFilePath").Text)
            Assert.Equal(dir.ReportsFilePath.FileSize.SizeString(2), Part(Of Label)(reports, "KL_ReportsFileSize").Text)
            ' The reports page writes the reports collected so far (the device's and the recording's).
            Assert.Equal(rig.Cam.Reporting.ReportsList.Count, CType(PersistingUtilities.LoadData(dir.ReportsFilePath), List(Of CameraReport)).Count)
            ' So is the export of a file that is gone; the button and the cursor come back.
            File.Delete(dir.NotesFilePath)
            ' The notes file was deleted above, so exporting it must fail.
            Part(Of FolderBrowserDialog)(reports, "FBD").SelectedPath = Path.GetTempPath()
            ' Two dialogs are answered. Afterwards the button is enabled again and the wait cursor
            ' is off.
            FormsRig.AnswerNextDialog(2)
            Click(reports, "CMS_ENF")
            Assert.True(Part(Of ToolStripItem)(reports, "HeaderTSB_ExportTo").Enabled AndAlso Not reports.UseWaitCursor)
            FormsRig.Shot("directory-reports")
            rig.CloseThrough(form, "MenuTSB_Close", "MenuTSB_Directory")
        End Using
    End Sub

End Class

Public Class FormsInfosTests

    <Fact> Public Sub LoginAndTimeoutAreSavedAndCancelKeepsThem()
        Using rig As New FormsRig()
            Dim infos = CType(rig.Cam.Infos, MjpegCameraInfos)
            ' The starting timeout, so the check below depends only on the change made.
            Dim timeout = infos.RequestTimeOut
            Dim form = rig.Open(Of CameraInfosForm)("MenuTSB_Infos")
            Click(form, "MenuTSB_Login")
            Dim login = Part(Of CameraInfosPanelLogin)(form, "CIPL")
            Assert.True(login.Visible AndAlso login.Enabled)
            Part(Of TextBox)(login, "KTB_UserName").Text = "guard"
            Part(Of TextBox)(login, "KTB_Password").Text = "secret"
            Click(form, "MenuTSB_Http")
            Dim http = Part(Of CameraInfosPanelConnection)(form, "CIPC")
            ' One click of the right arrow adds 5 seconds. From a timeout of t, the box reads "t+5
            ' seconds".
            Click(http, "KTB_RT_Right")
            Assert.Equal(String.Format("{0} seconds", timeout + 5), Part(Of TextBox)(http, "KTB_RT").Text)
            FormsRig.Shot("infos")
            ' Save closes the form, and the values reach both the infos in memory and the infos
            ' file.
            rig.CloseThrough(form, "MenuTSB_Save", "MenuTSB_Infos")

            Assert.Equal({"guard", "secret"}, {infos.Login, infos.Password})
            Assert.Equal(timeout + 5, infos.RequestTimeOut)
            Dim saved = CType(PersistingUtilities.LoadData(rig.Cam.Directory.InfosFilePath), MjpegCameraInfos)
            Assert.Equal({"guard", "secret"}, {saved.Login, saved.Password})
            Assert.Equal(timeout + 5, saved.RequestTimeOut)

            ' A second edit, closed with Cancel, changes neither the infos in memory nor the saved
            ' file.
            form = rig.Open(Of CameraInfosForm)("MenuTSB_Infos")
            Click(form, "MenuTSB_Login")
            Part(Of TextBox)(Part(Of CameraInfosPanelLogin)(form, "CIPL"), "KTB_UserName").Text = "other"
            Click(form, "MenuTSB_Http")
            Click(Part(Of CameraInfosPanelConnection)(form, "CIPC"), "KTB_RT_Right")
            rig.CloseThrough(form, "MenuTSB_Cancel", "MenuTSB_Infos")
            Assert.Equal("guard", infos.Login)
            Assert.Equal(timeout + 5, infos.RequestTimeOut)
            saved = CType(PersistingUtilities.LoadData(rig.Cam.Directory.InfosFilePath), MjpegCameraInfos)
            Assert.Equal("guard", saved.Login)
            Assert.Equal(timeout + 5, saved.RequestTimeOut)
        End Using
    End Sub

    <Fact> Public Sub TheCachingFieldCanBeChangedForAStillImageCameraAfterAMotionJpegOne()
        ' The rig's camera is not started. A second camera of the still-image kind is built by
        ' hand and disposed in Finally.
        Using rig As New FormsRig(start:=False)
            Dim still As New Camera(New JpegCameraInfos(rig.Server.Url("still")))
            Dim folder = still.Directory.CameraFolderPath
            Try
                Dim http = Part(Of CameraInfosPanelConnection)(rig.Open(Of CameraInfosForm)("MenuTSB_Infos"), "CIPC")
                ' For the rig's MJPEG camera this box is disabled, and it becomes enabled once the
                ' panel shows the still-image camera.
                Assert.False(Part(Of TextBox)(http, "KTB_PC").Enabled)
                http.SelectedCamera = still
                Assert.True(Part(Of TextBox)(http, "KTB_PC").Enabled)
            Finally
                still.Dispose()
                Directory.Delete(folder, True)
            End Try
        End Using
    End Sub

    <Fact> Public Sub ALoginWithoutPasswordIsSavedEmptyWithBasicAuthentication()
        Using rig As New FormsRig()
            Dim infos = CType(rig.Cam.Infos, MjpegCameraInfos)
            ' Set to False first, so True after Save can only come from the save itself.
            infos.ForceBasicAuthentication = False
            Dim form = rig.Open(Of CameraInfosForm)("MenuTSB_Infos")
            Click(form, "MenuTSB_Login")
            Dim login = Part(Of CameraInfosPanelLogin)(form, "CIPL")
            Part(Of TextBox)(login, "KTB_UserName").Text = "guard"
            ' A password of only a space counts as none.
            Part(Of TextBox)(login, "KTB_Password").Text = " "
            rig.CloseThrough(form, "MenuTSB_Save", "MenuTSB_Infos")
            Dim saved = CType(PersistingUtilities.LoadData(rig.Cam.Directory.InfosFilePath), MjpegCameraInfos)
            ' A login without a password is saved as an empty login and an empty password, with
            ' basic authentication forced on.
            Assert.Equal({"", ""}, {saved.Login, saved.Password})
            Assert.True(saved.ForceBasicAuthentication)
        End Using
    End Sub

End Class

Public Class FormsReportingTests

    <Fact> Public Sub ReportsAreListedFilteredBySourceAndTypeAndSaved()
        Using rig As New FormsRig()
            ' The shot adds an imaging report to those the device made while starting.
            Click(rig.Tools, "MenuTSB_TakeAShot")
            Dim all = rig.Cam.Reporting.ReportsList.Count
            Dim form = rig.Open(Of CameraReportingForm)("MenuTSB_Reporting")
            Click(form, "MenuTSB_Reports")
            Dim page = Part(Of CameraReportingPanelReports)(form, "CRPR")
            Dim list = Part(Of ListBox)(page, "ReportsList_KLB")
            Dim count = Part(Of ToolStripItem)(page, "HeaderTSL_ItemsCount")
            Assert.True(page.Visible)
            Assert.Equal(all, list.Items.Count)
            ' The count label holds just the number of items.
            Assert.Equal(CStr(all), count.Text)
            FormsRig.Shot("reporting-reports")

            Click(page, "CMS_SourceFilter_Imaging")
            Click(page, "HeaderTSB_Filter")
            ' The imaging filter leaves only the shot's report, whose title is its source and type
            ' joined by " - ".
            Assert.Equal(1, list.Items.Count)
            Assert.Equal("1", count.Text)
            Assert.Equal(CameraReportSource.Imaging.ToText & " - " & CameraReportType.Activity.ToText, Part(Of TextBox)(page, "Report_KTB_Title").Text)
            Click(page, "CMS_TypeFilter_Errors")
            Click(page, "HeaderTSB_Filter")
            ' With the errors filter on top of imaging, nothing is left.
            Assert.Empty(list.Items)
            Click(page, "CMS_SourceFilter_Device")
            Click(page, "CMS_TypeFilter_Activities")
            Click(page, "HeaderTSB_Filter")
            ' With these filters the list holds every report but the imaging one.
            Assert.Equal(all - 1, list.Items.Count)

            Click(page, "HeaderTSB_Save")
            ' Saving shows every report again.
            Assert.Equal(all, list.Items.Count)
            Dim saved = CType(PersistingUtilities.LoadData(rig.Cam.Directory.ReportsFilePath), List(Of CameraReport))
            ' The file holds the same reports as the camera, in the same order.
            Assert.Equal(rig.Cam.Reporting.ReportsList.Select(Function(r) r.Description), saved.Select(Function(r) r.Description))
            rig.CloseThrough(form, "MenuTSB_Close", "MenuTSB_Reporting")
        End Using
    End Sub

    <Fact> Public Sub ANoteIsAddedEditedDeletedAndSaved()
        Using rig As New FormsRig()
            Dim form = rig.Open(Of CameraReportingForm)("MenuTSB_Reporting")
            Dim page = Part(Of CameraReportingPanelNotes)(form, "CRPN")
            Dim list = Part(Of ListBox)(page, "NotesList_KLB")
            Dim saved = Function() CType(PersistingUtilities.LoadData(rig.Cam.Directory.NotesFilePath), List(Of CameraNote))
            Assert.True(page.Visible)
            ' A new camera has no notes.
            Assert.Empty(list.Items)

            Click(page, "HeaderTSB_AddNote")
            Assert.Equal(1, list.Items.Count)
            Dim title = Part(Of TextBox)(page, "Note_KTB_Title")
            Dim details = Part(Of TextBox)(page, "Note_KTB_Details")
            ' A new note shows the title the camera gave it.
            Assert.Equal(rig.Cam.Reporting.NotesList(0).Title, title.Text)
            Type(title, "Back door")
            Type(details, "Left open at noon")
            FormsRig.Shot("reporting-notes")
            Click(form, "MenuTSB_Save")
            ' The form's own Save writes the notes file.
            Dim note = saved().Single()
            Assert.Equal({"Back door", "Left open at noon"}, {note.Title, note.Details})
            ' Text cut through the box's own menu is kept as typed text is.
            details.SelectAll()
            ' The box's private menu field is a ContextMenu, and its "Cu&t" item is clicked as a
            ' user would.
            Part(Of ContextMenu)(details, "menu").MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = "Cu&t").PerformClick()
            Click(form, "MenuTSB_Save")
            Assert.Equal({"Back door", ""}, {title.Text, saved().Single().Details})

            Click(page, "HeaderTSB_DeleteNote")
            Assert.Empty(list.Items)
            ' Deleting removes the note from the camera as well as from the list.
            Assert.Empty(rig.Cam.Reporting.NotesList)
            Click(page, "HeaderTSB_Save")
            ' The saved file holds an empty list.
            Assert.Empty(saved())
            rig.CloseThrough(form, "MenuTSB_Close", "MenuTSB_Reporting")
        End Using
    End Sub

End Class

Public Class FormsWatchingTests

    <Fact> Public Sub MotionIsWatchedNowAndBetweenTwoTimesWithAlarmAndReaction()
        Using rig As New FormsRig()
            Dim form = rig.Open(Of CameraWatchingForm)("MenuTSB_Watching")
            Dim start = Part(Of Button)(form, "KB_StartWatching")
            Dim [stop] = Part(Of Button)(form, "KB_StopWatching")
            Assert.True(start.Enabled)
            ' The combo indexes follow the enum values, so an enum value can be used as an index.
            Part(Of ComboBox)(form, "KCB_SoundAlarm").SelectedIndex = CameraMotionAlarmType.Alarm1
            Part(Of ComboBox)(form, "KCB_MotionReaction").SelectedIndex = CameraMotionReactionType.ImagesShots
            Click(form, "KB_StartWatching")
            ' Without timing, watching runs as soon as Start is clicked.
            Assert.True(rig.Cam.Watching.IsRunning)
            Assert.True([stop].Enabled AndAlso Not start.Enabled)
            Assert.Equal(CameraMotionAlarmType.Alarm1, rig.Cam.Watching.MotionAlarm)
            Assert.Equal(CameraMotionReactionType.ImagesShots, rig.Cam.Watching.MotionReaction)

            ' A scene that keeps changing is motion: the reaction saves detector shots.
            Dim flip = False
            ' Each poll switches the served frame between white and black. The constant change is
            ' seen as motion until a detector shot exists.
            Assert.True(Pump(Function()
                                          flip = Not flip
                                          rig.Server.Frame = TestCameraServer.MakeFrame(320, 240, If(flip, Color.White, Color.Black))
                                          Return rig.Cam.Directory.ImagesListFromDetectorCount > 0
                                      End Function, 5000), "Motion saved no detector shot.")
            FormsRig.Shot("watching")
            Click(form, "KB_StopWatching")
            ' Stop ends watching, and Start is enabled again.
            Assert.True(Pump(Function() Not rig.Cam.Watching.IsRunning AndAlso start.Enabled, 3000))

            Part(Of CheckBox)(form, "KCB_TimedWatching").Checked = True
            ' A timed watch from 2 s to 4 s from now. Until it begins the camera is only waiting,
            ' and the stop button reads "Cancel Watching".
            Part(Of DateTimePicker)(form, "DTP_StartAt").Value = Now.AddSeconds(2)
            Part(Of DateTimePicker)(form, "DTP_StopAt").Value = Now.AddSeconds(4)
            Click(form, "KB_StartWatching")
            Assert.True(rig.Cam.Watching.IsWaiting)
            Assert.Equal("Cancel Watching", [stop].Text)
            Assert.True(Pump(Function() rig.Cam.Watching.IsRunning, 5000), "The timed watching did not start.")
            ' It stops by itself at its end time, within 6 s.
            Assert.True(Pump(Function() Not rig.Cam.Watching.IsRunning AndAlso start.Enabled, 6000), "The timed watching did not stop.")
            ' Closed directly rather than through a button. The tools button still becomes enabled
            ' again.
            form.Close()
            Assert.True(Pump(Function() Part(Of ToolStripItem)(rig.Tools, "MenuTSB_Watching").Enabled, 3000))
        End Using
    End Sub

End Class

Public Class FormsStatusBarTests

    <Fact> Public Sub DetailsDialogShowsTheLastReport()
        Using rig As New FormsRig()
            ' The shot makes the last report a saved-user-image report, and the status bar shows
            ' its description.
            Click(rig.Tools, "MenuTSB_TakeAShot")
            Dim last = rig.Cam.Reporting.ReportsList.Last()
            Assert.IsType(Of CameraUserImageSavedReport)(last)
            Assert.Equal(last.Description, Part(Of Control)(rig.Panel, "StatusBar").Text)
            Click(rig.Panel, "StatusBar_BSA_Details")
            Dim dialog As CameraReportDialog = Nothing
            Assert.True(Pump(Function()
                                          dialog = Application.OpenForms.OfType(Of CameraReportDialog)().FirstOrDefault()
                                          Return dialog IsNot Nothing
                                      End Function, 3000))
            ' The dialog holds that same report object, its description, and a caption of source
            ' and type.
            Assert.Same(last, dialog.Report)
            Assert.Equal(last.Description, Part(Of TextBox)(dialog, "KTB_ReportDescription").Text)
            Assert.Equal(last.Source.ToText & " " & last.Type.ToText, dialog.Text)
            FormsRig.Shot("report-dialog")
            Click(dialog, "KB_Ok")
            ' OK hides the dialog.
            Assert.True(Pump(Function() Not dialog.Visible, 3000))
        End Using
    End Sub

End Class
