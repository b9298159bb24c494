' Camcop as the program builds it: CamcopForm with its home page (camera list and settings) and
' camera page. The camera list file /CamerasPack/List.clf is put aside before each test and put
' back after it.
Imports AForge.Video.DirectShow
Imports Camcop

''' <summary>Opens CamcopForm windows and clicks, types and answers in them like a user.</summary>
Public MustInherit Class CamcopRig
    Implements IDisposable

    ''' <summary>
    ''' Every rig points at this one file, so each test moves it aside in the constructor and puts
    ''' it back in Dispose.
    ''' </summary>
    Protected Shared ReadOnly ListFile As String = Path.Combine(CameraDirectory.PackLocation, "List.clf")
    ''' <summary>
    ''' The bytes of the list file found before the test, or Nothing if there was none. Dispose uses
    ''' this to choose between writing the file back and deleting the one the test made.
    ''' </summary>
    Private ReadOnly _UserList As Byte()
    ''' <summary>
    ''' Camera folders recorded by Loaded. Dispose deletes them only after every form is closed.
    ''' </summary>
    Private ReadOnly _Folders As New List(Of String)

    ''' <summary>
    ''' xunit builds a new test class instance for each test and disposes it afterwards. Each test
    ''' therefore starts with no list file unless it calls WriteList before Open.
    ''' </summary>
    Protected Sub New()
        If File.Exists(ListFile) Then
            _UserList = File.ReadAllBytes(ListFile)
            File.Delete(ListFile)
        End If
    End Sub

    ''' <summary>Shows a new main window, as Camcop starts.</summary>
    Protected Function Open() As CamcopForm
        ' A manual position at the screen origin puts each new main window in the same place on
        ' every run.
        Dim f As New CamcopForm With {.StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0)}
        f.Show()
        ' Lets the form's load and first layout messages run, so the test reads controls that are
        ' already set up.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Saves a list file the way CameraListPanel does, before Camcop starts.</summary>
    Protected Shared Sub WriteList(ParamArray cameras As ICameraInfos())
        ' The cameras are kept in the order given, so the first one becomes list index 0. With no
        ' arguments an empty list is saved.
        PersistingUtilities.PersistData(New List(Of ICameraInfos)(cameras), ListFile)
    End Sub

    ''' <summary>
    ''' The moniker of the first DirectShow video input device. This needs at least one such device,
    ''' or the indexer on the empty collection throws.
    ''' </summary>
    Protected Shared Function LocalDeviceId() As String
        Dim devices As New FilterInfoCollection(FilterCategory.VideoInputDevice)
        Return devices(0).MonikerString
    End Function

    ''' <summary>
    ''' Answers the next modal windows (message boxes, input boxes) in turn: each step types its text,
    ''' if any, into the window's text box and clicks the button with its caption. Returns the
    ''' captions of the windows answered.
    ''' </summary>
    Protected Shared Function Answering(action As Action, ParamArray steps As String()) As List(Of String)
        ' The caption of each dialog the timer met, in the order met, including one extra that it
        ' closes.
        Dim seen As New List(Of String)
        ' A Forms timer ticks through the UI thread's message loop. A modal window runs its own
        ' loop, so the ticks keep coming while action is blocked inside it.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        ' Measured from the start of Answering. After ten seconds with no dialog on a tick, the
        ' timer stops and action is left to end by itself.
        Dim clock = Stopwatch.StartNew()
        AddHandler t.Tick, Sub()
                               ' The most recently opened modal window that is visible, so a
                               ' dialog opened from another dialog is answered first.
                               Dim dialog = Application.OpenForms.OfType(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                               If dialog Is Nothing Then
                                   If clock.ElapsedMilliseconds > 10000 Then t.Stop()
                                   Return
                               End If
                               seen.Add(dialog.Text)
                               ' One window more than asked for is closed, so the test fails instead of waiting.
                               If seen.Count > steps.Length Then
                                   dialog.Close()
                                   Return
                               End If
                               Dim parts = steps(seen.Count - 1).Split("|"c)
                               ' Descendants lists controls parent before child, so the first text
                               ' box found is the first one in the control collections.
                               Dim all = Descendants(dialog)
                               If parts.Length > 1 Then all.OfType(Of TextBox)().First().Text = parts(1)
                               ' Removing "&" drops mnemonic markers, so "&Yes" matches the step
                               ' "Yes". First throws if no button has that caption.
                               all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = parts(0)).PerformClick()
                           End Sub
        t.Start()
        Try
            ' Runs on this thread and returns only after every modal window it opened has been
            ' answered or closed.
            action()
            ' Handles any messages left after the last dialog closed before the captions are
            ' returned.
            Application.DoEvents()
        Finally
            ' Disposing in Finally stops the timer even when action throws, so it cannot answer
            ' dialogs of a later step.
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' Recursive and depth-first: it returns every nested control, but not c itself.
    ''' </summary>
    Private Shared Function Descendants(c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    ''' <summary>Remembers the folder of the camera now on the camera page, to delete it at the end.</summary>
    Protected Function Loaded(f As CamcopForm) As Camera
        ' Call this only after a camera has been loaded. With none, SelectedCamera is Nothing and
        ' reading its Directory throws.
        Dim cam = Part(Of CameraPanel)(f, "CP").SelectedCamera
        _Folders.Add(cam.Directory.CameraFolderPath)
        Return cam
    End Function

    ''' <summary>Closes f answering Yes, as a user ending Camcop.</summary>
    Protected Shared Sub CloseYes(f As CamcopForm)
        ' A form that is already disposed is skipped. Closing the main window asks a confirmation,
        ' and the tests below show its caption as "Close Camcop".
        If Not f.IsDisposed Then Answering(Sub() f.Close(), "Yes")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The copy taken by ToList lets forms close while OpenForms changes. Reversing it closes
        ' the newest windows before the ones opened earlier.
        For Each f In Application.OpenForms.OfType(Of Form)().Reverse().ToList()
            If TypeOf f Is CamcopForm Then CloseYes(CType(f, CamcopForm)) Else f.Close()
        Next
        ' A folder may already be gone, so only existing ones are deleted, recursively.
        For Each folder In _Folders.Where(Function(d) Directory.Exists(d))
            Directory.Delete(folder, True)
        Next
        ' The user's file goes back byte for byte. A file that only the test made is removed, so
        ' the next test again starts with none.
        If _UserList IsNot Nothing Then
            File.WriteAllBytes(ListFile, _UserList)
        ElseIf File.Exists(ListFile) Then
            File.Delete(ListFile)
        End If
    End Sub
End Class

Public Class CamcopHomeTests
    Inherits CamcopRig

    <Fact> Public Sub OpensOnTheHomePage()
        Dim f = Open()
        ' On start the home page is shown, the camera page is hidden, and only the About button of
        ' the two is visible.
        Assert.True(Part(Of Control)(f, "CHP").Visible)
        Assert.False(Part(Of Control)(f, "CP").Visible)
        Assert.False(Part(Of Control)(f, "BSA_Shutdown.Button").Visible)
        Assert.True(Part(Of Control)(f, "BSA_About.Button").Visible)
    End Sub

    <Fact> Public Sub CameraListIsAddedRemovedSavedAndFoundAgain()
        Dim f = Open()
        Dim url = "http://127.0.0.1:1/cam/video.cgi"
        ' The Add drop-down is opened first, as a user would, before the first entry of the local
        ' submenu is clicked.
        Part(Of ToolStripDropDownItem)(f, "CHP.CSP.CLP.HeaderTSB_Add").ShowDropDown()
        Part(Of ToolStripMenuItem)(f, "CHP.CSP.CLP.HeaderTSMI_AddLocal").DropDownItems(0).PerformClick()
        ' Each web camera that is added asks for its address in an input window. The step types
        ' url and clicks OK.
        Answering(Sub() Click(f, "CHP.CSP.CLP.HeaderTSMI_AddMjpeg"), "OK|" & url)
        Answering(Sub() Click(f, "CHP.CSP.CLP.HeaderTSMI_AddJpeg"), "OK|" & url)
        Answering(Sub() Click(f, "CHP.CSP.CLP.HeaderTSMI_AddJpeg"), "OK|" & url)
        Dim list = Part(Of ListBox)(f, "CHP.CSP.CLP.CameraList_KLB")
        ' Items are expected to end with a space and one more word, which Substring up to the last
        ' space cuts off. For example, "Mjpeg Web Camera X" is compared as "Mjpeg Web Camera".
        Assert.Equal({"Local Camera", "Mjpeg Web Camera", "Jpeg Web Camera", "Jpeg Web Camera"}, list.Items.Cast(Of String).Select(Function(n) n.Substring(0, n.LastIndexOf(" "c))))
        ' One Remove leaves three items. Which one goes depends on the selection, so the names are
        ' read back from the list afterwards.
        Click(f, "CHP.CSP.CLP.HeaderTSB_Remove")
        Dim names = list.Items.Cast(Of String).ToArray()
        ' Saved before closing, so the reopened window can only show these names if they came back
        ' from the file.
        Click(f, "CHP.CSP.CLP.HeaderTSB_Save")
        CloseYes(f)

        f = Open()
        list = Part(Of ListBox)(f, "CHP.CSP.CLP.CameraList_KLB")
        Assert.Equal(names, list.Items.Cast(Of String).ToArray())
        Dim lcip = Part(Of Control)(f, "CHP.CSP.LCIP"), wcip = Part(Of Control)(f, "CHP.CSP.WCIP")
        ' Index 0 is the local camera and shows the local panel. Every later item is a web camera
        ' and shows the web panel with the same name.
        For i = 0 To names.Length - 1
            list.SelectedIndex = i
            Application.DoEvents()
            Assert.Equal(i = 0, lcip.Visible)
            Assert.Equal(i > 0, wcip.Visible)
            Assert.Equal(names(i), Part(Of TextBox)(If(i = 0, lcip, wcip), "KTB_CamName").Text)
        Next
        ' The loop leaves the last web camera selected. Every web camera was added with this same
        ' url, so any one of them shows it.
        Assert.Equal(url, Part(Of TextBox)(wcip, "KTB_CamURL").Text)

        ' One Remove per name empties the list. Then both panels are disabled and the web fields
        ' are cleared.
        For i = 1 To names.Length
            Click(f, "CHP.CSP.CLP.HeaderTSB_Remove")
        Next
        Assert.Equal(0, list.Items.Count)
        Assert.False(wcip.Enabled)
        Assert.Equal("", Part(Of TextBox)(wcip, "KTB_CamName").Text)
        Assert.Equal("", Part(Of TextBox)(wcip, "KTB_CamURL").Text)
        Assert.False(lcip.Enabled)
    End Sub

    <Fact> Public Sub EditsOnTheHomePageReachTheCameraAndTheList()
        ' The server accepts only this login and password, and it is disposed when the test ends.
        Using srv As New TestMjpegServer() With {.Login = "bob", .Password = "secret"}
            ' Index 0 is a local camera and index 1 is an MJPEG camera whose old address the edits
            ' below replace.
            WriteList(New LocalCameraInfos(LocalDeviceId()), New MjpegCameraInfos("http://127.0.0.1:1/old/video.cgi"))
            Dim f = Open()
            Dim list = Part(Of ListBox)(f, "CHP.CSP.CLP.CameraList_KLB")
            ' Selecting the web camera shows its panel. DoEvents lets that change reach the panel
            ' before typing.
            list.SelectedIndex = 1
            Application.DoEvents()
            Type(f, "CHP.CSP.WCIP.KTB_CamName", "Yard")
            Type(f, "CHP.CSP.WCIP.KTB_CamURL", srv.Url("yard"))
            Type(f, "CHP.CSP.WCIP.KTB_UserName", "bob")
            Type(f, "CHP.CSP.WCIP.KTB_Password", "secret")
            ' The new name reaches the list item as it is typed, without a save.
            Assert.Equal("Yard", list.Items(1))

            ' The server answers only with this login: the camera starting shows all four reached it.
            Click(f, "CHP.CSP.KB_LoadCamera")
            ' The loaded camera's folder is recorded so that Dispose deletes it.
            Dim cam = Loaded(f)
            Assert.Equal("Yard", cam.Infos.CameraName)
            Dim started = False
            AddHandler cam.CameraStarted, Sub() started = True
            Click(f, "CP.CTP.DeviceTSMI_Start")
            ' The flag is set by the camera's own event, so the test waits until it arrives or the
            ' wait runs out.
            Assert.True(Pump(Function() started), "The camera did not start with the new URL and login.")
            ' The URL was built with "yard", so the server's last request path begins with it.
            Assert.StartsWith("/yard/", srv.LastRequest)
        End Using
    End Sub

End Class

Public Class CamcopCameraPageTests
    Inherits CamcopRig

    <Fact> Public Sub LoadedCameraShowsItsFramesAndShutsDownToHome()
        Dim infos As New LocalCameraInfos(LocalDeviceId())
        ' The list holds only the local camera, so Load picks it.
        WriteList(infos)
        Dim f = Open()
        Click(f, "CHP.CSP.KB_LoadCamera")
        Dim cam = Loaded(f)
        Assert.True(Part(Of Control)(f, "CP").Visible)
        Assert.False(Part(Of Control)(f, "CHP").Visible)
        Assert.True(Part(Of Control)(f, "BSA_Shutdown.Button").Visible)
        Dim header = Part(Of ComponentFactory.Krypton.Toolkit.KryptonHeader)(f, "CP.HeaderBar")
        ' The header carries the camera name as heading, its id in parentheses as description, and
        ' an image.
        Assert.Equal(infos.CameraName, header.Values.Heading)
        Assert.Equal("(" & infos.CameraId & ")", header.Values.Description)
        Assert.NotNull(header.Values.Image)

        ' Frames come on the device's thread; the player must paint them on the window's thread.
        Dim player = Part(Of Control)(f, "CP.CVP.VSP")
        ' Counts the player's Paint events. Three or more show frames are drawn, not just a first
        ' paint.
        Dim paints = 0
        AddHandler player.Paint, Sub() paints += 1
        Click(f, "CP.CTP.DeviceTSMI_Start")
        ' Waits for a running device, a visible player and at least three paints, and puts the
        ' count into the failure message.
        Assert.True(Pump(Function() cam.Device.IsRunning AndAlso player.Visible AndAlso paints >= 3), "No frame was painted; paints: " & paints)

        ' The video source is kept so it can still be checked after the camera page is left.
        Dim source = cam.Infos.VideoSource
        ' Shutdown asks exactly one question, titled "Shutdown Camera", and Yes returns to the
        ' home page.
        Dim asked = Answering(Sub() Click(f, "BSA_Shutdown"), "Yes")
        Assert.Equal({"Shutdown Camera"}, asked)
        Assert.True(Part(Of Control)(f, "CHP").Visible)
        Assert.False(Part(Of Control)(f, "CP").Visible)
        Assert.False(source.IsRunning)

        ' Loading again builds a new Camera object for the same device id.
        Click(f, "CHP.CSP.KB_LoadCamera")
        Dim again = Loaded(f)
        Assert.NotSame(cam, again)
        Assert.Equal(infos.CameraId, again.Infos.CameraId)
        Assert.True(Part(Of Control)(f, "CP").Visible)

        ' No to the close question keeps the window open. Yes closes it and disposes it.
        Assert.Equal({"Close Camcop"}, Answering(Sub() f.Close(), "No"))
        Assert.True(f.Visible)
        Assert.Equal({"Close Camcop"}, Answering(Sub() f.Close(), "Yes"))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact> Public Sub AboutOpensOnceAndItsButtonComesBack()
        Dim f = Open()
        Dim about = Part(Of Control)(f, "BSA_About.Button")
        ' While the About window is open its button is disabled, so only one About window can
        ' exist.
        Click(f, "BSA_About")
        Assert.False(about.Enabled)
        Dim forms = Application.OpenForms.OfType(Of CamcopAboutForm)().ToList()
        Assert.Single(forms)
        Assert.True(forms(0).Visible)
        Click(forms(0), "KB_Close")
        ' The button comes back once the About window has closed, which may take more messages, so
        ' the test waits for it.
        Assert.True(Pump(Function() about.Enabled))
        Assert.Empty(Application.OpenForms.OfType(Of CamcopAboutForm)())
    End Sub

End Class

Public Class CamcopListRulesTests
    Inherits CamcopRig

    <Fact> Public Sub NoListFileGivesAnEmptyListAndLoadDoesNothing()
        Dim f = Open()
        ' No list file was written, so the list is empty and both info panels are disabled.
        Assert.Equal(0, Part(Of ListBox)(f, "CHP.CSP.CLP.CameraList_KLB").Items.Count)
        Assert.False(Part(Of Control)(f, "CHP.CSP.LCIP").Enabled)
        Assert.False(Part(Of Control)(f, "CHP.CSP.WCIP").Enabled)
        ' Load with nothing selected stays on the home page and selects no camera.
        Click(f, "CHP.CSP.KB_LoadCamera")
        Assert.True(Part(Of Control)(f, "CHP").Visible)
        Assert.Null(Part(Of CameraPanel)(f, "CP").SelectedCamera)
    End Sub

    <Fact> Public Sub ReloadGivesBackTheSavedList()
        ' The saved camera has a login and password, which the reload must bring back.
        Dim saved As New MjpegCameraInfos("http://127.0.0.1:1/cam/video.cgi") With {.Login = "bob", .Password = "secret"}
        WriteList(saved)
        Dim f = Open()
        ' The name is typed and then saved, so "Saved" is what the file holds.
        Type(f, "CHP.CSP.WCIP.KTB_CamName", "Saved")
        Click(f, "CHP.CSP.CLP.HeaderTSB_Save")
        ' These edits are not saved. Update then reloads the list from the file and drops them.
        Type(f, "CHP.CSP.WCIP.KTB_CamName", "Not saved")
        Type(f, "CHP.CSP.WCIP.KTB_UserName", "eve")
        Click(f, "CHP.CSP.CLP.HeaderTSB_Update")
        Assert.Equal({"Saved"}, Part(Of ListBox)(f, "CHP.CSP.CLP.CameraList_KLB").Items.Cast(Of String))
        Dim wcip = Part(Of WebCameraInfosPanel)(f, "CHP.CSP.WCIP")
        Dim reloaded = CType(wcip.Infos, MjpegCameraInfos)
        ' The id and device id come back from the file unchanged.
        Assert.Equal(saved.CameraId, reloaded.CameraId)
        Assert.Equal(saved.DeviceId, reloaded.DeviceId)
        Assert.Equal("bob", reloaded.Login)
        Assert.Equal("secret", reloaded.Password)
        Assert.Equal("bob", Part(Of TextBox)(wcip, "KTB_UserName").Text)
    End Sub

End Class
