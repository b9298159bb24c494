' Stand-in for AForge.NET (AForge.Video): the network camera sources MJPEGStream and JPEGStream,
' and the worker thread they share with the capture device. Written from the callers in
' CamerasWCL; it is not the AForge.NET library.
Imports System.Net

Namespace Video

    ''' <summary>
    ''' Runs a source on a worker thread and keeps the IVideoSource rules: Start is ignored while
    ''' running, a user stop ends in PlayingFinished(StoppedByUser) without VideoSourceError, any
    ''' other failure raises VideoSourceError then PlayingFinished(VideoSourceError).
    ''' </summary>
    Public MustInherit Class ThreadedVideoSource
        Implements IVideoSource

        ' Field-like events: thread-safe add/remove, raised from a snapshot of the handlers.
        Public Event NewFrame As NewFrameEventHandler Implements IVideoSource.NewFrame
        Public Event VideoSourceError As VideoSourceErrorEventHandler Implements IVideoSource.VideoSourceError
        Public Event PlayingFinished As PlayingFinishedEventHandler Implements IVideoSource.PlayingFinished

        Private ReadOnly _StopEvent As New ManualResetEvent(False)
        Private ReadOnly _Sync As New Object
        Private _Thread As Thread
        Private _Bytes As Long

        Public Property Source As String Implements IVideoSource.Source

        ''' <summary>Decoded bytes (width x height x 3 a frame) since the last read; reading resets the
        ''' count. The devices divide it by the frame's surface x 3 to get the frame rate.</summary>
        Public ReadOnly Property BytesReceived As Long Implements IVideoSource.BytesReceived
            Get
                Return Interlocked.Exchange(_Bytes, 0)
            End Get
        End Property

        Public ReadOnly Property IsRunning As Boolean Implements IVideoSource.IsRunning
            Get
                Dim t As Thread = _Thread
                Return t IsNot Nothing AndAlso t.IsAlive
            End Get
        End Property

        Public Sub Start() Implements IVideoSource.Start
            SyncLock _Sync
                If IsRunning Then Return
                If String.IsNullOrEmpty(Source) Then Throw New ArgumentException("Video source is not specified.")
                _StopEvent.Reset()
                _Thread = New Thread(AddressOf Work) With {.IsBackground = True, .Name = [GetType]().Name}
                _Thread.Start()
            End SyncLock
        End Sub

        Public Overridable Sub SignalToStop() Implements IVideoSource.SignalToStop
            _StopEvent.Set()
        End Sub

        Public Sub WaitForStop() Implements IVideoSource.WaitForStop
            Dim t As Thread = _Thread
            If t IsNot Nothing AndAlso t IsNot Thread.CurrentThread Then t.Join()
        End Sub

        Protected ReadOnly Property StopRequested As Boolean
            Get
                Return _StopEvent.WaitOne(0)
            End Get
        End Property

        ''' <summary>Waits up to ms milliseconds; True when a stop was requested.</summary>
        Protected Function WaitForStopRequest(ms As Integer) As Boolean
            Return _StopEvent.WaitOne(ms)
        End Function

        ''' <summary>Produces frames until StopRequested (StoppedByUser) or the source's end
        ''' (EndOfStreamReached); throws on any failure.</summary>
        Protected MustOverride Function Run() As ReasonToFinishPlaying

        ''' <summary>Counts the frame, raises NewFrame with it, then disposes it.</summary>
        Protected Sub OnNewFrame(frame As Bitmap)
            Interlocked.Add(_Bytes, CLng(frame.Width) * frame.Height * 3)
            Try
                RaiseEvent NewFrame(Me, New NewFrameEventArgs(frame))
            Finally
                frame.Dispose()
            End Try
        End Sub

        Private Sub Work()
            Dim reason As ReasonToFinishPlaying = ReasonToFinishPlaying.StoppedByUser
            Try
                reason = Run()
            Catch ex As Exception
                If Not StopRequested Then
                    reason = ReasonToFinishPlaying.VideoSourceError
                    RaiseEvent VideoSourceError(Me, New VideoSourceErrorEventArgs(ex.Message))
                End If
            End Try
            RaiseEvent PlayingFinished(Me, reason)
        End Sub
    End Class

    ''' <summary>Connection options and the HTTP request shared by MJPEGStream and JPEGStream.</summary>
    Public MustInherit Class HttpVideoSource
        Inherits ThreadedVideoSource

        Private _Request As HttpWebRequest
        Protected UserAgent As String = "Mozilla/5.0"

        Public Property Login As String = ""
        Public Property Password As String = ""
        Public Property ForceBasicAuthentication As Boolean
        ''' <summary>Milliseconds to wait for a response and for each read.</summary>
        Public Property RequestTimeout As Integer = 10000
        Public Property SeparateConnectionGroup As Boolean = True
        Public Property Proxy As IWebProxy

        ''' <summary>Also aborts the request in progress, so a blocked read ends at once.</summary>
        Public Overrides Sub SignalToStop()
            MyBase.SignalToStop()
            Dim r As HttpWebRequest = _Request
            If r IsNot Nothing Then r.Abort()
        End Sub

        ''' <summary>Sends a GET for url with the current options; throws on HTTP errors.</summary>
        Protected Function GetResponse(url As String) As HttpWebResponse
            Dim r As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            r.Timeout = RequestTimeout
            r.ReadWriteTimeout = RequestTimeout
            r.UserAgent = UserAgent
            If Proxy IsNot Nothing Then r.Proxy = Proxy
            If SeparateConnectionGroup Then r.ConnectionGroupName = GetHashCode().ToString()
            If Not String.IsNullOrEmpty(Login) Then
                r.Credentials = New NetworkCredential(Login, Password)
                If ForceBasicAuthentication Then
                    r.Headers(HttpRequestHeader.Authorization) = "Basic " &
                        Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Login & ":" & Password))
                End If
            End If
            _Request = r
            If StopRequested Then r.Abort()
            Return CType(r.GetResponse(), HttpWebResponse)
        End Function

        ''' <summary>Decodes JPEG bytes into a 24 bpp Bitmap that does not depend on the buffer.</summary>
        Protected Shared Function DecodeJpeg(data As Byte(), offset As Integer, count As Integer) As Bitmap
            Using ms As New MemoryStream(data, offset, count), img As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                Dim bmp As New Bitmap(img.Width, img.Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.DrawImage(img, 0, 0, img.Width, img.Height)
                End Using
                Return bmp
            End Using
        End Function
    End Class

    ''' <summary>Reads a multipart/x-mixed-replace stream of JPEG parts from Source.</summary>
    Public Class MJPEGStream
        Inherits HttpVideoSource

        Public Sub New()
        End Sub
        Public Sub New(source As String)
            Me.Source = source
        End Sub

        Public Property HttpUserAgent As String
            Get
                Return UserAgent
            End Get
            Set(value As String)
                UserAgent = value
            End Set
        End Property

        Protected Overrides Function Run() As ReasonToFinishPlaying
            Using resp As HttpWebResponse = GetResponse(Source), stream As Stream = resp.GetResponseStream()
                Dim contentType As String = If(resp.ContentType, "")
                Dim at As Integer = contentType.IndexOf("boundary=", StringComparison.OrdinalIgnoreCase)
                If Not contentType.StartsWith("multipart/", StringComparison.OrdinalIgnoreCase) OrElse at < 0 Then
                    Throw New InvalidDataException("Not an MJPEG stream (content type: " & contentType & ").")
                End If
                Dim boundary As String = contentType.Substring(at + 9).Split(";"c)(0).Trim().Trim(""""c)
                If boundary.StartsWith("--") Then boundary = boundary.Substring(2)
                Dim delim As Byte() = Text.Encoding.ASCII.GetBytes("--" & boundary)
                Dim headEnd As Byte() = {13, 10, 13, 10}
                Dim buf(65535) As Byte, len As Integer = 0
                ' Each turn: find the delimiter, the end of the part headers, then the JPEG bytes
                ' (Content-Length long, or up to the next delimiter).
                Do Until StopRequested
                    Dim b As Integer = IndexOf(buf, len, delim, 0)
                    Dim h As Integer = If(b < 0, -1, IndexOf(buf, len, headEnd, b))
                    If h >= 0 Then
                        Dim start As Integer = h + 4, count As Integer = -1
                        For Each line As String In Text.Encoding.ASCII.GetString(buf, b, h - b).Split(ChrW(10))
                            Dim p As Integer = line.IndexOf(":"c)
                            If p > 0 AndAlso line.Substring(0, p).Trim().Equals("Content-Length", StringComparison.OrdinalIgnoreCase) Then
                                count = Integer.Parse(line.Substring(p + 1).Trim())
                            End If
                        Next
                        If count < 0 Then
                            Dim nxt As Integer = IndexOf(buf, len, delim, start)
                            If nxt >= 0 Then count = nxt - start
                        ElseIf start + count > len Then
                            count = -1
                        End If
                        If count >= 0 Then
                            OnNewFrame(DecodeJpeg(buf, start, count))
                            Array.Copy(buf, start + count, buf, 0, len - start - count)
                            len -= start + count
                            Continue Do
                        End If
                    End If
                    If len = buf.Length Then
                        If len >= 16 * 1024 * 1024 Then Throw New InvalidDataException("No JPEG part found in the stream.")
                        Array.Resize(buf, buf.Length * 2)
                    End If
                    Dim n As Integer = stream.Read(buf, len, buf.Length - len)
                    If n <= 0 Then
                        If StopRequested Then Exit Do
                        Throw New EndOfStreamException("The camera closed the stream.")
                    End If
                    len += n
                Loop
            End Using
            Return ReasonToFinishPlaying.StoppedByUser
        End Function

        Private Shared Function IndexOf(buf As Byte(), len As Integer, pattern As Byte(), from As Integer) As Integer
            For i As Integer = from To len - pattern.Length
                Dim j As Integer = 0
                Do While j < pattern.Length AndAlso buf(i + j) = pattern(j)
                    j += 1
                Loop
                If j = pattern.Length Then Return i
            Next
            Return -1
        End Function
    End Class

    ''' <summary>Fetches the JPEG snapshot at Source again and again.</summary>
    Public Class JPEGStream
        Inherits HttpVideoSource

        Private _Counter As Integer

        Public Sub New()
        End Sub
        ''' <summary>Only stores the URL; nothing connects before Start.</summary>
        Public Sub New(source As String)
            Me.Source = source
        End Sub

        ''' <summary>Adds a changing query parameter so no cache answers the request.</summary>
        Public Property PreventCaching As Boolean

        Protected Overrides Function Run() As ReasonToFinishPlaying
            Dim src As String = Source
            Do Until StopRequested
                Dim url As String = src
                If PreventCaching Then
                    _Counter += 1
                    url &= If(url.Contains("?"), "&", "?") & "fake=" & _Counter.ToString()
                End If
                Dim data As Byte()
                Using resp As HttpWebResponse = GetResponse(url), stream As Stream = resp.GetResponseStream(),
                      ms As New MemoryStream()
                    stream.CopyTo(ms)
                    data = ms.ToArray()
                End Using
                If StopRequested Then Exit Do
                OnNewFrame(DecodeJpeg(data, 0, data.Length))
            Loop
            Return ReasonToFinishPlaying.StoppedByUser
        End Function
    End Class

End Namespace
