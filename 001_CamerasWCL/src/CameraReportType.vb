''' <summary>
''' Indicates Various type of reports.
''' </summary>
Public Enum CameraReportType
    ''' <summary>
    ''' The report type is not important.
    ''' </summary>
    All
    ''' <summary>
    ''' Indicates that this report comes from an activity.
    ''' </summary>
    Activity
    ''' <summary>
    ''' Indicates that this report comes from an error.
    ''' </summary>
    [Error]
End Enum
