''' <summary>
''' Indicates the directory type.
''' </summary>
Public Enum CameraFolderType
    ''' <summary>
    ''' Certainly the base directory to which all Cameradevices can have access. 
    ''' </summary>
    CameraFolder = 0
    ''' <summary>
    ''' The subdirectory for reports files.
    ''' </summary>
    ReportsFolder
    ''' <summary>
    ''' The subdirectory for images files.
    ''' </summary>
    ImagesFolder
    ''' <summary>
    ''' The subdirectory for video files.
    ''' </summary>
    VideoFolder
End Enum
