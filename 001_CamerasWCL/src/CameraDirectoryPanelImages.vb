' Lists the image files of the selected camera's directory in a list box, newest file name first,
' and keeps the full path of the chosen one for opening, exporting and the CIB preview. Setting
' SelectedCamera, the Update button and the filter menu items all rebuild the list through
' UpdateImagesList or UpdateFilterImagesList. Both rebuilds refresh the directory, fill
' _CurrentImagesList and the list box in the same order, update the header count and select the
' first entry. Selecting an entry raises SelectedValueChanged, whose handler maps the index back
' to a full path and passes it to CIB. With no camera the panel is disabled and the list box is
' left as it was.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Public Class CameraDirectoryPanelImages

    ''' <summary>
    ''' Backing field of SelectedCamera; when it is Nothing, each rebuild only disables the panel.
    ''' </summary>
    Private _SelectedCamera As Camera
    ''' <summary>
    ''' Full path of the selected image, or "" when the list box has no selection; it is Nothing
    ''' before the first selection, which the IsNullOrWhiteSpace checks also skip.
    ''' </summary>
    Private _CurrentImagePath As String
    ''' <summary>
    ''' Full paths in the same order as the file names in ImagesList_KLB; it is Nothing until the
    ''' first rebuild with a camera.
    ''' </summary>
    Private _CurrentImagesList As List(Of String)

#Region "Public API"
    ''' <summary>
    ''' Every assignment rebuilds the list, even for the camera already shown, and assigning Nothing
    ''' disables the panel.
    ''' </summary>
    Public Property SelectedCamera As Camera
        Set(value As Camera)
            _SelectedCamera = value
            UpdateImagesList()

        End Set
        Get
            Return _SelectedCamera
        End Get
    End Property

    ''' <summary>
    ''' Unfiltered rebuild: it also resets the filter button text to "All Images", so any filter
    ''' chosen earlier is dropped.
    ''' </summary>
    Public Sub UpdateImagesList()

        ' The wait cursor and the suspended layout frame the whole rebuild, and both branches end
        ' by restoring them.
        UseWaitCursor = True
        SuspendLayout()

        If Not IsNothing(_SelectedCamera) Then
            Enabled = True
            ' CheckUpdate runs before ImagesList and ImagesFolderSize are read below.
            _SelectedCamera.Directory.CheckUpdate()
            ImagesList_KLB.Items.Clear()
            ' On the first rebuild the list is still Nothing, so it is cleared only when it
            ' exists.
            If Not IsNothing(_CurrentImagesList) Then
                _CurrentImagesList.Clear()
            End If
            HeaderTSB_FilterImages.Text = "All Images"
            ' Sorted descending by file name (newest first), not full path; the list box and this
            ' list must keep the same order for the index lookup below.
            _CurrentImagesList = (From imp As String In _SelectedCamera.Directory.ImagesList Order By Path.GetFileName(imp) Descending Select imp).ToList
            For Each ImagePath As String In _CurrentImagesList
                ImagesList_KLB.Items.Add(Path.GetFileName(ImagePath))
            Next
            ' For 12 files the header reads "12 - " followed by the SizeString(2) text of the
            ' folder size.
            HeaderTSL_ImagesCount.Text = String.Format("{0} - {1}", _CurrentImagesList.Count, _SelectedCamera.Directory.ImagesFolderSize.SizeString(2))

            ' SelectFirstItem reads Items(0), so it runs only when there is at least one entry.
            If _CurrentImagesList.Count > 0 Then
                SelectFirstItem()
            End If
        Else
            Enabled = False
        End If

        ResumeLayout()
        UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Same steps as UpdateImagesList, but with ImagesListByType(actor), and the filter button text
    ''' is left to the caller, which the CMS handlers set before calling.
    ''' </summary>
    Public Sub UpdateFilterImagesList(actor As CameraActorType)

        UseWaitCursor = True
        SuspendLayout()

        If Not IsNothing(_SelectedCamera) Then
            Enabled = True
            _SelectedCamera.Directory.CheckUpdate()
            ImagesList_KLB.Items.Clear()
            If Not IsNothing(_CurrentImagesList) Then
                _CurrentImagesList.Clear()
            End If
            _CurrentImagesList = (From imp As String In _SelectedCamera.Directory.ImagesListByType(actor) Order By Path.GetFileName(imp) Descending Select imp).ToList
            For Each ImagePath As String In _CurrentImagesList
                ImagesList_KLB.Items.Add(Path.GetFileName(ImagePath))
            Next
            ' Filtered count over the total count: 3 user images out of 12 gives "3/12 - "
            ' followed by the size text.
            HeaderTSL_ImagesCount.Text = String.Format("{0}/{1} - {2}", _CurrentImagesList.Count, _SelectedCamera.Directory.ImagesListCount, _SelectedCamera.Directory.ImagesFolderSize.SizeString(2))

            If _CurrentImagesList.Count > 0 Then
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

    ''' <summary>
    ''' Reloads through the unfiltered path, so the header goes back to the plain "count - size"
    ''' form.
    ''' </summary>
    Private Sub HeaderTSB_Update_Click(sender As System.Object, e As System.EventArgs) Handles HeaderTSB_Update.Click
        UpdateImagesList()

    End Sub

    Private Sub HeaderTSB_Open_Click(sender As System.Object, e As System.EventArgs) Handles HeaderTSB_Open.Click
        ' Process.Start with a folder path opens that folder in the shell.
        System.Diagnostics.Process.Start(_SelectedCamera.Directory.ImagesFolderPath)

    End Sub

    Private Sub HeaderTSB_OpenImage_Click(sender As System.Object, e As System.EventArgs) Handles HeaderTSB_OpenImage.Click

        If Not String.IsNullOrWhiteSpace(_CurrentImagePath) Then
            ' Starting a file path opens the file with the program associated with its extension.
            System.Diagnostics.Process.Start(_CurrentImagePath)
        End If

    End Sub

    Private Sub HeaderTSB_ExportImage_Click(sender As System.Object, e As System.EventArgs) Handles HeaderTSB_ExportImage.Click

        If Not String.IsNullOrWhiteSpace(_CurrentImagePath) Then
            ' Nothing is copied unless the dialog returns OK; the target is SelectedPath joined
            ' with the image's file name.
            If (FBD.ShowDialog() = DialogResult.OK) Then
                HeaderTSB_ExportImage.Enabled = False
                ' The copy keeps the original file name and runs on the UI thread, with the button
                ' disabled until it returns; a failure (a file of that name there, too) is shown.
                Try
                    My.Computer.FileSystem.CopyFile(_CurrentImagePath, Path.Combine(FBD.SelectedPath, Path.GetFileName(_CurrentImagePath)))
                Catch ex As Exception
                    KryptonMessageBox.Show(ex.Message, "Export Image", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    HeaderTSB_ExportImage.Enabled = True
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each filter handler sets the button text itself, because UpdateFilterImagesList does not.
    ''' The "All" filter still goes through ImagesListByType and shows the count/total header.
    ''' </summary>
    Private Sub CMS_FAI_Click(sender As System.Object, e As System.EventArgs) Handles CMS_FAI.Click
        HeaderTSB_FilterImages.Text = "All Images"
        UpdateFilterImagesList(CameraActorType.All)

    End Sub

    Private Sub CMS_FUI_Click(sender As System.Object, e As System.EventArgs) Handles CMS_FUI.Click
        HeaderTSB_FilterImages.Text = "User Images"
        UpdateFilterImagesList(CameraActorType.User)

    End Sub

    Private Sub CMS_FSI_Click(sender As System.Object, e As System.EventArgs) Handles CMS_FSI.Click
        HeaderTSB_FilterImages.Text = "Scheduler Images"
        UpdateFilterImagesList(CameraActorType.Scheduler)

    End Sub

    Private Sub CMS_FDI_Click(sender As System.Object, e As System.EventArgs) Handles CMS_FDI.Click
        HeaderTSB_FilterImages.Text = "Detector Images"
        UpdateFilterImagesList(CameraActorType.Detector)

    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, which stores "" instead of indexing the list.
    ''' </summary>
    Private Sub ImagesList_KLB_SelectedItemChanged(sender As System.Object, e As System.EventArgs) Handles ImagesList_KLB.SelectedValueChanged
        Dim selectedRow As Integer = ImagesList_KLB.SelectedIndex
        If (selectedRow >= 0) Then
            ' The list box holds only file names, added in the same order as _CurrentImagesList,
            ' so the selected index maps straight to the full path in that list.
            _CurrentImagePath = _CurrentImagesList(ImagesList_KLB.SelectedIndex)
        Else
            _CurrentImagePath = ""
        End If
        ' CIB receives the path on every selection change, including "" when the selection is
        ' cleared.
        CIB.SelectedImagePath = _CurrentImagePath
    End Sub

    ''' <summary>
    ''' Clearing the selection first makes the move to item 0 a real change, so SelectedValueChanged
    ''' fires and CIB gets the first path of the new list.
    ''' </summary>
    Private Sub SelectFirstItem()

        Me.ImagesList_KLB.SelectedItem = Nothing
        Me.ImagesList_KLB.SelectedItem = Me.ImagesList_KLB.Items(0)

    End Sub

#End Region


End Class
