''' <summary>
''' Builds and exposes a per-camera folder tree on the first logical drive: CamerasPack, then a
''' folder from DatePath(Now), then the camera's id, which holds Reports, Images and Videos
''' subfolders. Every path property recomputes its path from the current time on each read and
''' passes it through CheckAndCreateFolder, so reads after the date changes point into the new day's
''' folders. The constructor stores the camera infos, runs CheckUpdate, and writes the infos file
''' plus empty report and note lists where those are absent. A camera rename rewrites the infos
''' file. Image and video lists split files by first letter into user (U), scheduler (S) and
''' detector (D) groups, and size properties delegate to FolderSize.
''' </summary>
Public Class CameraDirectory

#Region "Methods / fields"

    ''' <summary>
    ''' Takes the first drive root the system lists, such as C:\ on a typical Windows machine; an
    ''' empty drive array would make the index throw IndexOutOfRangeException.
    ''' </summary>
    Public Shared ReadOnly Property RootLocation As String
        Get
            Return IO.Directory.GetLogicalDrives(0)
        End Get
    End Property

    ''' <summary>
    ''' Each read recombines the path and ensures the CamerasPack folder exists, so the folder is
    ''' created on first access rather than at startup.
    ''' </summary>
    Public Shared ReadOnly Property PackLocation As String
        Get
            Return CheckAndCreateFolder(IO.Path.Combine(RootLocation, "CamerasPack"))
        End Get
    End Property

    ''' <summary>
    ''' Evaluated with Now on every read, so the dated part changes with the clock and no day is
    ''' cached.
    ''' </summary>
    Public Shared ReadOnly Property TodayPath As String
        Get
            Return IO.Path.Combine(PackLocation, DatePath(Now))
        End Get
    End Property

#End Region


#Region "Constructor"

    Public Sub New(infos As ICameraInfos)
        ' Must be assigned before CheckUpdate, which reads CameraId and InfosFilePath through this
        ' field.
        _CameraInfos = infos
        CheckUpdate()

        ' Writes empty report and note lists to today's files where they do not exist yet, so
        ' what was saved earlier today is kept.
        If Not IO.File.Exists(ReportsFilePath) Then PersistingUtilities.PersistData(New List(Of CameraReport), ReportsFilePath)
        If Not IO.File.Exists(NotesFilePath) Then PersistingUtilities.PersistData(New List(Of CameraNote), NotesFilePath)
        ' Unlike reports and notes, the infos file is overwritten on every construction so it
        ' matches the infos object passed in.
        PersistingUtilities.PersistData(_CameraInfos, InfosFilePath)

    End Sub

#End Region

#Region "Camera Infos"

    ''' <summary>
    ''' Declared WithEvents so the Handles clause below receives CameraRenamed; assigning another
    ''' object moves the subscription to it.
    ''' </summary>
    Private WithEvents _CameraInfos As ICameraInfos

    Private Sub _CameraInfos_CameraRenamed(sender As Object, e As CameraRenamedReport) Handles _CameraInfos.CameraRenamed

        ' InfosFilePath is resolved at event time from the current CameraId and date, so the file
        ' lands wherever those values point now.
        PersistingUtilities.PersistData(_CameraInfos, InfosFilePath)

    End Sub

#End Region

#Region "Camera Folder"

    'Folder Path
    Public ReadOnly Property CameraFolderPath As String
        Get
            ' Path shape is <drive>\CamerasPack\<DatePath>\<CameraId>; the folder is created if
            ' missing on every read, and the Reports, Images and Videos properties all build on
            ' it.
            Return CheckAndCreateFolder(IO.Path.Combine(TodayPath, _CameraInfos.CameraId))
        End Get
    End Property

    'Cam folders Path from type
    Default Public ReadOnly Property CameraFolderPathByType(type As CameraFolderType) As String
        Get
            ' Default property, so dir(CameraFolderType.ImagesFolder) returns the images path; any
            ' other enum value yields Nothing.
            Select Case type
                Case CameraFolderType.CameraFolder
                    Return CameraFolderPath
                Case CameraFolderType.ReportsFolder
                    Return ReportsFolderPath
                Case CameraFolderType.ImagesFolder
                    Return ImagesFolderPath
                Case CameraFolderType.VideoFolder
                    Return VideosFolderPath
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property

    'Folder Size
    Public ReadOnly Property CameraFolderSize As Long
        Get
            ' Reading the size also creates the folder if it does not exist yet, since
            ' CameraFolderPath is evaluated first.
            Return FolderSize(CameraFolderPath)
        End Get
    End Property
    Public ReadOnly Property CameraFolderSizeByType(type As CameraFolderType) As Long
        Get
            Select Case type
                Case CameraFolderType.CameraFolder
                    Return CameraFolderSize
                Case CameraFolderType.ReportsFolder
                    Return ReportsFolderSize
                Case CameraFolderType.ImagesFolder
                    Return ImagesFolderSize
                Case CameraFolderType.VideoFolder
                    Return VideosFolderSize
                Case Else
                    ' Unrecognized types return -1 instead of a size.
                    Return -1
            End Select
        End Get
    End Property

#End Region

#Region "Reports"

    'Folder Path
    Public ReadOnly Property ReportsFolderPath As String
        Get
            ' Reading this, or any of the three file paths below, creates both the camera folder
            ' and its Reports folder as a side effect.
            Return CheckAndCreateFolder(IO.Path.Combine(CameraFolderPath, "Reports"))
        End Get
    End Property

    'Folder Size
    Public ReadOnly Property ReportsFolderSize As Long
        Get
            Return FolderSize(ReportsFolderPath)
        End Get
    End Property

    'Files Location
    Public ReadOnly Property InfosFilePath As String
        Get
            ' Infos, notes and reports each have one fixed file name inside the dated Reports
            ' folder; their content format is decided by PersistingUtilities.
            Return IO.Path.Combine(ReportsFolderPath, "Infos.cif")
        End Get
    End Property
    Public ReadOnly Property NotesFilePath As String
        Get
            Return IO.Path.Combine(ReportsFolderPath, "Notes.cnf")
        End Get
    End Property
    Public ReadOnly Property ReportsFilePath As String
        Get
            Return IO.Path.Combine(ReportsFolderPath, "Reports.crf")
        End Get
    End Property

#End Region

#Region "Images"

    'Folder Path
    Public ReadOnly Property ImagesFolderPath As String
        Get
            Return CheckAndCreateFolder(IO.Path.Combine(CameraFolderPath, "Images"))
        End Get
    End Property

    'Folder Size
    Public ReadOnly Property ImagesFolderSize As Long
        Get
            Return FolderSize(ImagesFolderPath)
        End Get
    End Property

    'Images List 
    Public ReadOnly Property ImagesList As List(Of String)
        Get
            With New IO.DirectoryInfo(ImagesFolderPath)
                ' The extension test is exact and case-sensitive, so a file ending in .JPG is not
                ' listed; the folder is enumerated anew on each read.
                Return .EnumerateFiles.Where(Function(fi) fi.Extension = ".jpg").Select(Function(fi) fi.FullName).ToList
            End With
        End Get
    End Property
    'Images List Count
    Public ReadOnly Property ImagesListCount As Integer
        Get
            ' Counting rebuilds the whole list from disk each time.
            Return ImagesList.Count
        End Get
    End Property
    'Images List By Type
    Public ReadOnly Property ImagesListByType(type As CameraActorType) As List(Of String)
        Get
            Select Case type

                Case CameraActorType.All
                    Return ImagesList

                Case CameraActorType.User
                    Return ImagesListFromUser

                Case CameraActorType.Scheduler
                    Return ImagesListFromScheduler

                Case CameraActorType.Detector
                    Return ImagesListFromDetector

            End Select
            ' Reached for values outside the four cases; ImagesListCountByType then calls Count on
            ' Nothing and throws NullReferenceException.
            Return Nothing
        End Get
    End Property
    'Images List Count By Type
    Public ReadOnly Property ImagesListCountByType(type As CameraActorType) As Integer
        Get
            Return ImagesListByType(type).Count
        End Get
    End Property

    'User
    Public ReadOnly Property ImagesListFromUser As List(Of String)
        Get
            With New IO.DirectoryInfo(ImagesFolderPath)
                ' Keeps .jpg files whose name starts with "U" for user shots; the scheduler and
                ' detector lists below use "S" and "D" the same way, and StartsWith is
                ' case-sensitive.
                Return .EnumerateFiles.Where(Function(fi) fi.Name.StartsWith("U") And fi.Extension = ".jpg").Select(Function(fi) fi.FullName).ToList
            End With
        End Get
    End Property
    Public ReadOnly Property ImagesListFromUserCount As Integer
        Get
            Return ImagesListFromUser.Count
        End Get
    End Property
    'Scheduler
    Public ReadOnly Property ImagesListFromScheduler As List(Of String)
        Get
            With New IO.DirectoryInfo(ImagesFolderPath)
                Return .EnumerateFiles.Where(Function(fi) fi.Name.StartsWith("S") And fi.Extension = ".jpg").Select(Function(fi) fi.FullName).ToList
            End With
        End Get
    End Property
    Public ReadOnly Property ImagesListFromSchedulerCount As Integer
        Get
            Return ImagesListFromScheduler.Count
        End Get
    End Property
    'Detector
    Public ReadOnly Property ImagesListFromDetector As List(Of String)
        Get
            With New IO.DirectoryInfo(ImagesFolderPath)
                Return .EnumerateFiles.Where(Function(fi) fi.Name.StartsWith("D") And fi.Extension = ".jpg").Select(Function(fi) fi.FullName).ToList
            End With
        End Get
    End Property
    Public ReadOnly Property ImagesListFromDetectorCount As Integer
        Get
            Return ImagesListFromDetector.Count
        End Get
    End Property

#End Region

#Region "Videos"

    'Folder Path
    Public ReadOnly Property VideosFolderPath As String
        Get
            Return CheckAndCreateFolder(IO.Path.Combine(CameraFolderPath, "Videos"))
        End Get
    End Property

    'Folder Size
    Public ReadOnly Property VideosFolderSize As Long
        Get
            Return FolderSize(VideosFolderPath)
        End Get
    End Property

    'Video List
    Public ReadOnly Property VideosList As List(Of String)
        Get
            With New IO.DirectoryInfo(VideosFolderPath)
                ' Unlike the image list there is no extension filter: any file starting with U, S
                ' or D counts, so this list is the union of the three per-actor lists below.
                Return .EnumerateFiles.Where(Function(fi) IO.Path.GetFileName(fi.FullName).StartsWith("U") OrElse IO.Path.GetFileName(fi.FullName).StartsWith("S") OrElse IO.Path.GetFileName(fi.FullName).StartsWith("D")).Select(Function(fi) fi.FullName).ToList
            End With
        End Get
    End Property
    'Video List Count
    Public ReadOnly Property VideosListCount As Integer
        Get
            Return VideosList.Count
        End Get
    End Property
    'Video List By Type
    Public ReadOnly Property VideosListByType(type As CameraActorType) As List(Of String)
        Get
            Select Case type

                Case CameraActorType.All
                    Return VideosList

                Case CameraActorType.User
                    Return VideosListFromUser

                Case CameraActorType.Scheduler
                    Return VideosListFromScheduler

                Case CameraActorType.Detector
                    Return VideosListFromDetector

            End Select
            ' Values outside the four cases give Nothing, and VideosListCountByType then throws on
            ' Count.
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property VideosListCountByType(type As CameraActorType) As Integer
        Get
            Return VideosListByType(type).Count
        End Get
    End Property

    'User
    Public ReadOnly Property VideosListFromUser As List(Of String)
        Get
            With New IO.DirectoryInfo(VideosFolderPath)
                ' Matches by first letter only, so any file type beginning with "U" counts as a
                ' user video.
                Return .EnumerateFiles.Where(Function(fi) IO.Path.GetFileName(fi.FullName).StartsWith("U")).Select(Function(fi) fi.FullName).ToList
            End With
        End Get
    End Property
    Public ReadOnly Property VideosListFromUserCount As Integer
        Get
            Return VideosListFromUser.Count
        End Get
    End Property
    'Scheduler
    Public ReadOnly Property VideosListFromScheduler As List(Of String)
        Get
            With New IO.DirectoryInfo(VideosFolderPath)
                Return .EnumerateFiles.Where(Function(fi) IO.Path.GetFileName(fi.FullName).StartsWith("S")).Select(Function(fi) fi.FullName).ToList
            End With
        End Get
    End Property
    Public ReadOnly Property VideosListFromSchedulerCount As Integer
        Get
            Return VideosListFromScheduler.Count
        End Get
    End Property
    'Detector
    Public ReadOnly Property VideosListFromDetector As List(Of String)
        Get
            With New IO.DirectoryInfo(VideosFolderPath)
                Return .EnumerateFiles.Where(Function(fi) IO.Path.GetFileName(fi.FullName).StartsWith("D")).Select(Function(fi) fi.FullName).ToList
            End With
        End Get
    End Property
    Public ReadOnly Property VideosListFromDetectorCount As Integer
        Get
            Return VideosListFromDetector.Count
        End Get
    End Property

#End Region

#Region "Subs"

    ''' <summary>
    ''' Creates the camera folder and then its subfolders in parent-to-child order and rewrites the
    ''' infos file; calling it after the date changes sets up the new day's tree ahead of any save.
    ''' </summary>
    Public Sub CheckUpdate()
        CheckAndCreateFolder(IO.Path.Combine(TodayPath, _CameraInfos.CameraId))
        ' Evaluating InfosFilePath here already creates the Reports folder, so the next line finds
        ' it present.
        PersistingUtilities.PersistData(_CameraInfos, InfosFilePath)
        CheckAndCreateFolder(IO.Path.Combine(CameraFolderPath, "Reports"))
        CheckAndCreateFolder(IO.Path.Combine(CameraFolderPath, "Images"))
        CheckAndCreateFolder(IO.Path.Combine(CameraFolderPath, "Videos"))
    End Sub

#End Region

End Class
