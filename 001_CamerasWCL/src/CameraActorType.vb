''' <summary>
''' Identify the type of the actor.
''' </summary>
Public Enum CameraActorType
    ''' <summary>
    ''' Specify that all actors should be represented.
    ''' </summary>
    All
    ''' <summary>
    ''' The operation comes from an external thread, the user through the Gui or other tools.
    ''' </summary>
    User
    ''' <summary>
    ''' The operation has been initiated by one type of the integrated timer like jobsscheduler. 
    ''' </summary>
    Scheduler
    ''' <summary>
    ''' The operation has been initiated because something was detected programmatically by the motiondetector.
    ''' </summary>
    Detector
End Enum
