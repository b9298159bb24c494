' Manages video recording for one camera through three separate recorders, one each for user
' requests, the periodic scheduler and the detector, all built over the device's single video
' source. Public calls and scheduler events all go through StartRecord, StopRecord and
' CancelRecord, which pick a recorder by actor type. For starts, StartRecord also builds a file
' path in the camera's videos folder. Each recorder's events are raised again as this class's
' Camera* events, tagged with the actor so listeners can tell the sources apart. Dispose disposes
' the scheduler first, then stops and releases every recorder.
Imports AForge.Video.DirectShow
Imports System.IO
Imports System.Drawing
Imports System.Threading.Thread
Imports System.ComponentModel
Imports AForge.Imaging
Imports AForge.Imaging.Filters
Imports AForge.Video
Imports AForge.Video.DirectShow.Internals
Imports System.Windows.Forms
Imports System.Timers
Imports System.Runtime
Imports ComponentFactory.Krypton.Toolkit
''' <summary>
''' Owners of an instance must call Dispose to stop and release its recorders and scheduler.
''' </summary>
Public Class CameraRecording
    Implements IDisposable
#Region "Fields"
    ''' <summary>
    ''' StartRecord checks this for Nothing and IsRunning before each start, and reads its frame
    ''' size and FPS at that moment, so a change in resolution or rate affects only later
    ''' recordings.
    ''' </summary>
    Dim _CamDevice As ICameraDevice
    ''' <summary>
    ''' The constructor hands this same source object to all three recorders, so they all record
    ''' from one stream.
    ''' </summary>
    Private WithEvents _VideoSource As IVideoSource
    ''' <summary>
    ''' Supplies VideosFolderPath, the folder every recording file path is combined with.
    ''' </summary>
    Dim _Directory As CameraDirectory
    ''' <summary>
    ''' Each of these four events is shared by the user, scheduler and detector recorders; the actor
    ''' type in the report tells which one raised it.
    ''' </summary>
    Public Event CameraRecordingStarted As EventHandler(Of CameraRecordingStartedReport)
    Public Event CameraRecordingNotStarted As EventHandler(Of CameraRecordingNotStartedReport)
    Public Event CameraRecordingFinished As EventHandler(Of CameraRecordingFinishedReport)
    Public Event CameraRecordingCanceled As EventHandler(Of CameraRecordingCanceledReport)
    ''' <summary>
    ''' These three only relay the periodic scheduler's own notifications, each with a fixed message
    ''' text.
    ''' </summary>
    Public Event CameraPeriodicRecordsScheduled As EventHandler(Of CameraActivityReport)
    Public Event CameraPeriodicRecordsStarted As EventHandler(Of CameraActivityReport)
    Public Event CameraPeriodicRecordsFinished As EventHandler(Of CameraActivityReport)
    Private _Codec As String = "xvid"
    ''' <summary>
    ''' -1 is both the default and the value Quality falls back to for any input outside 0 to 100.
    ''' </summary>
    Private _Quality As Integer = -1
#End Region

#Region "Constructor"

    Sub New(ByVal device As ICameraDevice, ByVal dir As CameraDirectory)
        _CamDevice = device
        _VideoSource = _CamDevice.VideoSource
        _Directory = dir
        ' One recorder per actor lets a user clip, a scheduled clip and a detector clip be
        ' started, stopped or canceled without affecting each other. The scheduler is only started
        ' by StartScheduledRecording.
        _UserRecorder = New VideoRecorder(_VideoSource)
        _SchedulerRecorder = New VideoRecorder(_VideoSource)
        _DetectorRecorder = New VideoRecorder(_VideoSource)
        _PSR = New PeriodicRecordsScheduler
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Accepts any string unchanged; the default is xvid.
    ''' </summary>
    Public Property Codec As String
        Get
            Return _Codec
        End Get
        Set(ByVal value As String)
            _Codec = value
        End Set
    End Property
    ''' <summary>
    ''' Veux recuperer ou initialiser la qualite du film video de bac en bac
    ''' </summary>
    ''' <value>entree entre 0 et 100 de la qualite et -1 pour usage du codec non compressé</value>
    ''' <returns>valeur actuelle affectee</returns>
    Public Property Quality As Integer
        Get
            Return _Quality
        End Get
        Set(ByVal value As Integer)
            ' Only values in the closed range 0 to 100 are kept. For example, 0 and 100 are stored
            ' as given, while 101 or -5 are stored as -1.
            If value >= 0 And value <= 100 Then
                _Quality = value
            Else
                _Quality = -1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each recorder is exposed read-only, so callers can inspect it but cannot replace it. Its
    ''' events are wired through WithEvents to the handlers below.
    ''' </summary>
    Private WithEvents _UserRecorder As VideoRecorder
    Public ReadOnly Property UserRecorder As VideoRecorder
        Get
            Return _UserRecorder
        End Get
    End Property
    Private WithEvents _SchedulerRecorder As VideoRecorder
    Public ReadOnly Property SchedulerRecorder As VideoRecorder
        Get
            Return _SchedulerRecorder
        End Get
    End Property
    Private WithEvents _DetectorRecorder As VideoRecorder
    Public ReadOnly Property DetectorRecorder As VideoRecorder
        Get
            Return _DetectorRecorder
        End Get
    End Property

    Private WithEvents _PSR As PeriodicRecordsScheduler
    Private Sub _PSR_PeriodicRecordsScheduled(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PSR.PeriodicRecordsScheduled
        RaiseEvent CameraPeriodicRecordsScheduled(Me, New CameraActivityReport(CameraReportSource.Recording, "Camera Periodic Records Scheduled"))
    End Sub
    Private Sub _PSR_PeriodicRecordsStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PSR.PeriodicRecordsStarted
        RaiseEvent CameraPeriodicRecordsStarted(Me, New CameraActivityReport(CameraReportSource.Recording, "Camera Periodic Records Started"))
    End Sub
    ''' <summary>
    ''' Each start request from the scheduler begins a scheduler recording with a zero duration and
    ''' an empty area, so StartRecord uses the VideoFileId name. That recording is ended by the
    ''' PeriodicRecordEndRequired handler below.
    ''' </summary>
    Private Sub _PSR_PeriodicRecordStartRequired(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PSR.PeriodicRecordStartRequired
        StartRecord(CameraActorType.Scheduler)
    End Sub
    Private Sub _PSR_PeriodicRecordEndRequired(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PSR.PeriodicRecordEndRequired
        StopRecord(CameraActorType.Scheduler)
    End Sub
    Private Sub _PSR_PeriodicRecordsFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PSR.PeriodicRecordsFinished
        RaiseEvent CameraPeriodicRecordsFinished(Me, New CameraActivityReport(CameraReportSource.Recording, "Camera Periodic Records Finished"))
    End Sub
    ''' <summary>
    ''' These state properties read the recorders and the scheduler directly, with no caching.
    ''' </summary>
    Public ReadOnly Property IsUserRecording As Boolean
        Get
            Return _UserRecorder.IsRecording
        End Get
    End Property
    Public ReadOnly Property IsSchedulingRecords As Boolean
        Get
            Return _PSR.IsScheduling
        End Get
    End Property
    Public ReadOnly Property IsSchedulerRecording As Boolean
        Get
            Return _SchedulerRecorder.IsRecording
        End Get
    End Property
    Public ReadOnly Property IsDetectorRecording As Boolean
        Get
            Return _DetectorRecorder.IsRecording
        End Get
    End Property


#End Region

#Region "Methodes Publiques"
    ''' <summary>
    ''' Omitted arguments arrive as TimeSpan.Zero and an empty Rectangle, and StartRecord treats the
    ''' empty rectangle as no area.
    ''' </summary>
    Public Sub StartRecording(Optional ByVal videotime As TimeSpan = Nothing,
                              Optional ByVal area As Rectangle = Nothing)
        StartRecord(CameraActorType.User, videotime, area)
    End Sub
    Public Sub CancelRecording()
        CancelRecord(CameraActorType.User)
    End Sub

    Public Sub StopRecording()
        StopRecord(CameraActorType.User)
    End Sub
    ''' <summary>
    ''' The arguments go to the scheduler unchanged; omitted startat and endat arrive as
    ''' TimeSpan.Zero, and the scheduler alone decides what these values mean.
    ''' </summary>
    Public Sub StartScheduledRecording(ByVal interval As TimeSpan,
                                            ByVal period As TimeSpan,
                                            Optional ByVal startat As TimeSpan = Nothing,
                                            Optional ByVal endat As TimeSpan = Nothing)
        _PSR.Start(interval, period, startat, endat)
    End Sub
    Public Sub StopScheduledRecording()
        ' A recording the scheduler already started is ended here first, rather than relying on
        ' the scheduler to send an end request when it stops.
        If _SchedulerRecorder.IsRecording Then
            StopRecord(CameraActorType.Scheduler)
        End If
        _PSR.Stop()
    End Sub

#End Region

#Region "Methodes Privees"
    ''' <summary>
    ''' Does nothing if the device is missing or not running: no recorder is called and no
    ''' CameraRecordingNotStarted event is raised. An actor value outside the three cases below is
    ''' also ignored.
    ''' </summary>
    Friend Sub StartRecord(ByVal actor As CameraActorType,
                           Optional ByVal videotime As TimeSpan = Nothing,
                           Optional ByVal area As Rectangle = Nothing)
        If _CamDevice IsNot Nothing Then
            If _CamDevice.IsRunning Then
                Dim myfile As String = ""
                ' Comparing with Nothing compares against the default Rectangle (0,0,0,0). So an
                ' area of (0,0,0,0) counts as none and uses VideoFileId, while (0,0,10,10) uses
                ' VideoAreaFileId.
                If area = Nothing Then
                    myfile = Path.Combine(_Directory.VideosFolderPath, VideoFileId(actor))
                Else
                    myfile = Path.Combine(_Directory.VideosFolderPath, VideoAreaFileId(actor, area))
                End If
                Select Case actor
                    Case Is = CameraActorType.User
                        ' Frame size and FPS are read from the device at this call, so each
                        ' recording uses the settings current at its start.
                        _UserRecorder.Record(myfile, _CamDevice.CurrentFrameSize, _CamDevice.FPS, videotime, area)
                    Case Is = CameraActorType.Scheduler
                        _SchedulerRecorder.Record(myfile, _CamDevice.CurrentFrameSize, _CamDevice.FPS, videotime, area)
                    Case Is = CameraActorType.Detector
                        _DetectorRecorder.Record(myfile, _CamDevice.CurrentFrameSize, _CamDevice.FPS, videotime, area)
                End Select

            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike StartRecord, this does not check the device state; it forwards to the chosen
    ''' recorder, and an unlisted actor is ignored.
    ''' </summary>
    Friend Sub CancelRecord(ByVal actor As CameraActorType)
        Select Case actor
            Case Is = CameraActorType.User
                _UserRecorder.Cancel()
            Case Is = CameraActorType.Scheduler
                _SchedulerRecorder.Cancel()
            Case Is = CameraActorType.Detector
                _DetectorRecorder.Cancel()
        End Select
    End Sub
    ''' <summary>
    ''' Stopping applies to whichever recorder the actor selects; the other two keep running.
    ''' </summary>
    Friend Sub StopRecord(ByVal actor As CameraActorType)
        Select Case actor
            Case Is = CameraActorType.User
                _UserRecorder.Stop()
            Case Is = CameraActorType.Scheduler
                _SchedulerRecorder.Stop()
            Case Is = CameraActorType.Detector
                _DetectorRecorder.Stop()
        End Select
    End Sub
    ''' <summary>
    ''' The user-recorder handlers differ from the scheduler and detector handlers only in the actor
    ''' type they put in the report.
    ''' </summary>
    Private Sub _UserRecorder_RecordingSarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _UserRecorder.RecordingSarted
        RaiseEvent CameraRecordingStarted(Me, New CameraRecordingStartedReport(CameraActorType.User))
    End Sub

    ''' <summary>
    ''' LastError is read from the recorder when the event arrives, so the report carries that
    ''' recorder's error at that moment.
    ''' </summary>
    Private Sub _UserRecorder_RecordingNotStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _UserRecorder.RecordingNotStarted
        RaiseEvent CameraRecordingNotStarted(Me, New CameraRecordingNotStartedReport(CameraActorType.User, _UserRecorder.LastError))
    End Sub

    Private Sub _UserRecorder_RecordingFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles _UserRecorder.RecordingFinished
        ' VideoFile is read as the event arrives, giving listeners the path of the file that just
        ' finished.
        RaiseEvent CameraRecordingFinished(Me, New CameraRecordingFinishedReport(CameraActorType.User, _UserRecorder.VideoFile))
    End Sub

    Private Sub _UserRecorder_RecordingCanceled(ByVal sender As Object, ByVal e As System.EventArgs) Handles _UserRecorder.RecordingCanceled
        RaiseEvent CameraRecordingCanceled(Me, New CameraRecordingCanceledReport(CameraActorType.User))
    End Sub

    ''' <summary>
    ''' Scheduler recordings are reported through the same four Camera events, tagged with the
    ''' Scheduler actor.
    ''' </summary>
    Private Sub _SchedulerRecorder_RecordingSarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SchedulerRecorder.RecordingSarted
        RaiseEvent CameraRecordingStarted(Me, New CameraRecordingStartedReport(CameraActorType.Scheduler))
    End Sub

    Private Sub _SchedulerRecorder_RecordingNotStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SchedulerRecorder.RecordingNotStarted
        RaiseEvent CameraRecordingNotStarted(Me, New CameraRecordingNotStartedReport(CameraActorType.Scheduler, _SchedulerRecorder.LastError))
    End Sub

    Private Sub _SchedulerRecorder_RecordingFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SchedulerRecorder.RecordingFinished
        RaiseEvent CameraRecordingFinished(Me, New CameraRecordingFinishedReport(CameraActorType.Scheduler, _SchedulerRecorder.VideoFile))
    End Sub

    Private Sub _SchedulerRecorder_RecordingCanceled(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SchedulerRecorder.RecordingCanceled
        RaiseEvent CameraRecordingCanceled(Me, New CameraRecordingCanceledReport(CameraActorType.Scheduler))
    End Sub

    ''' <summary>
    ''' Detector recordings are reported through the same four Camera events, tagged with the
    ''' Detector actor.
    ''' </summary>
    Private Sub _DetectorRecorder_RecordingSarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DetectorRecorder.RecordingSarted
        RaiseEvent CameraRecordingStarted(Me, New CameraRecordingStartedReport(CameraActorType.Detector))
    End Sub

    Private Sub _DetectorRecorder_RecordingNotStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DetectorRecorder.RecordingNotStarted
        RaiseEvent CameraRecordingNotStarted(Me, New CameraRecordingNotStartedReport(CameraActorType.Detector, _DetectorRecorder.LastError))
    End Sub

    Private Sub _DetectorRecorder_RecordingFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DetectorRecorder.RecordingFinished
        RaiseEvent CameraRecordingFinished(Me, New CameraRecordingFinishedReport(CameraActorType.Detector, _DetectorRecorder.VideoFile))
    End Sub

    Private Sub _DetectorRecorder_RecordingCanceled(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DetectorRecorder.RecordingCanceled
        RaiseEvent CameraRecordingCanceled(Me, New CameraRecordingCanceledReport(CameraActorType.Detector))
    End Sub
#End Region

#Region "Methodes Pour la destruction"
    Private disposedValue As Boolean ' Pour détecter les appels redondants

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The schedule ends first, so no scheduled start reaches a disposed recorder.
                ' Each recorder is stopped before it is disposed. Afterwards the fields are
                ' Nothing, so recording methods and the Is*Recording properties must not be called
                ' on a disposed instance.
                _PSR.Dispose()
                _UserRecorder.Stop()
                _UserRecorder.Dispose()
                _UserRecorder = Nothing
                _SchedulerRecorder.Stop()
                _SchedulerRecorder.Dispose()
                _SchedulerRecorder = Nothing
                _DetectorRecorder.Stop()
                _DetectorRecorder.Dispose()
                _DetectorRecorder = Nothing
            End If
        End If
        ' Set whether or not disposing is True, so any second call does nothing.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Code ajouté par Visual Basic pour implémenter correctement le modèle Pattern Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ne modifiez pas ce code. Placez le code de nettoyage dans Dispose(ByVal disposing As Boolean).
        Dispose(True)
        ' Tells the runtime not to finalize this instance, because its resources were already
        ' released above.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region

End Class
