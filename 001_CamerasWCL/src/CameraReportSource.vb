''' <summary>
''' Indicates the Source storing this type of report.
''' </summary>
Public Enum CameraReportSource
    ''' <summary>
    ''' The report source is not important.
    ''' </summary>
    All
    ''' <summary>
    ''' This report comes from the Camera informations Instance.
    ''' </summary>
    Infos
    ''' <summary>
    ''' This report comes from the Camera directory manager Instance
    ''' </summary>
    Directory
    ''' <summary>
    ''' This report comes from the Camera device Instance
    ''' </summary>
    Device
    ''' <summary>
    ''' This report comes from the Camera imaging manager Instance
    ''' </summary>
    Imaging
    ''' <summary>
    ''' This report comes from the Camera Recording manager Instance
    ''' </summary>
    Recording
    ''' <summary>
    ''' This report comes from the Camera Watching manager Instance
    ''' </summary>
    Watching
End Enum
