''' <summary>
''' Checks the web camera URL helpers, the TimeSpan, size and rate text extensions, and the
''' persisting round trip. Each test calls the functions with fixed input and compares the result
''' with literal expected text. The URL tests pin where the resolution parameter goes when it is
''' added, replaced or removed. The extension tests fix the prefixes, digit counts and units of ids
''' and labels.
''' </summary>
Public Class WebCamerasUtilitiesTests

    <Fact> Public Sub ResolutionIsAddedAsFirstOrNextParameter()
        Assert.Equal("http://h/cam/v.mjpg?resolution=640x480", WebCamUrlWithResolution("http://h/cam/v.mjpg", 640, 480))
        ' When a query already exists, the parameter follows it after &.
        Assert.Equal("http://h/cam/v.cgi?fps=5&resolution=320x240", WebCamUrlWithResolution("http://h/cam/v.cgi?fps=5", 320, 240))
    End Sub

    <Fact> Public Sub ResolutionIsReplacedAndOtherParametersKept()
        Dim url = WebCamUrlWithResolution("http://h/cam/v.cgi?resolution=320x240&fps=5", 800, 600)
        ' The old resolution leaves its place and the new one goes last, after fps=5.
        Assert.Equal("http://h/cam/v.cgi?fps=5&resolution=800x600", url)
        Assert.Equal("http://h/cam/v.cgi?fps=5", WebCamUrlWithoutResolution(url))
        ' When resolution is the only parameter, the ? is removed with it.
        Assert.Equal("http://h/cam/v.cgi", WebCamUrlWithoutResolution("http://h/cam/v.cgi?resolution=1x1"))
    End Sub

    <Fact> Public Sub ParametersAreSplit()
        Assert.Empty(WebCamUrlParameters("http://h/cam/v.cgi"))
        ' The expected list is last parameter first: b=2 before a=1.
        Assert.Equal({"b=2", "a=1"}, WebCamUrlParameters("http://h/cam/v.cgi?a=1&b=2").ToArray())
        Assert.Equal("?a=1", WebCamUrlParametersString("http://h/cam/v.cgi?a=1"))
        Assert.False(WebCamUrlHasResolutionParameter("http://h/cam/v.cgi?a=1"))
    End Sub

    <Fact> Public Sub DeviceNameIsFirstPathSegment()
        Assert.Equal("axis-cgi", WebCamDeviceName("http://127.0.0.1:8080/axis-cgi/mjpg/video.cgi"))
        Assert.Equal("video", WebCamDeviceName("http://127.0.0.1/video"))
        ' With no path after the host and port, the name is empty.
        Assert.Equal("", WebCamDeviceName("http://127.0.0.1:8080"))
    End Sub

End Class

Public Class ExtensionsTests

    <Fact> Public Sub IdsAndTimesCarryHoursToMilliseconds()
        Dim ts As New TimeSpan(0, 9, 8, 7, 65)
        ' Worked: 9 h 8 min 7 s 65 ms gives two digits each for hours, minutes and seconds and
        ' four for milliseconds (0908070065), after a two-letter prefix.
        Assert.Equal("LC0908070065", ts.LocalCameraId())
        Assert.Equal("JC0908070065", ts.JpegCameraId())
        Assert.Equal("MC0908070065", ts.MjpegCameraId())
        Assert.Equal("09:08:07:0065", ts.ToLongText())
        Assert.Equal("09:08:07", ts.ToShortText())
        Assert.Equal(New TimeSpan(9, 8, 7), ts.Exact())
        Assert.Equal("Note 0908070065", ts.NoteTitle())
    End Sub

    <Fact> Public Sub FileIdsCarryTheActorPrefix()
        Assert.Matches("^U\d{10}\.jpg$", CameraActorType.User.ImageFileId())
        Assert.Matches("^S\d{10}\.avi$", CameraActorType.Scheduler.VideoFileId())
        ' The first letter follows the actor (U User, S Scheduler, D Detector), then ten digits;
        ' the area form adds (x,y) and (wxh) of the rectangle.
        Assert.Matches("^D\d{10}-\(1,2\)-\(3x4\)\.jpg$", CameraActorType.Detector.ImageAreaFileId(New Rectangle(1, 2, 3, 4)))
    End Sub

    <Fact> Public Sub SizesPickTheirUnit()
        Assert.Equal("512 B", 512L.SizeString(2))
        ' 1536 = 1.5 × 1024, so units step by 1024; whole values show no decimals, as in 2 M and 3
        ' G.
        Assert.Equal("1.5 K", 1536L.SizeString(2))
        Assert.Equal("2 M", (2L * 1048576).SizeString(2))
        Assert.Equal("3 G", (3L * 1073741824).SizeString(2))
        ' A negative size gives ? with no unit.
        Assert.Equal("?", (-1L).SizeString(2))
    End Sub

    <Fact> Public Sub RatesHaveTwoDecimals()
        Assert.Equal("12.50 FPS", 12.5.FPSString())
        Assert.Equal("100.00 B/S", 100.0.BPSString())
        Assert.Equal("2.00 K/S", 2048.0.BPSString())
        Assert.Equal("1.50 M/S", (1.5 * 1048576).BPSString())
    End Sub

    <Fact> Public Sub FrameSizeStringRoundTrips()
        Assert.Equal("640 x 480", New Size(640, 480).FrameSizeString())
        Assert.Equal(New Size(640, 480), "640 x 480".SizeFromString())
        Assert.Equal(New Size(320, 240), " 320x240 ".SizeFromString())
        ' Text without an x separator throws instead of giving a size.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() "640".SizeFromString())
    End Sub

End Class

Public Class PersistingUtilitiesTests

    <Fact> Public Sub PersistedDataLoadsBack()
        ' GetTempFileName creates the file; Finally deletes it whether or not the assertion
        ' passes.
        Dim file = Path.GetTempFileName()
        Try
            PersistingUtilities.PersistData(New List(Of String) From {"a", "b"}, file)
            Assert.Equal({"a", "b"}, DirectCast(PersistingUtilities.LoadData(file), List(Of String)).ToArray())
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
