' Stand-in for AForge.NET (AForge.Video): the video source contract that every source of the stand-in keeps.
' Written from the callers in CamerasWCL; it is not the AForge.NET library.

Namespace Video

    ''' <summary>A source of video frames (camera stream, capture device, AVI file).</summary>
    Public Interface IVideoSource
        Event NewFrame As NewFrameEventHandler
        Event VideoSourceError As VideoSourceErrorEventHandler
        Event PlayingFinished As PlayingFinishedEventHandler
        Property Source As String
        ReadOnly Property BytesReceived As Long
        ReadOnly Property IsRunning As Boolean
        Sub Start()
        Sub SignalToStop()
        Sub WaitForStop()
    End Interface

    Public Delegate Sub NewFrameEventHandler(sender As Object, eventArgs As NewFrameEventArgs)
    Public Delegate Sub VideoSourceErrorEventHandler(sender As Object, eventArgs As VideoSourceErrorEventArgs)
    Public Delegate Sub PlayingFinishedEventHandler(sender As Object, reason As ReasonToFinishPlaying)

    Public Enum ReasonToFinishPlaying
        EndOfStreamReached
        StoppedByUser
        DeviceLost
        VideoSourceError
    End Enum

    ''' <summary>Carries a frame; it is valid only while the handler runs.</summary>
    Public Class NewFrameEventArgs
        Inherits EventArgs
        Public Sub New(frame As Bitmap)
            Me.Frame = frame
        End Sub
        Public ReadOnly Property Frame As Bitmap
    End Class

    Public Class VideoSourceErrorEventArgs
        Inherits EventArgs
        Public Sub New(description As String)
            Me.Description = description
        End Sub
        Public ReadOnly Property Description As String
    End Class

End Namespace
