''' <summary>
''' Indicates Various Alarm Types.
''' </summary>
Public Enum CameraMotionAlarmType

    ''' <summary>
    ''' No Alarm should stand for this type.
    ''' </summary>
    None
    ''' <summary>
    ''' A First Alarm type should stand for this type.
    ''' </summary>
    Alarm1
    ''' <summary>
    ''' A second Alarm type should stand for this type.
    ''' </summary>
    Alarm2
    ''' <summary>
    ''' A thrid Alarm type should stand for this type.
    ''' </summary>
    Alarm3
    ''' <summary>
    ''' A fourth Alarm type should stand for this type.
    ''' </summary>
    Alarm4
End Enum
