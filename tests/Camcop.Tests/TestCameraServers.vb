' Test helpers: small web camera servers on 127.0.0.1 at a free port.
'   Using srv As New TestMjpegServer()       ' or New TestJpegServer() (one JPEG per request)
'       srv.Frame = bmp                       ' picture served (a copy is kept); default 320 x 240 blue
'       srv.Login = "u" : srv.Password = "p"  ' optional: requests without this Basic login get 401
'       Dim url = srv.Url("cam")              ' "http://127.0.0.1:PORT/cam/video.cgi"
'       srv.LastRequest                       ' path and query of the last request ("" before any)
'   End Using                                 ' Dispose stops listening and closes open streams
' A query "resolution=WxH" serves the picture scaled to W x H. TestMjpegServer sends a
' multipart/x-mixed-replace stream, one part every FrameInterval ms (default 40).
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public MustInherit Class TestCameraServer
    Implements IDisposable

    Private ReadOnly _Listener As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly _Clients As New List(Of TcpClient)
    Private ReadOnly _Sync As New Object
    Private _Frame As Bitmap = MakeFrame(320, 240, Color.SteelBlue)
    Private _Stopped As Boolean

    Public Property Login As String
    Public Property Password As String
    Public Property LastRequest As String = ""

    Public Sub New()
        _Listener.Start()
        Dim t As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
        t.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_Listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Function Url(name As String) As String
        Return String.Format("http://127.0.0.1:{0}/{1}/video.cgi", Port, name)
    End Function

    Public Property Frame As Bitmap
        Get
            SyncLock _Sync
                Return CType(_Frame.Clone(), Bitmap)
            End SyncLock
        End Get
        Set(value As Bitmap)
            SyncLock _Sync
                _Frame = New Bitmap(value)
            End SyncLock
        End Set
    End Property

    ''' <summary>A plain picture of the given size and colour.</summary>
    Public Shared Function MakeFrame(w As Integer, h As Integer, c As Color) As Bitmap
        Dim bmp As New Bitmap(w, h, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Using g = Graphics.FromImage(bmp)
            g.Clear(c)
        End Using
        Return bmp
    End Function

    Protected ReadOnly Property Stopped As Boolean
        Get
            Return _Stopped
        End Get
    End Property

    ''' <summary>JPEG bytes of the current picture, scaled to size when it is not empty.</summary>
    Protected Function FrameJpeg(size As Size) As Byte()
        Using ms As New MemoryStream()
            SyncLock _Sync
                If size.IsEmpty Then
                    _Frame.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                Else
                    Using scaled As New Bitmap(_Frame, size)
                        scaled.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                    End Using
                End If
            End SyncLock
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>Answers one authorised GET; size is the requested resolution or Size.Empty.</summary>
    Protected MustOverride Sub Serve(stream As NetworkStream, size As Size)

    Protected Shared Sub Write(stream As NetworkStream, s As String)
        Dim b = System.Text.Encoding.ASCII.GetBytes(s)
        stream.Write(b, 0, b.Length)
    End Sub

    Private Sub AcceptLoop()
        Do
            Dim c As TcpClient
            Try
                c = _Listener.AcceptTcpClient()
            Catch
                Return
            End Try
            SyncLock _Clients
                If _Stopped Then c.Close() : Return
                _Clients.Add(c)
            End SyncLock
            Dim t As New Thread(Sub() Handle(c)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Private Sub Handle(c As TcpClient)
        Try
            Using c
                Dim stream = c.GetStream()
                Dim head = ReadHead(stream)
                Dim lines = head.Split({vbCrLf}, StringSplitOptions.None)
                Dim target = lines(0).Split(" "c)(1)
                LastRequest = target
                If Not String.IsNullOrEmpty(Login) Then
                    Dim expected = "Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(Login & ":" & Password))
                    If Not lines.Any(Function(l) l.StartsWith("Authorization:", StringComparison.OrdinalIgnoreCase) AndAlso
                                                 l.Substring(14).Trim() = expected) Then
                        Write(stream, "HTTP/1.0 401 Unauthorized" & vbCrLf & "WWW-Authenticate: Basic realm=""camera""" & vbCrLf &
                                      "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                        Return
                    End If
                End If
                Dim sz = Size.Empty
                Dim m = System.Text.RegularExpressions.Regex.Match(target, "[?&]resolution=(\d+)x(\d+)")
                If m.Success Then sz = New Size(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value))
                Serve(stream, sz)
            End Using
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Finally
            SyncLock _Clients
                _Clients.Remove(c)
            End SyncLock
        End Try
    End Sub

    Private Shared Function ReadHead(stream As NetworkStream) As String
        Dim sb As New System.Text.StringBuilder
        Do Until sb.Length >= 4 AndAlso sb.ToString(sb.Length - 4, 4) = vbCrLf & vbCrLf
            Dim b = stream.ReadByte()
            If b < 0 Then Throw New IOException("Connection closed")
            sb.Append(ChrW(b))
        Loop
        Return sb.ToString()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SyncLock _Clients
            _Stopped = True
            _Listener.Stop()
            For Each c In _Clients
                c.Close()
            Next
        End SyncLock
    End Sub
End Class

''' <summary>Serves a multipart/x-mixed-replace stream of JPEG parts until the client leaves.</summary>
Public Class TestMjpegServer
    Inherits TestCameraServer

    Public Property FrameInterval As Integer = 40

    Protected Overrides Sub Serve(stream As NetworkStream, size As Size)
        Write(stream, "HTTP/1.0 200 OK" & vbCrLf & "Content-Type: multipart/x-mixed-replace; boundary=frame" & vbCrLf & vbCrLf)
        Do Until Stopped
            Dim jpeg = FrameJpeg(size)
            Write(stream, "--frame" & vbCrLf & "Content-Type: image/jpeg" & vbCrLf &
                          "Content-Length: " & jpeg.Length & vbCrLf & vbCrLf)
            stream.Write(jpeg, 0, jpeg.Length)
            Write(stream, vbCrLf)
            Thread.Sleep(FrameInterval)
        Loop
    End Sub
End Class

''' <summary>Serves one JPEG snapshot per request.</summary>
Public Class TestJpegServer
    Inherits TestCameraServer

    Protected Overrides Sub Serve(stream As NetworkStream, size As Size)
        Dim jpeg = FrameJpeg(size)
        Write(stream, "HTTP/1.0 200 OK" & vbCrLf & "Content-Type: image/jpeg" & vbCrLf &
                      "Content-Length: " & jpeg.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(jpeg, 0, jpeg.Length)
    End Sub
End Class
