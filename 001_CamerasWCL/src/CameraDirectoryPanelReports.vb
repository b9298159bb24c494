''' <summary>
''' Shows the selected camera's reports folder size and the sizes and paths of its infos, notes and
''' reports files, and lets the user refresh them, open the folder, or copy one file elsewhere.
''' Assigning SelectedCamera enables the panel and refreshes it, while assigning Nothing disables
''' it. Each refresh first lets the directory check for updates and the reporting persist notes and
''' reports, then reads the sizes. The handlers all read _SelectedCamera, so a camera must be
''' assigned before they run.
''' </summary>
Public Class CameraDirectoryPanelReports


#Region "CUSTOM PROPERTIES"

	Private _SelectedCamera As Camera
	Public Property SelectedCamera() As Camera
		Get
			Return _SelectedCamera
		End Get
		Set(ByVal value As Camera)
			_SelectedCamera = value

			' Refresh is skipped for Nothing because it dereferences the camera on every line.
			If _SelectedCamera IsNot Nothing Then
				Me.Enabled = True
				UpdateReportsDirectoryInfos()
			Else
				Me.Enabled = False
			End If
		End Set
	End Property

#End Region


#Region "MAIN FUNCTIONS"

	Public Sub UpdateReportsDirectoryInfos()
		Me.SuspendLayout()
		' Checking and persisting come before the sizes are read, so the labels reflect what was
		' just written to disk.
		_SelectedCamera.Directory.CheckUpdate()
		_SelectedCamera.Reporting.PersistNotes()
		_SelectedCamera.Reporting.PersistReports()

		HeaderTSL_Size.Text = _SelectedCamera.Directory.ReportsFolderSize.SizeString(2)

        KL_InfosFileSize.Text = _SelectedCamera.Directory.InfosFilePath.FileSize.SizeString(2)
		KL_InfosFilePath.Text = _SelectedCamera.Directory.InfosFilePath

        KL_NotesFileSize.Text = _SelectedCamera.Directory.NotesFilePath.FileSize.SizeString(2)
		KL_NotesFilePath.Text = _SelectedCamera.Directory.NotesFilePath

        KL_ReportsFileSize.Text = _SelectedCamera.Directory.ReportsFilePath.FileSize.SizeString(2)
		KL_ReportsFilePath.Text = _SelectedCamera.Directory.ReportsFilePath
		Me.ResumeLayout()
	End Sub

	Private Sub HeaderTSB_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderTSB_Update.Click
		UpdateReportsDirectoryInfos()
	End Sub

	Private Sub HeaderTSB_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderTSB_Open.Click
		System.Diagnostics.Process.Start(_SelectedCamera.Directory.ReportsFolderPath)
	End Sub

	Private Sub CMS_EIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_EIF.Click
		ExportFile(_SelectedCamera.Directory.InfosFilePath)
	End Sub

	Private Sub CMS_ENF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ENF.Click
		ExportFile(_SelectedCamera.Directory.NotesFilePath)
	End Sub

	Private Sub CMS_ERF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ERF.Click
		ExportFile(_SelectedCamera.Directory.ReportsFilePath)
	End Sub

	Private Sub ExportFile(ByVal file As String)
        Me.UseWaitCursor = True
		Me.SuspendLayout()
		Try
			' A cancelled dialog copies nothing, but the Finally block still re-enables the export
			' button and restores the cursor and layout.
			If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
				HeaderTSB_ExportTo.Enabled = False
				' The copy keeps the source file name and overwrites any file of that name already in
				' the chosen folder. A failure (no such file yet, a locked target) is shown.
				My.Computer.FileSystem.CopyFile(file, IO.Path.Combine(FBD.SelectedPath, IO.Path.GetFileName(file)), True)
			End If
		Catch ex As Exception
			' Any exception from the dialog or the copy is shown as a warning instead of
			' propagating to the caller.
			ComponentFactory.Krypton.Toolkit.KryptonMessageBox.Show(ex.Message, "Export File", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		Finally
			HeaderTSB_ExportTo.Enabled = True
			Me.ResumeLayout()
			Me.UseWaitCursor = False
		End Try
	End Sub

#End Region

End Class
