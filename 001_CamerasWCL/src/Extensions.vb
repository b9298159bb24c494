Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' Provides extensions for components in CamerasWCL project
''' </summary>
Public Module Extensions

#Region "Extensions for Now.TimeOfDay and derivated TimeSpan"
    ''' <summary>
    ''' Generates a local camera ID (probably unique) from a time of day
    ''' </summary>
    ''' <param name="ts">The time used to create a local camera ID</param>
    ''' <returns>A local camera ID (Tiny String)</returns>
    ''' <remarks>Even if it would be disallowed to have two LC createded in the same Hour:Minute:Second:Millisecond,
    ''' it is extremely improbable, that is why the ID could be considered unique</remarks>
    <Runtime.CompilerServices.Extension> Public Function LocalCameraId(ts As TimeSpan) As String
        Return String.Format("LC{0:D2}{1:D2}{2:D2}{3:D4}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
    End Function

    ''' <summary>
    ''' Generates a JPEG camera ID (probably unique) from a time of day
    ''' </summary>
    ''' <param name="ts">The time used to create a JPEG camera ID</param>
    ''' <returns>A JPEG camera ID (Tiny String)</returns>
    ''' <remarks>Even if it would be disallowed to have two JC createded in the same Hour:Minute:Second:Millisecond,
    ''' it is extremely improbable, that is why the ID could be considered unique</remarks>
    <Runtime.CompilerServices.Extension> Public Function JpegCameraId(ts As TimeSpan) As String
        Return String.Format("JC{0:D2}{1:D2}{2:D2}{3:D4}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
    End Function

    ''' <summary>
    ''' Generates a MJPEG camera ID (probably unique) from a time of day
    ''' </summary>
    ''' <param name="ts">The time used to create a MJPEG camera ID</param>
    ''' <returns>A MJPEG camera ID (Tiny String)</returns>
    ''' <remarks>Even if it would be disallowed to have two MC createded in the same Hour:Minute:Second:Millisecond,
    ''' it is extremely improbable, that is why the ID could be considered unique</remarks>
    <Runtime.CompilerServices.Extension> Public Function MjpegCameraId(ts As TimeSpan) As String
        Return String.Format("MC{0:D2}{1:D2}{2:D2}{3:D4}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
    End Function

    ''' <summary>
    ''' Obtains the long time string usually used to display times in Reports (format: HH:mm:ss:ffff)
    ''' </summary>
    ''' <param name="ts">The time to convert to long time string</param>
    ''' <returns>The long time string (HH:mm:ss:ffff) associated with the time</returns>
    <Runtime.CompilerServices.Extension> Public Function ToLongText(ts As TimeSpan) As String
        Return String.Format("{0:D2}:{1:D2}:{2:D2}:{3:D4}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
    End Function

    ''' <summary>
    ''' Obtains the short time string usually used to display times in list of realtime items (format: HH:mm:ss)
    ''' </summary>
    ''' <param name="ts">The time to convert to short time string</param>
    ''' <returns>The short time string (HH:mm:ss) associated with the time</returns>
    <Runtime.CompilerServices.Extension> Public Function ToShortText(ts As TimeSpan) As String
        Return String.Format("{0:D2}:{1:D2}:{2:D2}", ts.Hours, ts.Minutes, ts.Seconds)
    End Function

    ''' <summary>
    ''' Obtains a "short" time keeping notes or reports from being in the same time and making duplicates
    ''' </summary>
    ''' <param name="ts">The time to convert to short time</param>
    ''' <returns>The short time (H:m:s)</returns>
    <Runtime.CompilerServices.Extension> Public Function Exact(ts As TimeSpan) As TimeSpan
        Return New TimeSpan(ts.Hours, ts.Minutes, ts.Seconds)
    End Function

    ''' <summary>
    ''' Gets the title of the note given the time of the note (so, when the note was saved)
    ''' </summary>
    ''' <param name="ts">The time considered to obtain the title</param>
    ''' <returns>The title giving the time of the note</returns>
    ''' <remarks>The title is something like Note HHmmssffff (HH hours, mm minutes, ss seconds, ffff automatically generated unicity id in milliseconds)</remarks>
    <Runtime.CompilerServices.Extension> Public Function NoteTitle(ts As TimeSpan) As String
        Return String.Format("Note {0:D2}{1:D2}{2:D2}{3:D4}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
    End Function

#End Region


#Region "Extensions for numbers (integers, longs, doubles, ...)"
    ''' <summary>
    ''' Gets the string value of a number
    ''' </summary>
    ''' <param name="dvalue">The value to convert</param>
    ''' <param name="precision">The number of digits to be considered</param>
    ''' <returns>The string value of the number</returns>
    <Runtime.CompilerServices.Extension> Public Function ValueString(dvalue As Double, precision As Integer) As String
        Return Math.Round(dvalue, precision).ToString
    End Function

    ''' <summary>
    ''' Provides a string value of a "size" value, with the redundant 'B' (for Byte) removed (not 'KB', but 'K')
    ''' </summary>
    ''' <param name="dvalue">The size, in double type</param>
    ''' <param name="precision">The number of digits to be considered after the point</param>
    ''' <returns>The string value of the size, in good format</returns>
    <Runtime.CompilerServices.Extension> Public Function SizeString(dvalue As Double, precision As Integer) As String
        Dim result As String = ""

        If (dvalue >= 1073741824) Then
            result = Math.Round(dvalue / 1073741824, precision).ToString & " G"
        ElseIf (dvalue >= 1048576 AndAlso dvalue < 1073741824) Then
            result = Math.Round(dvalue / 1048576, precision).ToString & " M"
        ElseIf (dvalue >= 1024 AndAlso dvalue < 1048576) Then
            result = Math.Round(dvalue / 1024, precision).ToString & " K"
        ElseIf (dvalue >= 0 AndAlso dvalue < 1024) Then
            result = Math.Round(dvalue, precision).ToString & " B"
        Else
            result = "?"
        End If

        Return result
    End Function

    ''' <summary>
    ''' Provides a string value of a "size" value, with the redundant 'B' (for Byte) removed (not 'KB', but 'K')
    ''' </summary>
    ''' <param name="lvalue">The size, in Long type</param>
    ''' <param name="precision">The number of digits to be considered after the point</param>
    ''' <returns>The string value of the size, in good format</returns>
    ''' <remarks>This function is provided for convenience only, since it simply call on the double version</remarks>
    <Runtime.CompilerServices.Extension> Public Function SizeString(lvalue As Long, precision As Integer) As String
        Return SizeString(CDbl(lvalue), precision)
    End Function

    ''' <summary>
    ''' Provides a string value for FPS -c'est à dire- "Frames Per Seconds" value
    ''' </summary>
    ''' <param name="dvalue">The value to be used in string conversion</param>
    ''' <param name="precision">The number of digits to be considered after the point, default is 2</param>
    ''' <returns>The string value of the FPS</returns>
    <Runtime.CompilerServices.Extension> Public Function FPSString(dvalue As Double, Optional precision As Integer = 2) As String
        Return Math.Round(dvalue, precision).ToString("F" & precision) & " FPS"
    End Function

    ''' <summary>
    ''' Provides a string value for BPS -c'est à dire- "Bytes Per Seconds" value
    ''' </summary>
    ''' <param name="dvalue">The value to be used in string conversion</param>
    ''' <param name="precision">The number of digits to be considered after the point, default is 2</param>
    ''' <returns>The string value of the BPS</returns>
    <Runtime.CompilerServices.Extension> Public Function BPSString(dvalue As Double, Optional precision As Integer = 2) As String
        Dim result As String = ""

        If (dvalue >= 1073741824) Then
            result = Math.Round(dvalue / 1073741824, precision).ToString("F" & precision) & " G/S"
        ElseIf (dvalue >= 1048576 AndAlso dvalue < 1073741824) Then
            result = Math.Round(dvalue / 1048576, precision).ToString("F" & precision) & " M/S"
        ElseIf (dvalue >= 1024 AndAlso dvalue < 1048576) Then
            result = Math.Round(dvalue / 1024, precision).ToString("F" & precision) & " K/S"
        ElseIf (dvalue >= 0 AndAlso dvalue < 1024) Then
            result = Math.Round(dvalue, precision).ToString("F" & precision) & " B/S"
        Else
            result = "?"
        End If

        Return result
    End Function
#End Region

#Region "Extensions for dates"
    ''' <summary>
    ''' Provides the date (Year and Month and Day) in path format : Year\Month\Day (00YY\00MM\00DD)
    ''' </summary>
    ''' <param name="somedate">The DateTime to convert to Path format</param>
    ''' <returns>The Year\Month\Day representation of the given date</returns>
    ''' <remarks>By default, Day or Month are separated by a folder, avoiding thousands of files in the same folder, and / month / day respectively</remarks>
    <Runtime.CompilerServices.Extension> Public Function DatePath(somedate As Date) As String
        Return IO.Path.Combine(String.Format("{0:D4}", somedate.Year), String.Format("{0:D2}", somedate.Month), String.Format("{0:D2}", somedate.Day))
    End Function
#End Region

#Region "Extensions for Directories and Files"
    ''' <summary>
    ''' Check if the specified folderpath does exists. If not, try to create it
    ''' </summary>
    ''' <param name="folderpath">The folder to create if it does not exist yet</param>
    ''' <returns>The folderpath passed in case the folder did (or was successfully created), or an error to stop the execution otherwise</returns>
    <Runtime.CompilerServices.Extension> Public Function CheckAndCreateFolder(folderpath As String) As String
        If IO.Directory.Exists(folderpath) = False Then IO.Directory.CreateDirectory(folderpath)
        Return folderpath
    End Function

    ''' <summary>
    ''' Returns the size of a folder which path is given, recursive solution
    ''' </summary>
    ''' <param name="folderpath">The path og the folder for which the size has to be returned</param>
    ''' <returns>The size of the folder and its files and its subfolders in depth</returns>
    <Runtime.CompilerServices.Extension> Public Function FolderSize(ByVal folderpath As String) As Long
        Dim thisdir As New DirectoryInfo(folderpath)
        Dim sizeresult As Long = 0

        For Each thisfile As FileInfo In thisdir.EnumerateFiles
            sizeresult += thisfile.Length
        Next

        For Each thisdirinfo As DirectoryInfo In thisdir.EnumerateDirectories
            sizeresult += thisdirinfo.FullName.FolderSize
        Next

        Return sizeresult
    End Function

    ''' <summary>
    ''' Returns the size of a file which path is given
    ''' </summary>
    ''' <param name="filepath">The path of the file for which the size has to be returned</param>
    ''' <returns>The size of the file</returns>
    <Runtime.CompilerServices.Extension> Public Function FileSize(ByVal filepath As String) As Long
        Return New FileInfo(filepath).Length
    End Function
#End Region

#Region "Extensions for Enums"
    ''' <summary>
    ''' Obtains the CameraReport type as text
    ''' </summary>
    ''' <param name="crt">The report type to convert in text</param>
    ''' <returns>The string giving the report type</returns>
    <Runtime.CompilerServices.Extension> Public Function ToText(ByVal crt As CameraReportType) As String
        Select Case crt
            Case CameraReportType.Activity
                Return "Activity"

            Case CameraReportType.Error
                Return "Error"

            Case Else
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Obtains the CameraReport source as text
    ''' </summary>
    ''' <param name="crs">The report source to convert in text</param>
    ''' <returns>The string giving the report source</returns>
    <Runtime.CompilerServices.Extension> Public Function ToText(ByVal crs As CameraReportSource) As String
        Select Case crs
            Case CameraReportSource.Infos
                Return "Camera Infos"

            Case CameraReportSource.Device
                Return "Camera Device"

            Case CameraReportSource.Directory
                Return "Camera Directory"

            Case CameraReportSource.Imaging
                Return "Camera Imaging"

            Case CameraReportSource.Recording
                Return "Camera Recording"

            Case Else
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Obtains the CameraType as text
    ''' </summary>
    ''' <param name="ct">The camera type to convert in text</param>
    ''' <returns>The string giving the camera type</returns>
    <Runtime.CompilerServices.Extension> Public Function ToText(ByVal ct As CameraType) As String
        Select Case ct
            Case CameraType.LocalCamera
                Return "Local Camera"

            Case CameraType.JpegCamera
                Return "Jpeg Camera"

            Case CameraType.MjpegCamera
                Return "Mjpeg Camera"

            Case Else
                Return "Unknown Type"
        End Select
    End Function
#End Region

#Region "Extension for System.Net.IWebProxy"
    ''' <summary>
    ''' Gets a string associated to a Iproxy. This function will test whether is IWebProxy is Nothing
    ''' </summary>
    ''' <param name="iwp">The IWebProxy to convert to String</param>
    ''' <returns>The String associated with the IWebProxy</returns>
    <Runtime.CompilerServices.Extension> Public Function ToText(ByVal iwp As System.Net.IWebProxy) As String
        If (iwp Is Nothing) Then
            Return "None"
        Else
            Return iwp.ToString()
        End If
    End Function
#End Region

#Region "Extensions for Sizes"
    ''' <summary>
    ''' Gets the size string associated with a frame Size, such as "1024 x 768"
    ''' </summary>
    ''' <param name="framesize">The frame size</param>
    ''' <returns>The string associated with the frame size</returns>
    <Runtime.CompilerServices.Extension> Public Function FrameSizeString(framesize As Size) As String
        Return $"{framesize.Width} x {framesize.Height}"
    End Function

    ''' <summary>
    ''' Gets the frame Size associated with a size string, such as 1024 x 768
    ''' </summary>
    ''' <param name="sizestring">The frame size string</param>
    ''' <returns>The frame size associated with the frame size string</returns>
    <Runtime.CompilerServices.Extension> Public Function SizeFromString(sizestring As String) As Size
        Dim myss As String = sizestring.Trim
        Dim ws As String
        Dim hs As String
        Dim iop As Integer = myss.IndexOf("x"c)

        ws = myss.Substring(0, iop)
        hs = myss.Substring(iop + 1)

        Return New Size(Integer.Parse(ws), Integer.Parse(hs))
    End Function

    ''' <summary>
    ''' Gets the surface proivided by a frame size
    ''' </summary>
    ''' <param name="framesize">The frame size</param>
    ''' <returns>The surface (integer) provided by the frame size</returns>
    <Runtime.CompilerServices.Extension> Public Function ToSurface(framesize As Size) As Integer
        Return framesize.Width * framesize.Height
    End Function

    ''' <summary>
    ''' Gets the byte size of the pixels forming an image, calculating in a 3 bytes format for pixels
    ''' </summary>
    ''' <param name="im">The image</param>
    ''' <returns>The number of bytes of image pixels calculated for a 3 bytes pixels color format</returns>
    <Runtime.CompilerServices.Extension> Public Function BytesSize(im As Image) As Long
        Return im.Size.ToSurface * 3
    End Function
#End Region

#Region "Extensions for Image files"
    ''' <summary>
    ''' Gets an unique ID for a Jpeg image given the current time
    ''' </summary>
    ''' <param name="actor">The actor type</param>
    ''' <returns>An unique ID allowing to name from the actor, the time, and some random numbers, a file</returns>
    <Runtime.CompilerServices.Extension> Public Function ImageFileId(ByVal actor As CameraActorType) As String
        Dim ts As TimeSpan = Now.TimeOfDay
        Dim idp As String = ""

        Select Case actor
            Case CameraActorType.User : idp = "U"
            Case CameraActorType.Scheduler : idp = "S"
            Case CameraActorType.Detector : idp = "D"
        End Select

        Return String.Format("{0}{1:D2}{2:D2}{3:D2}{4:D4}.jpg", idp, ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
    End Function

    ''' <summary>
    ''' Gets a string representing a rectangle in short format: (X,Y)-(WidthxHeight)
    ''' </summary>
    ''' <param name="area">The rectangle to convert to string</param>
    ''' <returns>The string short representation of a rectangle</returns>
    <Runtime.CompilerServices.Extension> Public Function RectangleString(area As Rectangle) As String
        Return String.Format("({0},{1})-({2}x{3})", area.X, area.Y, area.Width, area.Height)
    End Function

    ''' <summary>
    ''' Gets an unique ID for a Jpeg image area given the current time and the area to crop
    ''' </summary>
    ''' <param name="actor">The actor type</param>
    ''' <param name="area">The area to crop</param>
    ''' <returns>An unique ID allowing to name from the area, the actor, the time, and some random numbers, a file</returns>
    <Runtime.CompilerServices.Extension> Public Function ImageAreaFileId(ByVal actor As CameraActorType, ByVal area As Rectangle) As String
        Dim ts As TimeSpan = Now.TimeOfDay
        Dim idp As String = ""

        Select Case actor
            Case CameraActorType.User : idp = "U"
            Case CameraActorType.Scheduler : idp = "S"
            Case CameraActorType.Detector : idp = "D"
        End Select

        Return String.Format("{0}{1:D2}{2:D2}{3:D2}{4:D4}-{5}.jpg", idp, ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds, area.RectangleString)
    End Function

    ''' <summary>
    ''' Creates a Thumbnail from an image
    ''' </summary>
    ''' <param name="img">The image to convert to Thumbnail</param>
    ''' <param name="w">The required Width of the thunbnail</param>
    ''' <param name="h">The required Height of the thunbnail</param>
    ''' <returns>The image in thumbnail format</returns>
    <Runtime.CompilerServices.Extension> Public Function Thumbnail(img As Image, w As Integer, h As Integer) As Image
        Return img.GetThumbnailImage(w, h, Nothing, IntPtr.Zero)
    End Function
#End Region

#Region "Extensions for Video Files"
    ''' <summary>
    ''' Gets an unique ID for an Avi video file given the current time
    ''' </summary>
    ''' <param name="actor">The actor type</param>
    ''' <returns>An unique ID allowing to name from the actor, the time, and some random numbers, a file</returns>
    <Runtime.CompilerServices.Extension> Public Function VideoFileId(ByVal actor As CameraActorType) As String
        Dim ts As TimeSpan = Now.TimeOfDay
        Dim idp As String = ""

        Select Case actor
            Case CameraActorType.User : idp = "U"
            Case CameraActorType.Scheduler : idp = "S"
            Case CameraActorType.Detector : idp = "D"
        End Select

        Return String.Format("{0}{1:D2}{2:D2}{3:D2}{4:D4}.avi", idp, ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
    End Function

    ''' <summary>
    ''' Gets an unique ID for an Avi video file given the current time and the area to film
    ''' </summary>
    ''' <param name="actor">The actor type</param>
    ''' <param name="area">The area to film</param>
    ''' <returns>An unique ID allowing to name from the area, the actor, the time, and some random numbers, a file</returns>
    <Runtime.CompilerServices.Extension> Public Function VideoAreaFileId(ByVal actor As CameraActorType, ByVal area As Rectangle) As String
        Dim ts As TimeSpan = Now.TimeOfDay
        Dim idp As String = ""

        Select Case actor
            Case CameraActorType.User : idp = "U"
            Case CameraActorType.Scheduler : idp = "S"
            Case CameraActorType.Detector : idp = "D"
        End Select

        Return String.Format("{0}{1:D2}{2:D2}{3:D2}{4:D4}{5}.avi", idp, ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds, area.RectangleString)
    End Function
#End Region


End Module
