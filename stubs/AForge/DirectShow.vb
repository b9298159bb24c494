' Stand-in for AForge.NET (AForge.Video.DirectShow): local capture devices. Written from the
' callers in CamerasWCL; it is not the AForge.NET library. There is one stand-in device, which
' draws generated frames (a moving mark and the time of day) instead of reading a camera.

Namespace Video.DirectShow

    ''' <summary>Device categories; only video input devices exist in the stand-in.</summary>
    Public NotInheritable Class FilterCategory
        Private Sub New()
        End Sub
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
    End Class

    ''' <summary>Name and moniker of a device.</summary>
    Public Class FilterInfo
        Friend Const StandInMoniker As String = "@device:stand-in:video-input:0"
        Friend Const StandInName As String = "Stand-in Camera"

        Public Sub New(monikerString As String)
            Me.MonikerString = monikerString
            Name = If(monikerString = StandInMoniker, StandInName, monikerString)
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property MonikerString As String
    End Class

    ''' <summary>The devices of a category: the stand-in device for VideoInputDevice.</summary>
    Public Class FilterInfoCollection
        Inherits ObjectModel.ReadOnlyCollection(Of FilterInfo)

        Public Sub New(category As Guid)
            MyBase.New(New List(Of FilterInfo))
            If category = FilterCategory.VideoInputDevice Then Items.Add(New FilterInfo(FilterInfo.StandInMoniker))
        End Sub
    End Class

    ''' <summary>One capture size offered by a device.</summary>
    Public Class VideoCapabilities
        Friend Sub New(frameSize As Size)
            Me.FrameSize = frameSize
        End Sub
        Public ReadOnly Property FrameSize As Size
    End Class

    ''' <summary>
    ''' The capture device named by a moniker. Start draws frames at DesiredFrameSize about ten
    ''' times a second on a worker thread; each frame counts width * height * 3 bytes.
    ''' </summary>
    Public Class VideoCaptureDevice
        Inherits ThreadedVideoSource

        Private Shared ReadOnly _Capabilities As VideoCapabilities() = {
            New VideoCapabilities(New Size(640, 480)), New VideoCapabilities(New Size(320, 240)),
            New VideoCapabilities(New Size(1280, 720))}

        Public Sub New(deviceMoniker As String)
            Source = deviceMoniker
        End Sub

        Public ReadOnly Property VideoCapabilities As VideoCapabilities()
            Get
                Return CType(_Capabilities.Clone(), VideoCapabilities())
            End Get
        End Property

        ''' <summary>Size of the frames; applied at the next Start. Empty means the first capability.</summary>
        Public Property DesiredFrameSize As Size

        ''' <summary>Shows the device's name and frame size; never throws.</summary>
        Public Sub DisplayPropertyPage(parentWindow As IntPtr)
            Try
                MessageBox.Show(String.Format("{0}{1}Frame size: {2} x {3}", New FilterInfo(Source).Name,
                                              Environment.NewLine, FrameSize.Width, FrameSize.Height),
                                "Video Properties", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch
            End Try
        End Sub

        Private ReadOnly Property FrameSize As Size
            Get
                Dim s As Size = DesiredFrameSize
                Return If(s.Width > 0 AndAlso s.Height > 0, s, _Capabilities(0).FrameSize)
            End Get
        End Property

        Protected Overrides Function Run() As ReasonToFinishPlaying
            Dim size As Size = FrameSize
            Dim name As String = New FilterInfo(Source).Name
            Dim n As Integer = 0
            Using back As New SolidBrush(Color.FromArgb(40, 60, 90)), mark As New SolidBrush(Color.Orange),
                  font As New Font(FontFamily.GenericSansSerif, Math.Max(8, size.Height \ 16), GraphicsUnit.Pixel)
                Do
                    Dim frame As New Bitmap(size.Width, size.Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                    Using g As Graphics = Graphics.FromImage(frame)
                        g.FillRectangle(back, 0, 0, size.Width, size.Height)
                        Dim d As Integer = size.Height \ 8
                        g.FillEllipse(mark, (n * 8) Mod Math.Max(1, size.Width - d), (size.Height - d) \ 2, d, d)
                        g.DrawString(name & "  " & Date.Now.ToString("HH:mm:ss.f"), font, Brushes.White, 4, 4)
                    End Using
                    OnNewFrame(frame)
                    n += 1
                Loop Until WaitForStopRequest(100)
            End Using
            Return ReasonToFinishPlaying.StoppedByUser
        End Function
    End Class

End Namespace

Namespace Video.DirectShow.Internals

    ''' <summary>Placeholder so that the imported namespace exists; the stand-in has no internals.</summary>
    Public NotInheritable Class InternalsPlaceholder
        Private Sub New()
        End Sub
    End Class

End Namespace
