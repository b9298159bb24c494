''' <summary>
''' Indicates the type of the camera.
''' </summary>
Public Enum CameraType
    ''' <summary>
    ''' Wind for a locally pluged-in camera.
    ''' </summary>
    LocalCamera
    ''' <summary>
    ''' Wind for a JpegCamera available through the net.
    ''' </summary>
    JpegCamera
    ''' <summary>
    ''' Wind for a MjepgCamera available through the net.
    ''' </summary>
    MjpegCamera
End Enum
