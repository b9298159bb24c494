' Stand-in for AForge.NET (AForge.Controls): the VideoSourcePlayer control. Written from the
' callers in CamerasWCL; it is not the AForge.NET library.
Imports AForge.Video

Namespace Controls

    ''' <summary>
    ''' Shows the frames of its VideoSource, stretched inside a BorderColor border. Setting
    ''' VideoSource neither starts nor stops a source. Frames arrive on the source's thread and the
    ''' repaint is posted to the UI thread without waiting (the UI thread may be in WaitForStop).
    ''' </summary>
    Public Class VideoSourcePlayer
        Inherits Control

        Public Delegate Sub NewFrameHandler(sender As Object, ByRef image As Bitmap)

        ''' <summary>Raised on the source's thread before the frame is drawn; the handler may replace it.</summary>
        Public Event NewFrame As NewFrameHandler
        Public Event PlayingFinished As PlayingFinishedEventHandler

        Private ReadOnly _Sync As New Object
        Private _VideoSource As IVideoSource
        Private _Frame As Bitmap
        Private _BorderColor As Color = Color.Black
        Private _RepaintPosted As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property BorderColor As Color
            Get
                Return _BorderColor
            End Get
            Set(value As Color)
                _BorderColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The source shown; Nothing clears the picture.</summary>
        Public Property VideoSource As IVideoSource
            Get
                Return _VideoSource
            End Get
            Set(value As IVideoSource)
                If _VideoSource IsNot Nothing Then
                    RemoveHandler _VideoSource.NewFrame, AddressOf Source_NewFrame
                    RemoveHandler _VideoSource.PlayingFinished, AddressOf Source_PlayingFinished
                End If
                _VideoSource = value
                If value IsNot Nothing Then
                    AddHandler value.NewFrame, AddressOf Source_NewFrame
                    AddHandler value.PlayingFinished, AddressOf Source_PlayingFinished
                End If
                SetFrame(Nothing)
            End Set
        End Property

        Public Sub Start()
            If _VideoSource IsNot Nothing Then _VideoSource.Start()
        End Sub
        Public Sub SignalToStop()
            If _VideoSource IsNot Nothing Then _VideoSource.SignalToStop()
        End Sub
        Public Sub WaitForStop()
            If _VideoSource IsNot Nothing Then _VideoSource.WaitForStop()
        End Sub

        Private Sub Source_NewFrame(sender As Object, e As NewFrameEventArgs)
            If sender IsNot _VideoSource Then Return
            Dim img As Bitmap = e.Frame
            RaiseEvent NewFrame(Me, img)
            SetFrame(If(img Is Nothing, Nothing, Imaging.Image.Clone(img)))
        End Sub

        Private Sub Source_PlayingFinished(sender As Object, reason As ReasonToFinishPlaying)
            RaiseEvent PlayingFinished(Me, reason)
        End Sub

        ''' <summary>Replaces the shown frame and posts one repaint at a time.</summary>
        Private Sub SetFrame(frame As Bitmap)
            Dim old As Bitmap
            SyncLock _Sync
                old = _Frame
                _Frame = frame
            End SyncLock
            If old IsNot Nothing Then old.Dispose()
            If Interlocked.Exchange(_RepaintPosted, 1) = 0 Then
                Try
                    BeginInvoke(New MethodInvoker(AddressOf Repaint))
                Catch ' no window yet, or already destroyed: nothing to repaint
                    _RepaintPosted = 0
                End Try
            End If
        End Sub

        Private Sub Repaint()
            _RepaintPosted = 0
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            SyncLock _Sync
                If _Frame IsNot Nothing Then e.Graphics.DrawImage(_Frame, r.X + 1, r.Y + 1, r.Width - 2, r.Height - 2)
            End SyncLock
            Using p As New Pen(_BorderColor)
                e.Graphics.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
            End Using
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                VideoSource = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
