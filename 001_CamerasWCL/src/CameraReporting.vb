' Collects report objects raised as events by six camera components into one list and keeps a
' second list of user notes, so both can be read, edited and saved together. The constructor
' stores the components in WithEvents fields, which attaches every Handles clause below, and loads
' both lists from file paths supplied by the directory component. Each handler appends its event
' argument unchanged, so the report list grows in the order the events arrive. The persist methods
' save on demand, and Dispose saves, detaches and empties everything. Because Dispose sets the
' lists and directory to Nothing, the persist, note and report members belong before Dispose.
Imports AForge.Video.DirectShow

Public Class CameraReporting
    Implements IDisposable


#Region "Variables, Properties (Of the cameras components)"


    ''' <summary>
    ''' Assigning a WithEvents field connects its Handles-clause handlers, and assigning Nothing
    ''' disconnects them, so these six fields decide which components feed the report list.
    ''' </summary>
    Private WithEvents _CInf As ICameraInfos
    Private WithEvents _CDev As ICameraDevice
    ''' <summary>
    ''' Besides raising no handled events here, the directory component supplies both file paths
    ''' used for loading, persisting and disposing, so it must not be Nothing when those run.
    ''' </summary>
    Private WithEvents _CD As CameraDirectory
    Private WithEvents _CI As CameraImaging
    Private WithEvents _CR As CameraRecording
    Private WithEvents _CW As CameraWatching

#End Region


#Region "Variables, Properties (Reports and Notes specific)"


    ' Variables to store all the reports and notes:
    Private _ReportsList As List(Of CameraReport)
    Private _NotesList As List(Of CameraNote)

    ' Properties to read the reports and notes:
    ReadOnly Property ReportsList As List(Of CameraReport)
        Get
            ' Returns the same list instance the class adds to, so a caller's changes are what
            ' gets persisted, and the caller sees it emptied on Dispose.
            Return _ReportsList
        End Get
    End Property
    ReadOnly Property NotesList As List(Of CameraNote)
        Get
            Return _NotesList
        End Get
    End Property

#End Region


#Region "New, Dispose, Methods"


    ' New:
    Public Sub New(ByVal inf As ICameraInfos,
                   ByVal dev As ICameraDevice,
                   ByVal dir As CameraDirectory,
                   ByVal img As CameraImaging,
                   ByVal rec As CameraRecording,
                   ByVal wat As CameraWatching)
        _CInf = inf
        _CDev = dev
        _CD = dir
        _CI = img
        _CR = rec
        _CW = wat

        ' Both lists start from today's report and note files, which the directory has made.
        _ReportsList = CType(PersistingUtilities.LoadData(_CD.ReportsFilePath), List(Of CameraReport))
        _NotesList = CType(PersistingUtilities.LoadData(_CD.NotesFilePath), List(Of CameraNote))
    End Sub


    ' Dispose:
    Private disposedValue As Boolean
    ''' <summary>
    ''' disposedValue makes a second call do nothing. With disposing False, nothing is saved or
    ''' released, and no finalizer is declared in this class.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                '' Dispose managed state (managed objects).

                ' Persist all:
                PersistingUtilities.PersistData(_ReportsList, _CD.ReportsFilePath)
                PersistingUtilities.PersistData(_NotesList, _CD.NotesFilePath)

                ' Detach from the components, so a report raised after this finds no Nothing list:
                _CInf = Nothing
                _CDev = Nothing
                _CD = Nothing
                _CI = Nothing
                _CR = Nothing
                _CW = Nothing

                ' Clear and nullify all variables:
                _ReportsList.Clear()
                _ReportsList = Nothing
                _NotesList.Clear()
                _NotesList = Nothing
            End If
        End If
        ' Set outside the inner If, so a call with disposing False also counts as disposed and a
        ' later Dispose(True) will then skip saving.
        disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' No finalizer is declared in this class, so this call only matters to a subclass that
        ' adds one.
        GC.SuppressFinalize(Me)
    End Sub


    ' Persist Reports and Notes:
    Public Sub PersistReports()
        ' Uses the same path the list was loaded from, so it can be called any number of times
        ' before Dispose, for example after a burst of reports.
        PersistingUtilities.PersistData(_ReportsList, _CD.ReportsFilePath)
    End Sub
    Public Sub PersistNotes()
        ' Saves notes independently of reports, so an edit to notes alone needs only this call.
        PersistingUtilities.PersistData(_NotesList, _CD.NotesFilePath)
    End Sub


    ' Add and Delete Notes:
    Public Sub AddNote(ByVal details As String,
                       Optional ByVal title As String = "")
        ' Add new CameraNote:
        _NotesList.Add(New CameraNote(details, title))
    End Sub
    Public Sub DeleteNote(ByVal index As Integer)
        ' Delete CameraNote:
        If (_NotesList.Count > 0) AndAlso (index >= 0) AndAlso (index <= _NotesList.Count - 1) Then _NotesList.RemoveAt(index)
    End Sub


#End Region


#Region "Event Handlers"


    ' CameraRenamed:
    Private Sub _CInf_CameraRenamed(sender As Object,
                                    e As CameraRenamedReport) Handles _CInf.CameraRenamed
        ' Every handler below follows this pattern. The report is stored as the event supplied it,
        ' with no filtering or merging, so an event raised twice gives two entries.
        _ReportsList.Add(e)
    End Sub


    ' CameraDevice:
    Private Sub _CDev_CameraAborted(sender As Object,
                                    e As CameraAbortedReport) Handles _CDev.CameraAborted
        ' The ten device handlers record aborts, starts, stops and restarts alike, including the
        ' in-progress and failed forms, each as its own entry.
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraNotRestarted(sender As Object,
                                         e As CameraNotRestartedReport) Handles _CDev.CameraNotRestarted
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraNotStarted(sender As Object,
                                       e As CameraNotStartedReport) Handles _CDev.CameraNotStarted
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraNotStopped(sender As Object,
                                       e As CameraNotStoppedReport) Handles _CDev.CameraNotStopped
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraRestarted(sender As Object,
                                      e As CameraRestartedReport) Handles _CDev.CameraRestarted
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraRestarting(sender As Object,
                                       e As CameraRestartingReport) Handles _CDev.CameraRestarting
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraStarted(sender As Object,
                                    e As CameraStartedReport) Handles _CDev.CameraStarted
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraStarting(sender As Object,
                                     e As CameraStartingReport) Handles _CDev.CameraStarting
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraStopped(sender As Object,
                                    e As CameraStoppedReport) Handles _CDev.CameraStopped
        _ReportsList.Add(e)
    End Sub
    Private Sub _CDev_CameraStopping(sender As Object,
                                     e As CameraStoppingReport) Handles _CDev.CameraStopping
        _ReportsList.Add(e)
    End Sub


    ' CameraImaging:
    Private Sub _CI_CameraDetectorImageNotSaved(sender As Object,
                                                e As CameraDetectorImageNotSavedReport) Handles _CI.CameraDetectorImageNotSaved
        ' Saved and not-saved outcomes for detector, scheduler and user images each have their own
        ' handler and report type.
        _ReportsList.Add(e)
    End Sub
    Private Sub _CI_CameraDetectorImageSaved(sender As Object,
                                             e As CameraDetectorImageSavedReport) Handles _CI.CameraDetectorImageSaved
        _ReportsList.Add(e)
    End Sub
    Private Sub _CI_CameraPeriodicShotsEnded(sender As Object,
                                             e As CameraActivityReport) Handles _CI.CameraPeriodicShotsEnded
        ' Both periodic-shot handlers receive the general CameraActivityReport type rather than a
        ' dedicated report type.
        _ReportsList.Add(e)
    End Sub
    Private Sub _CI_CameraPeriodicShotsStarted(sender As Object,
                                               e As CameraActivityReport) Handles _CI.CameraPeriodicShotsStarted
        _ReportsList.Add(e)
    End Sub
    Private Sub _CI_CameraSchedulerImageNotSaved(sender As Object,
                                                 e As CameraSchedulerImageNotSavedReport) Handles _CI.CameraSchedulerImageNotSaved
        _ReportsList.Add(e)
    End Sub
    Private Sub _CI_CameraSchedulerImageSaved(sender As Object,
                                              e As CameraSchedulerImageSavedReport) Handles _CI.CameraSchedulerImageSaved
        _ReportsList.Add(e)
    End Sub
    Private Sub _CI_CameraUserImageNotSaved(sender As Object,
                                            e As CameraUserImageNotSavedReport) Handles _CI.CameraUserImageNotSaved
        _ReportsList.Add(e)
    End Sub
    Private Sub _CI_CameraUserImageSaved(sender As Object,
                                         e As CameraUserImageSavedReport) Handles _CI.CameraUserImageSaved
        _ReportsList.Add(e)
    End Sub


    ' CameraRecording:
    Private Sub _CR_CameraPeriodicRecordsFinished(sender As Object,
                                                  e As CameraActivityReport) Handles _CR.CameraPeriodicRecordsFinished
        ' The three periodic-record handlers take CameraActivityReport as well, while the four
        ' recording handlers below use dedicated report types.
        _ReportsList.Add(e)
    End Sub
    Private Sub _CR_CameraPeriodicRecordsScheduled(sender As Object,
                                                   e As CameraActivityReport) Handles _CR.CameraPeriodicRecordsScheduled
        _ReportsList.Add(e)
    End Sub
    Private Sub _CR_CameraPeriodicRecordsStarted(sender As Object,
                                                 e As CameraActivityReport) Handles _CR.CameraPeriodicRecordsStarted
        _ReportsList.Add(e)
    End Sub

    Private Sub _CR_CameraRecordingCanceled(sender As Object,
                                            e As CameraRecordingCanceledReport) Handles _CR.CameraRecordingCanceled
        _ReportsList.Add(e)
    End Sub
    Private Sub _CR_CameraRecordingFinished(sender As Object,
                                            e As CameraRecordingFinishedReport) Handles _CR.CameraRecordingFinished
        _ReportsList.Add(e)
    End Sub
    Private Sub _CR_CameraRecordingNotStarted(sender As Object,
                                              e As CameraRecordingNotStartedReport) Handles _CR.CameraRecordingNotStarted
        _ReportsList.Add(e)
    End Sub
    Private Sub _CR_CameraRecordingStarted(sender As Object,
                                           e As CameraRecordingStartedReport) Handles _CR.CameraRecordingStarted
        _ReportsList.Add(e)
    End Sub

    ' CameraWatching:
    Private Sub _CW_CameraWatchingMotionAppeared(sender As Object,
                                                 e As CameraWatchingMotionAppearedReport) Handles _CW.CameraWatchingMotionAppeared
        ' The six watching handlers store motion appearing and disappearing, start and stop, and
        ' waiting and not waiting, in arrival order with the other components' reports.
        _ReportsList.Add(e)
    End Sub
    Private Sub _CW_CameraWatchingMotionDisappeared(sender As Object,
                                                    e As CameraWatchingMotionDisappearedReport) Handles _CW.CameraWatchingMotionDisappeared
        _ReportsList.Add(e)
    End Sub
    Private Sub _CW_CameraWatchingNotWaiting(sender As Object,
                                             e As CameraWatchingNotWaitingReport) Handles _CW.CameraWatchingNotWaiting
        _ReportsList.Add(e)
    End Sub
    Private Sub _CW_CameraWatchingStarted(sender As Object,
                                          e As CameraWatchingStartedReport) Handles _CW.CameraWatchingStarted
        _ReportsList.Add(e)
    End Sub
    Private Sub _CW_CameraWatchingStopped(sender As Object,
                                          e As CameraWatchingStoppedReport) Handles _CW.CameraWatchingStopped
        _ReportsList.Add(e)
    End Sub
    Private Sub _CW_CameraWatchingWaiting(sender As Object,
                                          e As CameraWatchingWaitingReport) Handles _CW.CameraWatchingWaiting
        ' The last handler; after Dispose, none of these run, because the WithEvents fields are
        ' Nothing.
        _ReportsList.Add(e)
    End Sub


#End Region


End Class
