' Stand-in for AForge.NET's AForge.Vision.Motion (motion detectors), written from the callers
' (CamerasWCL CameraWatching.vb). Frames are compared as grey levels; the motion level is the
' share of changed pixels (0 to 1). MotionFrame is not built (nothing reads it) and is Nothing.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Vision.Motion

    Public Interface IMotionDetector
        ReadOnly Property MotionLevel As Single
        ReadOnly Property MotionFrame As AForge.Imaging.UnmanagedImage
        Sub ProcessFrame(image As Bitmap)
    End Interface

    Public Class MotionDetector
        Private ReadOnly _Detector As IMotionDetector

        Public Sub New(detector As IMotionDetector)
            Me._Detector = detector
        End Sub

        ''' <summary>Runs the detector on one frame (not kept) and returns its motion level.</summary>
        Public Function ProcessFrame(image As Bitmap) As Single
            Me._Detector.ProcessFrame(image)
            Return Me._Detector.MotionLevel
        End Function
    End Class

    ''' <summary>
    ''' What both detectors share: their settings and level, frames read as grey levels, and the
    ''' start over (level 0) on the first frame or one of a new size.
    ''' </summary>
    Public MustInherit Class GreyMotionDetector : Implements IMotionDetector
        Private ReadOnly _Sync As New Object()
        Private _Width, _Height As Integer
        Private _Level As Single

        Public Property DifferenceThreshold As Integer = 15
        Public Property SuppressNoise As Boolean = True
        Public Property KeepObjectsEdges As Boolean = False

        Public ReadOnly Property MotionLevel As Single Implements IMotionDetector.MotionLevel
            Get
                Return Me._Level
            End Get
        End Property

        Public ReadOnly Property MotionFrame As AForge.Imaging.UnmanagedImage Implements IMotionDetector.MotionFrame
            Get
                Return Nothing
            End Get
        End Property

        Public Sub ProcessFrame(image As Bitmap) Implements IMotionDetector.ProcessFrame
            Dim w, h As Integer
            Dim grey As Byte() = MotionMath.Grey(image, w, h)
            SyncLock Me._Sync
                If (w <> Me._Width OrElse h <> Me._Height) Then
                    Me._Width = w
                    Me._Height = h
                    Me._Level = 0
                    StartOver(grey)
                Else
                    Me._Level = Compare(grey)
                End If
            End SyncLock
        End Sub

        ''' <summary>Share of the pixels of grey that differ from reference (see MotionMath.Level).</summary>
        Protected Function Level(reference As Byte(), grey As Byte()) As Single
            Return MotionMath.Level(reference, grey, Me._Width, Me._Height, Me.DifferenceThreshold, Me.SuppressNoise, Me.KeepObjectsEdges)
        End Function

        Protected MustOverride Sub StartOver(grey As Byte())
        Protected MustOverride Function Compare(grey As Byte()) As Single
    End Class

    ''' <summary>"Static" scene: each frame is compared with the previous one.</summary>
    Public Class CustomFrameDifferenceDetector
        Inherits GreyMotionDetector
        Private _Previous As Byte()

        Protected Overrides Sub StartOver(grey As Byte())
            Me._Previous = grey
        End Sub

        Protected Overrides Function Compare(grey As Byte()) As Single
            Compare = Level(Me._Previous, grey)
            Me._Previous = grey
        End Function
    End Class

    ''' <summary>
    ''' "Dynamic" scene: frames are compared with a background that moves one grey level toward the
    ''' frame every MillisecondsPerBackgroundUpdate ms (when above 0), else every
    ''' FramesPerBackgroundUpdate frames (0 or 1 = every frame).
    ''' </summary>
    Public Class SimpleBackgroundModelingDetector
        Inherits GreyMotionDetector
        Private ReadOnly _Clock As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()
        Private _Background As Byte()
        Private _Frames As Integer
        Private _LastUpdate As Long

        Public Property MillisecondsPerBackgroundUpdate As Integer = 0
        Public Property FramesPerBackgroundUpdate As Integer = 2

        ''' <summary>The frame becomes the background.</summary>
        Protected Overrides Sub StartOver(grey As Byte())
            Me._Background = grey
            Me._Frames = 0
            Me._LastUpdate = Me._Clock.ElapsedMilliseconds
        End Sub

        Protected Overrides Function Compare(grey As Byte()) As Single
            Compare = Level(Me._Background, grey)
            Dim steps As Long = 0
            Dim ms As Integer = Me.MillisecondsPerBackgroundUpdate
            If (ms > 0) Then
                steps = (Me._Clock.ElapsedMilliseconds - Me._LastUpdate) \ ms
                Me._LastUpdate += steps * ms
            Else
                Me._Frames += 1
                If (Me._Frames >= Me.FramesPerBackgroundUpdate) Then
                    steps = 1
                    Me._Frames = 0
                End If
            End If
            If (steps > 0) Then MotionMath.Follow(Me._Background, grey, CInt(Math.Min(steps, 255)))
        End Function
    End Class

    ''' <summary>Grey conversion, difference and noise suppression shared by the detectors.</summary>
    Friend NotInheritable Class MotionMath

        ''' <summary>Grey levels (one byte a pixel, rows top-down) of any bitmap.</summary>
        Friend Shared Function Grey(image As Bitmap, ByRef w As Integer, ByRef h As Integer) As Byte()
            w = image.Width
            h = image.Height
            Dim data As BitmapData = image.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
            Dim stride As Integer = data.Stride
            Dim raw(stride * h - 1) As Byte
            Try
                Marshal.Copy(data.Scan0, raw, 0, raw.Length)
            Finally
                image.UnlockBits(data)
            End Try
            Dim g(w * h - 1) As Byte
            For y As Integer = 0 To h - 1
                Dim p As Integer = y * stride
                For x As Integer = 0 To w - 1
                    ' Bytes are B, G, R; weights sum to 256.
                    g(y * w + x) = CByte((raw(p + 2) * 77 + raw(p + 1) * 150 + raw(p) * 29) >> 8)
                    p += 3
                Next
            Next
            Return g
        End Function

        ''' <summary>
        ''' Share of pixels whose grey difference is at least threshold. SuppressNoise erodes the
        ''' changed pixels with a 3x3 square (isolated pixels and thin lines go, objects shrink by one
        ''' pixel); KeepObjectsEdges then dilates them back so surviving objects keep their outline.
        ''' </summary>
        Friend Shared Function Level(a As Byte(), b As Byte(), w As Integer, h As Integer, threshold As Integer, suppress As Boolean, keepEdges As Boolean) As Single
            Dim m(a.Length - 1) As Byte
            For i As Integer = 0 To a.Length - 1
                If (Math.Abs(CInt(a(i)) - CInt(b(i))) >= threshold) Then m(i) = 1
            Next
            If (suppress) Then
                m = Morph(m, w, h, True)
                If (keepEdges) Then m = Morph(m, w, h, False)
            End If
            Dim n As Integer = 0
            For Each v As Byte In m
                n += v
            Next
            Return CSng(n / m.Length)
        End Function

        ''' <summary>3x3 erosion (all neighbours inside the image set) or dilation (any set).</summary>
        Private Shared Function Morph(m As Byte(), w As Integer, h As Integer, erode As Boolean) As Byte()
            Dim r(m.Length - 1) As Byte
            Dim want As Byte = If(erode, CByte(0), CByte(1))
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    Dim v As Byte = If(erode, CByte(1), CByte(0))
                    For yy As Integer = Math.Max(0, y - 1) To Math.Min(h - 1, y + 1)
                        For xx As Integer = Math.Max(0, x - 1) To Math.Min(w - 1, x + 1)
                            If (m(yy * w + xx) = want) Then v = want
                        Next
                    Next
                    r(y * w + x) = v
                Next
            Next
            Return r
        End Function

        ''' <summary>Moves each background grey level up to steps levels toward the frame.</summary>
        Friend Shared Sub Follow(background As Byte(), frame As Byte(), steps As Integer)
            For i As Integer = 0 To background.Length - 1
                Dim d As Integer = CInt(frame(i)) - CInt(background(i))
                background(i) = CByte(CInt(background(i)) + Math.Max(-steps, Math.Min(steps, d)))
            Next
        End Sub
    End Class

End Namespace
