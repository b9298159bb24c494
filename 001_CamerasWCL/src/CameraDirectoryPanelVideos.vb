' Lists the selected camera's video files, lets the user refresh or filter them by actor type, and
' can open the folder, play a video or export a copy. Setting SelectedCamera rebuilds the list.
' Each rebuild asks the directory to CheckUpdate, replaces _CurrentVideosList, fills the list box
' with bare file names in the same order, and selects the first entry. A selection change maps the
' list box index back into _CurrentVideosList, stores that full path in _CurrentVideoPath and
' passes it to CAB, so the two lists must stay index-aligned.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Public Class CameraDirectoryPanelVideos

    Private _SelectedCamera As Camera
    Private _CurrentVideoPath As String
    ''' <summary>
    ''' Holds full paths in the same order as the list box items, because the selected index is used
    ''' directly as an index into this list.
    ''' </summary>
    Private _CurrentVideosList As List(Of String)

#Region "Public API"
    Public Property SelectedCamera As Camera
        Set(value As Camera)
            _SelectedCamera = value
            ' Assigning Nothing disables the whole panel and leaves the old items in place.
            UpdateVideosList()

        End Set
        Get
            Return _SelectedCamera
        End Get
    End Property

    Public Sub UpdateVideosList()

        UseWaitCursor = True
        SuspendLayout()

        If Not IsNothing(_SelectedCamera) Then
            Enabled = True
            _SelectedCamera.Directory.CheckUpdate()
            VideosList_KLB.Items.Clear()
            If Not IsNothing(_CurrentVideosList) Then
                _CurrentVideosList.Clear()
            End If
            ' The filter label is reset here because this path always shows the unfiltered list.
            HeaderTSB_FilterVideos.Text = "All Videos"
            ' The sort uses only the file name, in descending order, while the full path is kept
            ' for opening and exporting.
            _CurrentVideosList = (From imp As String In _SelectedCamera.Directory.VideosList Order By Path.GetFileName(imp) Descending Select imp).ToList
            For Each VideoPath As String In _CurrentVideosList
                VideosList_KLB.Items.Add(Path.GetFileName(VideoPath))
            Next
            ' The header shows the number of videos, followed by the folder size text.
            HeaderTSL_VideosCount.Text = String.Format("{0} - {1}", _CurrentVideosList.Count, _SelectedCamera.Directory.VideosFolderSize.SizeString(2))

            If _CurrentVideosList.Count > 0 Then
                SelectFirstItem()
            End If
        Else
            Enabled = False
        End If

        ResumeLayout()
        UseWaitCursor = False

    End Sub

    Public Sub UpdateFilterVideosList(actor As CameraActorType)

        UseWaitCursor = True
        SuspendLayout()

        If Not IsNothing(_SelectedCamera) Then
            Enabled = True
            _SelectedCamera.Directory.CheckUpdate()
            VideosList_KLB.Items.Clear()
            If Not IsNothing(_CurrentVideosList) Then
                _CurrentVideosList.Clear()
            End If
            ' This uses the same steps as UpdateVideosList, but the source list is filtered by
            ' actor. The filter label is not set here; the menu handlers set it before calling.
            _CurrentVideosList = (From imp As String In _SelectedCamera.Directory.VideosListByType(actor) Order By Path.GetFileName(imp) Descending Select imp).ToList
            For Each VideoPath As String In _CurrentVideosList
                VideosList_KLB.Items.Add(Path.GetFileName(VideoPath))
            Next
            ' The header shows shown/total, so with 3 of 10 videos matching it reads "3/10 - "
            ' followed by the size.
            HeaderTSL_VideosCount.Text = String.Format("{0}/{1} - {2}", _CurrentVideosList.Count, _SelectedCamera.Directory.VideosListCount, _SelectedCamera.Directory.VideosFolderSize.SizeString(2))

            If _CurrentVideosList.Count > 0 Then
                SelectFirstItem()
            End If
        Else
            Enabled = False
        End If

        ResumeLayout()
        UseWaitCursor = False

    End Sub

#End Region

#Region "Handlers"

    Private Sub HeaderTSB_Update_Click(sender As System.Object, e As System.EventArgs) Handles HeaderTSB_Update.Click
        UpdateVideosList()

    End Sub

    Private Sub HeaderTSB_Open_Click(sender As System.Object, e As System.EventArgs) Handles HeaderTSB_Open.Click
        ' Starts the shell's default handler for the camera's videos folder.
        System.Diagnostics.Process.Start(_SelectedCamera.Directory.VideosFolderPath)

    End Sub

    Private Sub HeaderTSB_OpenVideo_Click(sender As System.Object, e As System.EventArgs) Handles HeaderTSB_OpenVideo.Click

        ' The path is empty when no item is selected, so nothing is launched.
        If Not String.IsNullOrWhiteSpace(_CurrentVideoPath) Then
            System.Diagnostics.Process.Start(_CurrentVideoPath)
        End If

    End Sub

    Private Sub HeaderTSB_ExportVideo_Click(sender As System.Object, e As System.EventArgs) Handles HeaderTSB_ExportVideo.Click

        If Not String.IsNullOrWhiteSpace(_CurrentVideoPath) Then
            If (FBD.ShowDialog() = DialogResult.OK) Then
                HeaderTSB_ExportVideo.Enabled = False
                ' The copy keeps the original file name and runs on the UI thread, with the button
                ' disabled until it returns; a failure (a file of that name there, too) is shown.
                Try
                    My.Computer.FileSystem.CopyFile(_CurrentVideoPath, Path.Combine(FBD.SelectedPath, Path.GetFileName(_CurrentVideoPath)))
                Catch ex As Exception
                    KryptonMessageBox.Show(ex.Message, "Export Video", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    HeaderTSB_ExportVideo.Enabled = True
                End Try
            End If
        End If

    End Sub

    Private Sub CMS_FAV_Click(sender As System.Object, e As System.EventArgs) Handles CMS_FAV.Click
        ' The label is set before the call because UpdateFilterVideosList leaves it unchanged.
        HeaderTSB_FilterVideos.Text = "All Videos"
        UpdateFilterVideosList(CameraActorType.All)

    End Sub

    Private Sub CMS_FUV_Click(sender As System.Object, e As System.EventArgs) Handles CMS_FUV.Click
        HeaderTSB_FilterVideos.Text = "User Videos"
        UpdateFilterVideosList(CameraActorType.User)

    End Sub

    Private Sub CMS_FSV_Click(sender As System.Object, e As System.EventArgs) Handles CMS_FSV.Click
        HeaderTSB_FilterVideos.Text = "Scheduler Videos"
        UpdateFilterVideosList(CameraActorType.Scheduler)

    End Sub

    Private Sub CMS_FDV_Click(sender As System.Object, e As System.EventArgs) Handles CMS_FDV.Click
        HeaderTSB_FilterVideos.Text = "Detector Videos"
        UpdateFilterVideosList(CameraActorType.Detector)

    End Sub

    ''' <summary>
    ''' When the selection is cleared, SelectedIndex is -1. SelectFirstItem does this briefly, so
    ''' this handler passes an empty path to CAB before it passes the real one.
    ''' </summary>
    Private Sub VideosList_KLB_SelectedItemChanged(sender As System.Object, e As System.EventArgs) Handles VideosList_KLB.SelectedValueChanged
        Dim selectedRow As Integer = VideosList_KLB.SelectedIndex
        If (selectedRow >= 0) Then
            _CurrentVideoPath = _CurrentVideosList(VideosList_KLB.SelectedIndex)
        Else
            _CurrentVideoPath = ""
        End If
        CAB.SelectedAviFile = _CurrentVideoPath
    End Sub

    Private Sub SelectFirstItem()

        ' Clearing the selection first makes the next assignment a real change even when item 0
        ' was already selected. The handler then runs and CAB gets the first path of the rebuilt
        ' list.
        Me.VideosList_KLB.SelectedItem = Nothing
        Me.VideosList_KLB.SelectedItem = Me.VideosList_KLB.Items(0)

    End Sub

#End Region


End Class
