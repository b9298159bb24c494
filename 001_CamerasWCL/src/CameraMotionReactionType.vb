''' <summary>
''' Indicates types of reactions following a specific detection scene.
''' </summary>
Public Enum CameraMotionReactionType
    ''' <summary>
    ''' No Reaction should stand for this type.
    ''' </summary>
    None = 0
    ''' <summary>
    ''' Images Reaction, the application should start taking images as long as the detector continues to detect something.
    ''' </summary>
    ImagesShots = 1
    ''' <summary>
    ''' Videos Reaction, the application should start recording videos as long as the detector continues to detect something.
    ''' </summary>
    VideosRecords = 2
    ''' <summary>
    ''' Images and videos scene, the application should start taking images and recording videos as long as the detector continues to detect something.
    ''' </summary>
    ImagesAnsVideos = 3
End Enum
