' Shows an AVI file as a still thumbnail with a tooltip of its details, and plays it in VSP when
' the thumbnail is clicked. Setting SelectedAviFile stops any playback and calls LoadAviInfos,
' which rebuilds the thumbnail and tooltip and sets _IsLoaded. Clicking PB starts a new
' AVIFileVideoSource in VSP, and clicking VSP stops it. The first frame swaps PB for VSP. When
' playback finishes, LoadAviInfos runs again or an error placeholder is shown. _IsLoaded and
' _IsRunning gate both click handlers, so playback starts only for a file that loaded and stops
' only while running.
Imports System.IO
Imports AForge.Controls
Imports AForge.Video
Imports AForge.Video.VFW

Public Class CameraAviBox

    Private _SelectedAviFile As String
    ''' <summary>
    ''' True only after LoadAviInfos got through every step without an exception; while False,
    ''' neither click handler does anything.
    ''' </summary>
    Private _IsLoaded As Boolean = False
    ''' <summary>
    ''' Set when a source starts. Cleared by VSP_Click, by the SelectedAviFile setter, or by
    ''' VSP_PlayingFinished.
    ''' </summary>
    Private _IsRunning As Boolean = False
    Private _AviFileVideoSource As AForge.Video.VFW.AVIFileVideoSource
    Private _AviFileInfos As AviFileInfos

    Private Sub CameraAviBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckForIllegalCrossThreadCalls = False
        ' The player's repaints are posted from the AVI source's thread, which needs its window: it
        ' is made here on the UI thread, or it would belong to that thread and never be painted.
        Dim h As IntPtr = VSP.Handle
    End Sub

    Public Property SelectedAviFile As String
        Get
            Return _SelectedAviFile
        End Get
        Set(ByVal value As String)
            ' The running source is stopped and waited for before the path changes, so playback of
            ' the previous file doesn't go on behind the new thumbnail.
            If _IsLoaded = True AndAlso _IsRunning Then
                _AviFileVideoSource.SignalToStop()
                _AviFileVideoSource.WaitForStop()
                VSP.VideoSource = Nothing
                _IsRunning = False
            End If
            _SelectedAviFile = value
            LoadAviInfos()
        End Set
    End Property

#Region "Load Info"

    Private Sub LoadAviInfos()
        ' The previous image is kept and only disposed in Finally, after PB has been given its
        ' replacement, so PB never holds a disposed image.
        Dim OldImage As Image = PB.Image
        SuspendLayout()
        Try
            ' Both checks throw ArgumentException, so their message becomes the tooltip text in
            ' the catch below.
            If String.IsNullOrEmpty(_SelectedAviFile) Then
                Throw New ArgumentException("No Video File Selected")
            End If
            If File.Exists(_SelectedAviFile) = False Then
                Throw New ArgumentException("Invalid Video File Path Or Video File Not Found")
            End If

            _AviFileInfos = New AviFileInfos(_SelectedAviFile)

            PB.SizeMode = PictureBoxSizeMode.StretchImage
            PB.Image = _AviFileInfos.StartUpFrame.Thumbnail(PB.Width, PB.Height)
            ' PB keeps the thumbnail, so the start-up frame is disposed once the thumbnail has
            ' been made.
            _AviFileInfos.StartUpFrame.Dispose()

            Dim TipContent As New System.Text.StringBuilder
            TipContent.AppendLine(Path.GetFileName(_AviFileInfos.VideoFilePath))
            TipContent.AppendLine(String.Format("{0}({1})", "Video Length", _AviFileInfos.VideoTime.ToLongText()))
            TipContent.AppendLine(String.Format("{0}({1})", "File Size", _AviFileInfos.VideoFilePath.FileSize().SizeString(2)))
            TipContent.AppendLine(String.Format("{0}({1})", "Frame Size", _AviFileInfos.FrameSize.FrameSizeString()))
            TipContent.AppendLine(String.Format("{0}({1})", "Frame Rate", _AviFileInfos.FrameRate.FPSString(2)))
            TipContent.AppendLine(String.Format("{0}({1})", "Video Codec", _AviFileInfos.VideoCodec))

            TT.ToolTipTitle = "Click here to play/stop"
            TT.SetToolTip(PB, TipContent.ToString)
            _IsLoaded = True
        Catch ex As ArgumentException
            PB.SizeMode = PictureBoxSizeMode.CenterImage
            PB.Image = My.Resources.Img_Video
            TT.SetToolTip(PB, ex.Message)
            _IsLoaded = False
        Catch ex As Exception
            PB.SizeMode = PictureBoxSizeMode.CenterImage
            PB.Image = My.Resources.Img_Video
            TT.SetToolTip(PB, ex.Message)
            _IsLoaded = False
        Finally
            ' Whatever the outcome, PB is shown again. VSP stays hidden until a frame arrives.
            PB.Visible = True
            VSP.Visible = False
            If OldImage IsNot Nothing Then OldImage.Dispose()
        End Try
        ResumeLayout()
    End Sub

#End Region

#Region "Play Control"

    Private Sub PB_Click(sender As Object, e As EventArgs) Handles PB.Click
        If _IsLoaded AndAlso _IsRunning = False Then
            ' A new source is made for each start, because the previous one was stopped and
            ' detached.
            _AviFileVideoSource = New AVIFileVideoSource(_SelectedAviFile)
            VSP.VideoSource = _AviFileVideoSource
            VSP.Start()
            _IsRunning = True
        End If
    End Sub

    Private Sub VSP_Click(sender As Object, e As EventArgs) Handles VSP.Click
        If _IsLoaded AndAlso _IsRunning Then
            _AviFileVideoSource.SignalToStop()
            _AviFileVideoSource.WaitForStop()
            VSP.VideoSource = Nothing
            _IsRunning = False
        End If
    End Sub

#End Region

    Private Sub VSP_NewFrame(sender As Object, ByRef image As System.Drawing.Bitmap) Handles VSP.NewFrame
        ' Raised on the AVI source's thread: the controls are changed on the UI thread, posted
        ' without waiting, since the UI thread may be waiting for the source in WaitForStop.
        If InvokeRequired Then
            ' The frame is passed as Nothing because the handler only swaps visibility and never
            ' reads the image.
            BeginInvoke(New VideoSourcePlayer.NewFrameHandler(AddressOf VSP_NewFrame), sender, Nothing)
            Return
        End If
        PB.Visible = False
        VSP.Visible = True
    End Sub

    ''' <summary>
    ''' Also marshalled to the UI thread. A stop by the user or the end of the stream reloads the
    ''' thumbnail. Other reasons show the placeholder, and _IsLoaded stays True, so another click
    ''' retries.
    ''' </summary>
    Private Sub VSP_PlayingFinished(sender As Object, reason As ReasonToFinishPlaying) Handles VSP.PlayingFinished
        If InvokeRequired Then
            BeginInvoke(New PlayingFinishedEventHandler(AddressOf VSP_PlayingFinished), sender, reason)
            Return
        End If
        VSP.Visible = False
        PB.Visible = True
        _IsRunning = False

        If reason = ReasonToFinishPlaying.StoppedByUser Or reason = ReasonToFinishPlaying.EndOfStreamReached Then
            LoadAviInfos()
        Else
            PB.SizeMode = PictureBoxSizeMode.CenterImage
            PB.Image = My.Resources.Img_Video
            TT.SetToolTip(PB, "Avi Video Source Error")
        End If

    End Sub

End Class
