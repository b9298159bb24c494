Imports System.Drawing

''' <summary>
''' Represents a programmable camera report, of generic type
''' </summary>
<Serializable>
Public Class CameraReport
    Inherits EventArgs

#Region "Constructors"
    ''' <summary>
    ''' Creates a new report
    ''' </summary>
    ''' <param name="type">The type of the report</param>
    ''' <param name="source">The source of the report ("Camera" or "Recording" or...)</param>
    ''' <param name="description">The description of the report</param>
    ''' <param name="data">Additionnal data corresponding to the report</param>
    ''' <remarks>This constructor allows the transmission of any additionnal data along with the report.
    ''' The existence or not of the additionnal data is thus dependant on the context</remarks>
    Public Sub New(ByVal type As CameraReportType, ByVal source As CameraReportSource, ByVal description As String, ByVal data As System.Runtime.Serialization.ISerializable)
        _Time = Now.TimeOfDay
        _Type = type
        _Source = source
        _Description = description
        _Data = data
    End Sub
#End Region

#Region "Attributes & Properties"
    Private _Time As TimeSpan
    ''' <summary>
    ''' Gets "date and time" at which the report was issued (or more exactely a part of it which is "only time"... no date) as a TimeSpan structure
    ''' </summary>
    ''' <returns>Exactely the time at which the report was issued (a TimeSpan)</returns>
    Public ReadOnly Property Time As TimeSpan
        Get
            Return _Time
        End Get
    End Property

    Private _Type As CameraReportType
    ''' <summary>
    ''' Gets the type of the report
    ''' </summary>
    ''' <returns>The type of the report</returns>
    Public ReadOnly Property Type As CameraReportType
        Get
            Return _Type
        End Get
    End Property

    Private _Source As CameraReportSource
    ''' <summary>
    ''' Gets the source of the report
    ''' </summary>
    ''' <returns>The source of the report</returns>
    Public ReadOnly Property Source As CameraReportSource
        Get
            Return _Source
        End Get
    End Property

    Private _Description As String
    ''' <summary>
    ''' Gets the description of the event
    ''' </summary>
    ''' <returns>The description of the event</returns>
    Public ReadOnly Property Description As String
        Get
            Return _Description
        End Get
    End Property

    Private _Data As Object
    ''' <summary>
    ''' Gets the additionnal data passed with the report
    ''' </summary>
    ''' <returns>The additionnal data passed with the report</returns>
    Public ReadOnly Property Data As Object
        Get
            Return _Data
        End Get
    End Property
#End Region
End Class

''' <summary>
''' Represents a camera activity report, that is a report concerning a camera task normally done, or something like that
''' </summary>
<Serializable>
Public Class CameraActivityReport
    Inherits CameraReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a normal camera activity
    ''' </summary>
    ''' <param name="source">The source component of the report</param>
    ''' <param name="description">The description of the report</param>
    Public Sub New(ByVal source As CameraReportSource, ByVal description As String)
        MyBase.New(CameraReportType.Activity, source, description, Nothing)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera error report, that is a report concerning a wrong behaviour of the camera during some activity somewhere
''' </summary>
<Serializable>
Public Class CameraErrorReport
    Inherits CameraReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a wrong camera activity
    ''' </summary>
    ''' <param name="source">The source component of the report</param>
    ''' <param name="description">The description of the report</param>
    ''' <param name="exc">The exception associated with the report</param>
    Public Sub New(ByVal source As CameraReportSource, ByVal description As String, ByVal exc As Exception)
        MyBase.New(CameraReportType.Error, source, description, exc)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera note, that is a simple free text associated with a time
''' </summary>
<Serializable>
Public Class CameraNote

#Region "Attributes & Properties"
    Private _Time As TimeSpan
    ''' <summary>
    ''' Gets "date and time" at which the note had been saved (or more exactely a part of it which is "only time"... no date) as a TimeSpan structure
    ''' </summary>
    ''' <returns>Exactely the time at which the note had been saved (a TimeSpan)</returns>
    Public ReadOnly Property Time As TimeSpan
        Get
            Return _Time
        End Get
    End Property

    Private _Title As String
    ''' <summary>
    ''' Gets or sets the note title
    ''' </summary>
    ''' <value>The title of the note as a String</value>
    ''' <returns>The title of the note</returns>
    Public Property Title As String
        Get
            Return _Title
        End Get
        Set(value As String)
            _Title = value
        End Set
    End Property

    Private _Details As String
    ''' <summary>
    ''' Gets or sets the details of the note
    ''' </summary>
    ''' <value>The details of the note as a String</value>
    ''' <returns>The details of the note</returns>
    Public Property Details As String
        Get
            Return _Details
        End Get
        Set(value As String)
            _Details = value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Initializes a new camera note given some required information
    ''' </summary>
    ''' <param name="details">The details of the note</param>
    ''' <param name="title">(Optional) The title of the note</param>
    ''' <remarks>Please note that if no title is specified (which means, a NULL, empty or only-white-spaces title), the default title will be assigned from the note Time</remarks>
    Public Sub New(ByVal details As String, Optional ByVal title As String = "")
        _Time = Now.TimeOfDay
        If String.IsNullOrWhiteSpace(title) Then
            _Title = _Time.NoteTitle
        Else
            _Title = title
        End If
        _Details = details
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning a renaming of the camera
''' </summary>
<Serializable>
Public Class CameraRenamedReport
    Inherits CameraActivityReport

#Region "Attributes & Properties"
    Private _NewName As String
    ''' <summary>
    ''' Gets the new name of the camera
    ''' </summary>
    ''' <returns>The new name assigned to the camera</returns>
    Public ReadOnly Property NewName As String
        Get
            Return _NewName
        End Get
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a renaming of the camera
    ''' </summary>
    ''' <param name="newname">The new name of the camera</param>
    Public Sub New(ByVal newname As String)
        MyBase.New(CameraReportSource.Infos, "Camera Renamed : " & newname)
        _NewName = newname
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the starting of the camera
''' </summary>
<Serializable>
Public Class CameraStartingReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from the starting of the camera device
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Device, "Camera Device Starting...")
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the successful starting of the camera
''' </summary>
<Serializable>
Public Class CameraStartedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful starting of the camera
    ''' </summary>
    ''' <param name="framesize">The size of the frame generated by the camera</param>
    Public Sub New(ByVal framesize As Size)
        MyBase.New(CameraReportSource.Device, $"Camera Device Started : {framesize.FrameSizeString}")
    End Sub
#End Region

End Class

''' <summary>
''' Represents a camera error report concerning the starting of the camera when it fails
''' </summary>
<Serializable>
Public Class CameraNotStartedReport
    Inherits CameraErrorReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a Starting error
    ''' </summary>
    Public Sub New(ByVal exc As Exception)
        MyBase.New(CameraReportSource.Device, $"Camera Device Not Started : {exc.Message}", exc)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the restarting of the camera because the resolution the camera had been changed and have to be restarted
''' </summary>
<Serializable>
Public Class CameraRestartingReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a restarting of the camera device trying to change the device resolution
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Device, "Camera Device Restarting...")
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the successful restarting of the camera
''' </summary>
<Serializable>
Public Class CameraRestartedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful restarting of the camera
    ''' </summary>
    ''' <param name="framesize">The size of the frame generated by the camera</param>
    Public Sub New(ByVal framesize As Size)
        MyBase.New(CameraReportSource.Device, $"Camera Device Restarted : {framesize.FrameSizeString}")
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera error report concerning the failed restarting of the camera
''' </summary>
<Serializable>
Public Class CameraNotRestartedReport
    Inherits CameraErrorReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a failed Restarting of the camera
    ''' </summary>
    Public Sub New(ByVal exc As Exception)
        MyBase.New(CameraReportSource.Device, $"Camera Device Not Restarted : {exc.Message}", exc)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the stopping of the camera
''' </summary>
<Serializable>
Public Class CameraStoppingReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a Stopping of the camera
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Device, "Camera Device Stopping...")
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the successful stoping of the camera
''' </summary>
<Serializable>
Public Class CameraStoppedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful stopping of the camera
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Device, "Camera Device Stopped")
    End Sub
#End Region

End Class

''' <summary>
''' Represents a camera error report concerning the failed stopping of the camera
''' </summary>
<Serializable>
Public Class CameraNotStoppedReport
    Inherits CameraErrorReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a failed Stopping of the camera
    ''' </summary>
    Public Sub New(ByVal exc As Exception)
        MyBase.New(CameraReportSource.Device, $"Camera Device Not Stopped : {exc.Message}", exc)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera error report concerning the aborting of the camera device due to a too long period of no image received
''' </summary>
<Serializable>
Public Class CameraAbortedReport
    Inherits CameraErrorReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a device Aborting
    ''' </summary>
    Public Sub New(ByVal exc As Exception)
        MyBase.New(CameraReportSource.Device, $"Camera Device Aborted : {exc.Message}", exc)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the successful saving of an image taken by the user
''' </summary>
<Serializable>
Public Class CameraUserImageSavedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful user image savings
    ''' </summary>
    ''' <param name="imagefile">The full path to the image file successfully saved</param>
    Public Sub New(ByVal imagefile As String)
        MyBase.New(CameraReportSource.Imaging, $"Camera User Image Saved : {IO.Path.GetFileName(imagefile)}")
        _ImageFile = imagefile
    End Sub
#End Region

#Region "Attributes & Properties"
    Private _ImageFile As String
    ''' <summary>
    ''' Gets the image file saved by the camera, with the long path
    ''' </summary>
    ''' <returns>The full path to the image file successfully saved</returns>
    Public ReadOnly Property ImageFile As String
        Get
            Return _ImageFile
        End Get
    End Property
#End Region

End Class

''' <summary>
''' Represents a camera activity report concerning the successful saving of an image taken by the scheduler
''' </summary>
<Serializable>
Public Class CameraSchedulerImageSavedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful scheduler image savings
    ''' </summary>
    ''' <param name="imagefile">The full path to the image file successfully saved</param>
    Public Sub New(ByVal imagefile As String)
        MyBase.New(CameraReportSource.Imaging, $"Camera Scheduler Image Saved : {IO.Path.GetFileName(imagefile)}")
        _ImageFile = imagefile
    End Sub
#End Region

#Region "Attributes & Properties"
    Private _ImageFile As String
    ''' <summary>
    ''' Gets the image file saved by the camera, with the long path
    ''' </summary>
    ''' <returns>The full path to the image file successfully saved</returns>
    Public ReadOnly Property ImageFile As String
        Get
            Return _ImageFile
        End Get
    End Property
#End Region

End Class

''' <summary>
''' Represents a camera activity report concerning the successful saving of an image taken by the detector
''' </summary>
<Serializable>
Public Class CameraDetectorImageSavedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful detector image savings
    ''' </summary>
    ''' <param name="imagefile">The full path to the image file successfully saved</param>
    Public Sub New(ByVal imagefile As String)
        MyBase.New(CameraReportSource.Imaging, $"Camera Detector Image Saved : {IO.Path.GetFileName(imagefile)}")
        _ImageFile = imagefile
    End Sub
#End Region

#Region "Attributes & Properties"
    Private _ImageFile As String
    ''' <summary>
    ''' Gets the image file saved by the camera, with the long path
    ''' </summary>
    ''' <returns>The full path to the image file successfully saved</returns>
    Public ReadOnly Property ImageFile As String
        Get
            Return _ImageFile
        End Get
    End Property
#End Region

End Class

''' <summary>
''' Represents a camera error report concerning the failed saving of an image taken by the user
''' </summary>
<Serializable>
Public Class CameraUserImageNotSavedReport
    Inherits CameraErrorReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a failed user image savings
    ''' </summary>
    Public Sub New(ByVal exc As Exception)
        MyBase.New(CameraReportSource.Imaging, $"Camera User Image Not Saved : {exc.Message}", exc)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera error report concerning the failed saving of an image taken by the scheduler
''' </summary>
<Serializable>
Public Class CameraSchedulerImageNotSavedReport
    Inherits CameraErrorReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a failed scheduler image savings
    ''' </summary>
    Public Sub New(ByVal exc As Exception)
        MyBase.New(CameraReportSource.Imaging, $"Camera Scheduler Image Not Saved : {exc.Message}", exc)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera error report concerning the failed saving of an image taken by the detector
''' </summary>
<Serializable>
Public Class CameraDetectorImageNotSavedReport
    Inherits CameraErrorReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a failed detector image savings
    ''' </summary>
    Public Sub New(ByVal exc As Exception)
        MyBase.New(CameraReportSource.Imaging, $"Camera Detector Image Not Saved : {exc.Message}", exc)
    End Sub
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the successful starting of a recording
''' </summary>
<Serializable>
Public Class CameraRecordingStartedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful recording starting
    ''' </summary>
    ''' <param name="actor">The actor responsible of the recording other than Scheduler</param>
    Public Sub New(ByVal actor As CameraActorType)
        MyBase.New(CameraReportSource.Recording, $"{actor} Video Recording Started")
        _Actor = actor
    End Sub
#End Region

#Region "Attributes & Properties"
    Private _Actor As CameraActorType
    ''' <summary>
    ''' Gets the actor responsible of the recording other than Scheduler
    ''' </summary>
    ''' <returns>The actor responsible of the recording other than Scheduler</returns>
    Public ReadOnly Property Actor As CameraActorType
        Get
            Return _Actor
        End Get
    End Property
#End Region
End Class

''' <summary>
''' Represents a camera error report concerning the failed starting of a recording
''' </summary>
<Serializable>
Public Class CameraRecordingNotStartedReport
    Inherits CameraErrorReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera error report, resulting from a failed video recording starting
    ''' </summary>
    ''' <param name="actor">The actor responsible of the recording other than Scheduler</param>
    ''' <param name="exc">The exception which was thrown when the recording tried to start</param>
    Public Sub New(ByVal actor As CameraActorType, ByVal exc As Exception)
        MyBase.New(CameraReportSource.Recording, $"{actor} Video Recording Not Started : {exc.Message}", exc)
        _Actor = actor
    End Sub
#End Region

#Region "Attributes & Properties"
    Private _Actor As CameraActorType
    ''' <summary>
    ''' Gets the actor responsible of the recording other than Scheduler
    ''' </summary>
    ''' <returns>The actor responsible of the recording other than Scheduler</returns>
    Public ReadOnly Property Actor As CameraActorType
        Get
            Return _Actor
        End Get
    End Property
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the successful finishing of a recording
''' </summary>
<Serializable>
Public Class CameraRecordingFinishedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful recording finishing
    ''' </summary>
    ''' <param name="actor">The actor responsible of the recording other than Scheduler</param>
    ''' <param name="videopath">The full path of the video file recorded</param>
    Public Sub New(ByVal actor As CameraActorType, ByVal videopath As String)
        MyBase.New(CameraReportSource.Recording, $"{actor} Video Recording Finished ({IO.Path.GetFileName(videopath)})")
        _Actor = actor
        _VideoPath = videopath
    End Sub
#End Region

#Region "Attributes & Properties"
    Private _Actor As CameraActorType
    ''' <summary>
    ''' Gets the actor responsible of the recording other than Scheduler
    ''' </summary>
    ''' <returns>The actor responsible of the recording other than Scheduler</returns>
    Public ReadOnly Property Actor As CameraActorType
        Get
            Return _Actor
        End Get
    End Property

    Private _VideoPath As String
    ''' <summary>
    ''' Gets the full path of the video file recorded
    ''' </summary>
    ''' <returns>The full path of the video file recorded</returns>
    Public ReadOnly Property VideoPath As String
        Get
            Return _VideoPath
        End Get
    End Property
#End Region
End Class

''' <summary>
''' Represents a camera activity report concerning the successful canceling of a recording finishing
''' </summary>
<Serializable>
Public Class CameraRecordingCanceledReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from a successful recording canceling
    ''' </summary>
    ''' <param name="actor">The actor responsible of the recording other than Scheduler</param>
    Public Sub New(ByVal actor As CameraActorType)
        MyBase.New(CameraReportSource.Recording, $"{actor} Video Recording Canceled")
        _Actor = actor
    End Sub
#End Region

#Region "Attributes & Properties"
    Private _Actor As CameraActorType
    ''' <summary>
    ''' Gets the actor responsible of the recording other than Scheduler
    ''' </summary>
    ''' <returns>The actor responsible of the recording other than Scheduler</returns>
    Public ReadOnly Property Actor As CameraActorType
        Get
            Return _Actor
        End Get
    End Property
#End Region
End Class

''' <summary>
''' Represents a camera watching report concerning the normal entering of the WaitForIt status
''' </summary>
<Serializable>
Public Class CameraWatchingWaitingReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from the normal entering of the WaitForIt status
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Watching, "Camera Watching Waiting")
    End Sub
#End Region

End Class

''' <summary>
''' Represents a camera watching report concerning the normal exiting of the WaitForIt status
''' </summary>
<Serializable>
Public Class CameraWatchingNotWaitingReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from the normal exiting of the WaitForIt status
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Watching, "Camera Watching Not Waiting")
    End Sub
#End Region

End Class

''' <summary>
''' Represents a camera watching report concerning the normal starting of the watching
''' </summary>
<Serializable>
Public Class CameraWatchingStartedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from the normal starting of the watching
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Watching, "Camera Watching Started")
    End Sub
#End Region

End Class

''' <summary>
''' Represents a camera watching report concerning the normal stopping of the watching
''' </summary>
<Serializable>
Public Class CameraWatchingStoppedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from the normal stopping of the watching
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Watching, "Camera Watching Stopped")
    End Sub
#End Region

End Class

''' <summary>
''' Represents a camera watching report concerning the normal appearing of motion
''' </summary>
<Serializable>
Public Class CameraWatchingMotionAppearedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from the normal appearing of motion
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Watching, "Camera Watching Motion Appeared")
    End Sub
#End Region

End Class

''' <summary>
''' Represents a camera watching report concerning the normal disappearing of motion
''' </summary>
<Serializable>
Public Class CameraWatchingMotionDisappearedReport
    Inherits CameraActivityReport

#Region "Constructors"
    ''' <summary>
    ''' Creates a new camera activity report, resulting from the normal disappearing of motion
    ''' </summary>
    Public Sub New()
        MyBase.New(CameraReportSource.Watching, "Camera Watching Motion Disppeared")
    End Sub
#End Region

End Class
