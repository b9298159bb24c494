Imports System.Drawing

Imports AForge.Video

''' <summary>
''' Defines a contract for camera devices.
''' </summary>
Public Interface ICameraDevice
    ''' <summary>
    ''' Gets the cameraInfos instance reference that contains and manages this camera informations.
    ''' </summary>
    ReadOnly Property CameraInfos() As ICameraInfos

    ''' <summary>
    ''' Gets the reference instance of VideoSource which provides a live video feed.
    ''' </summary>
    ReadOnly Property VideoSource() As IVideoSource

    ''' <summary>
    ''' Gets the size of the current frame provided by the live video feed.
    ''' </summary>
    ReadOnly Property CurrentFrameSize() As System.Drawing.Size

    ''' <summary>
    ''' Gets the current frame provided by the live video feed.
    ''' </summary>
    ReadOnly Property CurrentFrame() As Bitmap

    ''' <summary>
    ''' Gets the value of the frame rate for the video feed.
    ''' </summary>
    ReadOnly Property FPS() As Double

    ''' <summary>
    ''' Gets the value of the bytes rate from the stream.
    ''' </summary>
    ReadOnly Property BPS() As Double

    ''' <summary>
    ''' Indicates that live video feed is running or not.
    ''' </summary>
    ReadOnly Property IsRunning() As Boolean

    ''' <summary>
    ''' Starts the live video feed.
    ''' </summary>
    Sub Start()

    ''' <summary>
    ''' Starts the live video feed and try to get frames which size corresponds to the incoming framesize parameter.
    ''' </summary>
    ''' <param name="framesize">The incoming framesize.</param>
    Sub Start(framesize As Size)

    ''' <summary>
    ''' Starts the live video feed and try to get frames which size corresponds to the incoming measures.
    ''' </summary>
    ''' <param name="w">The incoming width measure.</param>
    ''' <param name="h">The incoming height measure.</param>
    Sub Start(w As Integer, h As Integer)

    ''' <summary>
    ''' Halts then Restarts the live video feed.
    ''' </summary>
    Sub Restart()

    ''' <summary>
    ''' Stops then Restarts the live video feed and try to get frames which size corresponds to the incoming framesize parameter.
    ''' </summary>
    ''' <param name="framesize">The incoming framesize.</param>
    Sub Restart(framesize As Size)

    ''' <summary>
    ''' Stops then Restarts the live video feed and try to get frames which size corresponds to the incoming measures.
    ''' </summary>
    ''' <param name="w">The incoming width measure.</param>
    ''' <param name="h">The incoming height measure.</param>
    Sub Restart(w As Integer, h As Integer)

    ''' <summary>
    ''' Halts the live video feed.
    ''' </summary>
    Sub [Stop]()

    ''' <summary>
    '''  Occurs when the live video feed is about to start. 
    ''' </summary>
    Event CameraStarting As EventHandler(Of CameraStartingReport)

    ''' <summary>
    ''' Occurs when the live video feed is currently starting. 
    ''' </summary>
    Event CameraStarted As EventHandler(Of CameraStartedReport)

    ''' <summary>
    ''' Occurs if the live video feed cannot start.
    ''' </summary>
    Event CameraNotStarted As EventHandler(Of CameraNotStartedReport)

    ''' <summary>
    '''  Occurs when the live video feed is about to restart and fire it's start method, so the restart can finally occurs. 
    ''' </summary>
    Event CameraRestarting As EventHandler(Of CameraRestartingReport)

    ''' <summary>
    ''' Occurs if the live video feed has been restarted. 
    ''' </summary>
    Event CameraRestarted As EventHandler(Of CameraRestartedReport)

    ''' <summary>
    ''' Occurs if the live video feed cannot restart.
    ''' </summary>
    Event CameraNotRestarted As EventHandler(Of CameraNotRestartedReport)

    ''' <summary>
    ''' Occurs when the live video feed is about to stop. 
    ''' </summary>
    Event CameraStopping As EventHandler(Of CameraStoppingReport)

    ''' <summary>
    ''' Occurs when the live video feed has stopped.
    ''' </summary>
    Event CameraStopped As EventHandler(Of CameraStoppedReport)

    ''' <summary>
    ''' Occurs when the live video feed could not stop.
    ''' </summary>
    Event CameraNotStopped As EventHandler(Of CameraNotStoppedReport)

    ''' <summary>
    ''' Occurs when the live video feed is aborted. 
    ''' </summary>
    Event CameraAborted As EventHandler(Of CameraAbortedReport)

    ''' <summary>
    ''' Report the number of ellapsed times for the working thread during the current minute. 
    ''' </summary>
    Event CameraSecondWorkingEllapsed As EventHandler(Of EventArgs)

End Interface
