Imports AForge.Video

''' <summary>
''' Defines a contract for camera informations holder or manager classes.
''' </summary>
Public Interface ICameraInfos

    ''' <summary>
    ''' Gets or sets the name of the camera.
    ''' </summary>
    Property CameraName() As String

    ''' <summary>
    ''' Gets the id of the camera.
    ''' </summary>
    ReadOnly Property CameraId() As String

    ''' <summary>
    ''' Gets the type of the camera.
    ''' </summary>
    ReadOnly Property CameraType() As CameraType

    ''' <summary>
    ''' Gets the name of the hardware device used by this camera.
    ''' </summary>
    ReadOnly Property DeviceName() As String

    ''' <summary>
    ''' Gets the id of the device used by this camera.
    ''' </summary>
    ReadOnly Property DeviceId() As String

    ''' <summary>
    ''' Gets the source instance that provides or links to an hardware device.
    ''' </summary>
    ReadOnly Property VideoSource() As IVideoSource

    ''' <summary>
    ''' Midst when the Camera is updating its name.
    ''' </summary>
    ''' <param name="sender">Sender object (Camera infos).</param>
    ''' <param name="e">New and old names are provided in this argument.</param>
    Event CameraRenamed As EventHandler(Of CameraRenamedReport)

End Interface
