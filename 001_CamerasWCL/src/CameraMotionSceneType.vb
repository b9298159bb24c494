''' <summary>
''' Indicates Various Scene Detection.
''' </summary>
Public Enum CameraMotionSceneType

    ''' <summary>
    ''' Scene Detection whether objects tends to be motionless or not. 
    ''' </summary>
    StaticDetection = 0

    ''' <summary>
    ''' Scene Detection whether objects tends to be moving or not. 
    ''' </summary>
    DynamicDetection = 1

End Enum
