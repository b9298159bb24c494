' Stand-in for AForge.NET (AForge.Video.VFW): AVI writing, reading and playback, written from the callers in CamerasWCL;
' it is not the AForge.NET library and uses no Video for Windows. AVIWriter writes Motion-JPEG (MJPG) frames in a plain
' RIFF AVI 1.0 file whatever Codec asks for ("xvid" from the recorder included); AVIReader and AVIFileVideoSource read
' such files back (JPEG-coded frames only).
Imports System.Drawing.Imaging

Namespace Video.VFW

    ''' <summary>Writes frames as JPEG images ('00dc' chunks) into an AVI file with header, stream header and idx1 index.</summary>
    Public Class AVIWriter
        Implements IDisposable

        Private Const MoviPos As Integer = 220 ' offset of the 'movi' fourcc; the idx1 offsets count from there
        Private ReadOnly _Lock As New Object
        Private _File As FileStream
        Private _Out As BinaryWriter
        Private _Size As Size
        Private _Rate As Integer
        Private _MaxChunk As Integer
        Private ReadOnly _Index As New List(Of Integer()) ' {offset from 'movi', data length}

        ''' <summary>Asked-for codec; ignored, the file is always MJPG.</summary>
        Public Property Codec As String = "MJPG"
        ''' <summary>Frames per second; below 1 it is written as 1.</summary>
        Public Property FrameRate As Integer = 25
        ''' <summary>JPEG quality 0 to 100; any other value keeps the encoder's default.</summary>
        Public Property Quality As Integer = -1

        ''' <summary>Creates or overwrites the file; frames of another size are scaled to width x height.</summary>
        Public Sub Open(fileName As String, width As Integer, height As Integer)
            SyncLock _Lock
                Close()
                _Size = New Size(width, height)
                _Rate = Math.Max(1, FrameRate)
                _MaxChunk = 0
                _Index.Clear()
                _File = New FileStream(fileName, FileMode.Create, FileAccess.ReadWrite, FileShare.Read)
                _Out = New BinaryWriter(_File)
                WriteHeaders(MoviPos + 4 - 8, 4)
            End SyncLock
        End Sub

        ''' <summary>Appends a frame; may run on any thread. Throws when the file is not open.</summary>
        Public Sub AddFrame(frame As Bitmap)
            Dim data As Byte()
            Using ms As New MemoryStream, scaled As Bitmap = If(frame.Size = _Size, Nothing, New Bitmap(frame, _Size))
                Dim img As Bitmap = If(scaled, frame)
                If Quality >= 0 AndAlso Quality <= 100 Then
                    Dim params As New EncoderParameters(1)
                    params.Param(0) = New EncoderParameter(Encoder.Quality, CLng(Quality))
                    img.Save(ms, ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid), params)
                Else
                    img.Save(ms, ImageFormat.Jpeg)
                End If
                data = ms.ToArray()
            End Using
            SyncLock _Lock
                If _Out Is Nothing Then Throw New InvalidOperationException("The AVI file is not open.")
                _Index.Add({CInt(_File.Position) - MoviPos, data.Length})
                Put("00dc", data.Length)
                _Out.Write(data)
                If data.Length Mod 2 = 1 Then _Out.Write(CByte(0))
                _MaxChunk = Math.Max(_MaxChunk, data.Length)
            End SyncLock
        End Sub

        ''' <summary>Writes the index and final headers and releases the file at once. Harmless when not open.</summary>
        Public Sub Close()
            SyncLock _Lock
                If _Out Is Nothing Then Return
                Dim moviEnd As Integer = CInt(_File.Position)
                Put("idx1", _Index.Count * 16)
                For Each entry In _Index
                    Put("00dc", &H10, entry(0), entry(1)) ' AVIIF_KEYFRAME
                Next
                WriteHeaders(CInt(_File.Length) - 8, moviEnd - MoviPos)
                _Out.Close()
                _Out = Nothing
                _File = Nothing
            End SyncLock
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' RIFF 'AVI ' > LIST 'hdrl' (avih, LIST 'strl' (strh, strf)) > LIST 'movi' header: 224 bytes at the start of the file.
        Private Sub WriteHeaders(riffSize As Integer, moviSize As Integer)
            Dim n As Integer = _Index.Count, w As Integer = _Size.Width, h As Integer = _Size.Height
            _File.Position = 0
            Put("RIFF", riffSize, "AVI ", "LIST", 192, "hdrl")
            Put("avih", 56, 1000000 \ _Rate, _MaxChunk * _Rate, 0, &H10, n, 0, 1, _MaxChunk, w, h, 0, 0, 0, 0) ' AVIF_HASINDEX
            Put("LIST", 116, "strl")
            Put("strh", 56, "vids", "MJPG", 0, 0S, 0S, 0, 1, _Rate, 0, n, _MaxChunk, -1, 0, 0S, 0S, CShort(w), CShort(h))
            Put("strf", 40, 40, w, h, 1S, 24S, "MJPG", w * h * 3, 0, 0, 0, 0)
            Put("LIST", moviSize, "movi")
            _File.Seek(0, SeekOrigin.End)
        End Sub

        ''' <summary>Writes strings as fourcc codes, Integers as DWORDs and Shorts as WORDs.</summary>
        Private Sub Put(ParamArray items() As Object)
            For Each item In items
                If TypeOf item Is String Then _Out.Write(System.Text.Encoding.ASCII.GetBytes(CStr(item))) Else _Out.Write(item)
            Next
        End Sub

    End Class

    ''' <summary>Reads the first video stream of an AVI file (frames are decoded as images, so MJPG only).</summary>
    Public Class AVIReader
        Implements IDisposable

        Private _File As FileStream
        Private _In As BinaryReader
        Private _Frames As New List(Of Long()) ' {data position, data length}
        Private _Next As Integer
        Private _Stream, _Streams As Integer
        Private _MoviPos, _MoviEnd As Long
        Private _Index As List(Of Object())

        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer
        Public ReadOnly Property FrameRate As Single
        ''' <summary>Number of frames.</summary>
        Public ReadOnly Property Length As Integer
        Public ReadOnly Property Codec As String

        ''' <summary>Opens the file; throws when it is not an AVI with a video stream.</summary>
        Public Sub Open(fileName As String)
            Close()
            _File = New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read)
            _In = New BinaryReader(_File)
            Try
                _Stream = -1 : _Streams = 0 : _MoviPos = 0 : _Next = 0 : _Index = Nothing : _FrameRate = 0
                _Frames.Clear()
                If _File.Length < 12 OrElse FourCC() <> "RIFF" OrElse _In.ReadInt32() = 0 OrElse FourCC() <> "AVI " Then
                    Throw New InvalidDataException("Not an AVI file: " & fileName)
                End If
                Walk(12, _File.Length)
                If _Stream < 0 OrElse _MoviPos = 0 Then Throw New InvalidDataException("No video stream in " & fileName)
                Dim prefix As String = _Stream.ToString("00")
                If _Index IsNot Nothing Then
                    Dim base As Long = -1
                    For Each e In _Index ' {ckid, offset, length}
                        If IsFrame(e(0), prefix) AndAlso e(2) > 0 Then
                            If base < 0 Then ' offsets count from the 'movi' fourcc, or from the file start
                                _File.Position = Math.Min(_MoviPos + e(1), _File.Length)
                                base = If(FourCC() = e(0), _MoviPos, 0)
                            End If
                            _Frames.Add({base + e(1) + 8, e(2)})
                        End If
                    Next
                Else
                    Dim pos As Long = _MoviPos + 4
                    While pos + 8 <= _MoviEnd
                        _File.Position = pos
                        Dim id As String = FourCC(), size As Long = _In.ReadUInt32()
                        If id = "LIST" Then pos += 12 : Continue While
                        If IsFrame(id, prefix) AndAlso size > 0 Then _Frames.Add({pos + 8, size})
                        pos += 8 + size + (size And 1)
                    End While
                End If
                _Length = _Frames.Count
            Catch
                Close()
                Throw
            End Try
        End Sub

        ''' <summary>Decodes the next frame, or returns Nothing after the last one.</summary>
        Public Function GetNextFrame() As Bitmap
            If _In Is Nothing Then Throw New InvalidOperationException("The AVI file is not open.")
            If _Next >= _Frames.Count Then Return Nothing
            Dim f As Long() = _Frames(_Next)
            _Next += 1
            _File.Position = f(0)
            Using ms As New MemoryStream(_In.ReadBytes(CInt(f(1)))), img As New Bitmap(ms)
                Return New Bitmap(img)
            End Using
        End Function

        Public Sub Close()
            If _In IsNot Nothing Then _In.Close()
            _In = Nothing
            _File = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Private Shared Function IsFrame(id As String, prefix As String) As Boolean
            Return id = prefix & "dc" OrElse id = prefix & "db"
        End Function

        Private Function FourCC() As String
            Return System.Text.Encoding.ASCII.GetString(_In.ReadBytes(4))
        End Function

        ' Walks the chunks in [pos, end): descends into hdrl/strl, notes movi, reads avih, strh, strf and idx1.
        Private Sub Walk(pos As Long, [end] As Long)
            Dim strfIsVideo As Boolean
            While pos + 8 <= [end]
                _File.Position = pos
                Dim id As String = FourCC(), size As Long = _In.ReadUInt32()
                Select Case If(id = "LIST", FourCC(), id)
                    Case "hdrl", "strl"
                        Walk(pos + 12, pos + 8 + size)
                    Case "movi"
                        _MoviPos = pos + 8
                        _MoviEnd = Math.Min(pos + 8 + size, _File.Length)
                    Case "avih"
                        Dim usPerFrame As Integer = _In.ReadInt32()
                        If _FrameRate = 0 AndAlso usPerFrame > 0 Then _FrameRate = CSng(1000000.0 / usPerFrame)
                    Case "strh"
                        strfIsVideo = FourCC() = "vids" AndAlso _Stream < 0
                        If strfIsVideo Then
                            _Stream = _Streams
                            _In.ReadBytes(16) ' handler, flags, priority, language, initial frames
                            Dim scale As Integer = _In.ReadInt32(), rate As Integer = _In.ReadInt32()
                            If scale > 0 AndAlso rate > 0 Then _FrameRate = CSng(rate / scale)
                        End If
                        _Streams += 1
                    Case "strf"
                        If strfIsVideo Then
                            _In.ReadInt32()
                            _Width = _In.ReadInt32()
                            _Height = Math.Abs(_In.ReadInt32())
                            _In.ReadInt32() ' planes, bit count
                            _Codec = FourCC().TrimEnd(ChrW(0), " "c)
                        End If
                    Case "idx1"
                        _Index = New List(Of Object())
                        For i As Integer = 1 To CInt(size \ 16)
                            Dim ckid As String = FourCC(), flags As Integer = _In.ReadInt32()
                            Dim offset As Long = _In.ReadUInt32(), length As Long = _In.ReadUInt32()
                            _Index.Add({ckid, offset, length})
                        Next
                End Select
                pos += 8 + size + (size And 1)
            End While
        End Sub

    End Class

    ''' <summary>Plays an AVI file as a video source: frames raised in order at the file's frame rate,
    ''' then PlayingFinished(EndOfStreamReached); the file is closed before PlayingFinished.</summary>
    Public Class AVIFileVideoSource
        Inherits ThreadedVideoSource

        Public Sub New(fileName As String)
            Source = fileName
        End Sub

        Protected Overrides Function Run() As ReasonToFinishPlaying
            Using reader As New AVIReader
                reader.Open(Source)
                Dim interval As Double = If(reader.FrameRate > 0, 1000 / reader.FrameRate, 40)
                Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                Dim n As Integer = 0
                ' Frame n is due n intervals after the start.
                Do Until WaitForStopRequest(CInt(Math.Max(0, n * interval - clock.ElapsedMilliseconds)))
                    Dim frame As Bitmap = reader.GetNextFrame()
                    If frame Is Nothing Then Return ReasonToFinishPlaying.EndOfStreamReached
                    OnNewFrame(frame)
                    n += 1
                Loop
            End Using
            Return ReasonToFinishPlaying.StoppedByUser
        End Function

    End Class

End Namespace
