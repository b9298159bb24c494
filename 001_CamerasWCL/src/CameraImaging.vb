''' <summary>
''' Saves camera frames as JPEG files into a CameraDirectory's images folder for three actors: the
''' user, a periodic scheduler and a detector. Each save checks that the device is running, takes
''' CurrentFrame, writes either the full frame or a cropped rectangle, and reports the path or the
''' caught exception through a per-actor pair of events; when the device is stopped nothing is saved
''' and no event fires. An owned PeriodicShotsScheduler drives scheduler shots through its events,
''' one when scheduling starts and one per required shot. Dispose sets the scheduler field to
''' Nothing, so IsSchedulingShots and the start and stop calls fail afterwards.
''' </summary>
Public Class CameraImaging
    Implements IDisposable

#Region "Fields / props / methods / ctor"

    'Variables
    Private _CamDevice As ICameraDevice

    ''' <summary>
    ''' The images folder is resolved through this directory on each save, so every file goes to the
    ''' folder of the date it is saved on.
    ''' </summary>
    Private _CamDirectory As CameraDirectory

    'Public devices
    Public ReadOnly Property IsSchedulingShots As Boolean
        Get
            Return _PeriodicShotsScheduler.IsScheduling
        End Get
    End Property

    'Constructor
    Public Sub New(cameradevice As ICameraDevice, cameradirectory As CameraDirectory)

        _CamDevice = cameradevice
        _CamDirectory = cameradirectory

        ' Created and owned here; because the field is WithEvents, assigning it wires the handlers
        ' in the Periodic Shots region.
        _PeriodicShotsScheduler = New PeriodicShotsScheduler

    End Sub

#Region "Public Devices"

    ''' <summary>
    ''' Public shots always count as user shots; the overload taking an area saves a cropped frame.
    ''' </summary>
    Public Sub TakeAShot()
        SaveUserImage()
    End Sub
    Public Sub TakeAShot(area As Rectangle)
        SaveUserImage(area)
    End Sub

    ''' <summary>
    ''' Omitted startat and endat arrive as TimeSpan.Zero, and PeriodicShotsScheduler.Start decides
    ''' what a zero bound means.
    ''' </summary>
    Public Sub StartPeriodicShots(period As TimeSpan, Optional startat As TimeSpan = Nothing, Optional endat As TimeSpan = Nothing)
        _PeriodicShotsScheduler.Start(period, startat, endat)
    End Sub
    Public Sub StopPeriodicShots()
        _PeriodicShotsScheduler.Stop()
    End Sub

#End Region

#End Region

#Region "Pictures utilities"

#Region "Save full frame"

    Friend Sub SaveUserImage()

        ' A stopped device is skipped silently, with no saved or not-saved event.
        If _CamDevice.IsRunning Then

            Try

                Dim fullpath As String = IO.Path.Combine(_CamDirectory.ImagesFolderPath, ImageFileId(CameraActorType.User))
                ' The device hands out a copy of its frame, released once saved.
                Using frame As Bitmap = _CamDevice.CurrentFrame
                    frame.Save(fullpath, Drawing.Imaging.ImageFormat.Jpeg)
                End Using
                ' Raised only after the file is written and the frame released, so listeners can
                ' open the file at once.
                RaiseEvent CameraUserImageSaved(Me, New CameraUserImageSavedReport(fullpath))

            Catch ex As Exception

                ' Any exception from naming, frame access or saving is caught and carried in the
                ' report instead of propagating to the caller.
                RaiseEvent CameraUserImageNotSaved(Me, New CameraUserImageNotSavedReport(ex))

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Same flow as the user save, but with the Scheduler file id and the scheduler events;
    ''' PeriodicShotsScheduler events call it.
    ''' </summary>
    Friend Sub SaveSchedulerImage()

        If _CamDevice.IsRunning Then

            Try

                Dim fullpath As String = IO.Path.Combine(_CamDirectory.ImagesFolderPath, ImageFileId(CameraActorType.Scheduler))
                ' The device hands out a copy of its frame, released once saved.
                Using frame As Bitmap = _CamDevice.CurrentFrame
                    frame.Save(fullpath, Drawing.Imaging.ImageFormat.Jpeg)
                End Using
                RaiseEvent CameraSchedulerImageSaved(Me, New CameraSchedulerImageSavedReport(fullpath))

            Catch ex As Exception

                RaiseEvent CameraSchedulerImageNotSaved(Me, New CameraSchedulerImageNotSavedReport(ex))

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Same flow again with the Detector file id and detector events.
    ''' </summary>
    Friend Sub SaveDetectorImage()

        If _CamDevice.IsRunning Then

            Try

                Dim fullpath As String = IO.Path.Combine(_CamDirectory.ImagesFolderPath, ImageFileId(CameraActorType.Detector))
                ' The device hands out a copy of its frame, released once saved.
                Using frame As Bitmap = _CamDevice.CurrentFrame
                    frame.Save(fullpath, Drawing.Imaging.ImageFormat.Jpeg)
                End Using
                RaiseEvent CameraDetectorImageSaved(Me, New CameraDetectorImageSavedReport(fullpath))

            Catch ex As Exception

                RaiseEvent CameraDetectorImageNotSaved(Me, New CameraDetectorImageNotSavedReport(ex))

            End Try

        End If

    End Sub

#End Region

#Region "Saving part of frame"

    ''' <summary>
    ''' The crop overloads take the same path as full-frame saves, but the file name from
    ''' ImageAreaFileId also receives the area.
    ''' </summary>
    Friend Sub SaveUserImage(area As Rectangle)

        If _CamDevice.IsRunning Then

            Try

                Dim fullpath As String = IO.Path.Combine(_CamDirectory.ImagesFolderPath, ImageAreaFileId(CameraActorType.User, area))
                Dim frame As Bitmap = _CamDevice.CurrentFrame
                ' Clone keeps the source pixel format and throws when area falls outside the
                ' frame, which ends in the not-saved event below.
                Dim imgcrop As Bitmap = frame.Clone(area, frame.PixelFormat)
                imgcrop.Save(fullpath, Drawing.Imaging.ImageFormat.Jpeg)
                imgcrop.Dispose()
                frame.Dispose()
                RaiseEvent CameraUserImageSaved(Me, New CameraUserImageSavedReport(fullpath))

            Catch ex As Exception

                RaiseEvent CameraUserImageNotSaved(Me, New CameraUserImageNotSavedReport(ex))

            End Try

        End If

    End Sub
    Friend Sub SaveSchedulerImage(area As Rectangle)

        If _CamDevice.IsRunning Then

            Try

                Dim fullpath As String = IO.Path.Combine(_CamDirectory.ImagesFolderPath, ImageAreaFileId(CameraActorType.Scheduler, area))
                Dim frame As Bitmap = _CamDevice.CurrentFrame
                Dim imgcrop As Bitmap = frame.Clone(area, frame.PixelFormat)
                imgcrop.Save(fullpath, Drawing.Imaging.ImageFormat.Jpeg)
                imgcrop.Dispose()
                frame.Dispose()
                RaiseEvent CameraSchedulerImageSaved(Me, New CameraSchedulerImageSavedReport(fullpath))

            Catch ex As Exception

                RaiseEvent CameraSchedulerImageNotSaved(Me, New CameraSchedulerImageNotSavedReport(ex))

            End Try

        End If

    End Sub
    Friend Sub SaveDetectorImage(area As Rectangle)

        If _CamDevice.IsRunning Then

            Try

                Dim fullpath As String = IO.Path.Combine(_CamDirectory.ImagesFolderPath, ImageAreaFileId(CameraActorType.Detector, area))
                Dim frame As Bitmap = _CamDevice.CurrentFrame
                Dim imgcrop As Bitmap = frame.Clone(area, frame.PixelFormat)
                imgcrop.Save(fullpath, Drawing.Imaging.ImageFormat.Jpeg)
                imgcrop.Dispose()
                frame.Dispose()
                RaiseEvent CameraDetectorImageSaved(Me, New CameraDetectorImageSavedReport(fullpath))

            Catch ex As Exception

                RaiseEvent CameraDetectorImageNotSaved(Me, New CameraDetectorImageNotSavedReport(ex))

            End Try

        End If

    End Sub

#End Region

#End Region

#Region "Periodic Shots"

    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive the scheduler's events without explicit
    ''' AddHandler calls.
    ''' </summary>
    Private WithEvents _PeriodicShotsScheduler As PeriodicShotsScheduler

    Private Sub _PeriodicShotsScheduler_PeriodicShotsStarted(sender As Object, e As System.EventArgs) Handles _PeriodicShotsScheduler.PeriodicShotsStarted

        ' The start report is raised before the first shot is taken, so listeners see it ahead of
        ' that shot's saved or not-saved event.
        RaiseEvent CameraPeriodicShotsStarted(Me, New CameraActivityReport(CameraReportSource.Imaging, "Scheduler Periodic Shots Started"))
        SaveSchedulerImage()

    End Sub
    ''' <summary>
    ''' Each required tick saves a full frame; a stopped device makes the tick a no-op.
    ''' </summary>
    Private Sub _PeriodicShotsScheduler_PeriodicShotRequired(sender As Object, e As System.EventArgs) Handles _PeriodicShotsScheduler.PeriodicShotRequired

        SaveSchedulerImage()

    End Sub
    Private Sub _PeriodicShotsScheduler_PeriodicShotsEnded(sender As Object, e As System.EventArgs) Handles _PeriodicShotsScheduler.PeriodicShotsEnded

        ' Only reports the end; no final shot is taken.
        RaiseEvent CameraPeriodicShotsEnded(Me, New CameraActivityReport(CameraReportSource.Imaging, "Scheduler Periodic Shots Ended"))

    End Sub

#End Region

#Region "Reporting"

    'User
    Public Event CameraUserImageSaved As EventHandler(Of CameraUserImageSavedReport)
    'Scheduler
    Public Event CameraSchedulerImageSaved As EventHandler(Of CameraSchedulerImageSavedReport)
    'Detector
    Public Event CameraDetectorImageSaved As EventHandler(Of CameraDetectorImageSavedReport)

    'Not saved
    'User
    Public Event CameraUserImageNotSaved As EventHandler(Of CameraUserImageNotSavedReport)
    'Scheduler
    Public Event CameraSchedulerImageNotSaved As EventHandler(Of CameraSchedulerImageNotSavedReport)
    'Detector
    Public Event CameraDetectorImageNotSaved As EventHandler(Of CameraDetectorImageNotSavedReport)

    'Scheduling
    Public Event CameraPeriodicShotsStarted As EventHandler(Of CameraActivityReport)
    Public Event CameraPeriodicShotsEnded As EventHandler(Of CameraActivityReport)

#End Region

#Region " IDisposable Support "

    ''' <summary>
    ''' Guards against disposing the scheduler twice.
    ''' </summary>
    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                _PeriodicShotsScheduler.Dispose()
                _PeriodicShotsScheduler = Nothing
            End If
        End If
        ' Set even when disposing is False, so a later Dispose(True) no longer releases the
        ' scheduler.
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Suppressed although no finalizer is declared here, so a derived class that adds one is
        ' not finalized after explicit disposal.
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
