''' <summary>
''' Shows one camera's stored images, reports and videos on three pages, with one toolbar button for
''' each page. Assigning SelectedCamera passes the camera to all three pages and opens the images
''' page. The update button rechecks the camera's directory, refreshes each page's list and puts the
''' folder size in the title. SelectPage keeps exactly one button checked and one page visible.
''' </summary>
Public Class CameraDirectoryForm

#Region "Form"
    Private _SelectedCamera As Camera
    Public Property SelectedCamera() As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(ByVal value As Camera)
            Me.SuspendLayout()
            _SelectedCamera = value
            ' When set to Nothing, the pages are disabled but keep the camera they were last
            ' given, and the title and the extra title text are left unchanged.
            If _SelectedCamera IsNot Nothing Then
                MenuKG.Enabled = True
                CDPI.SelectedCamera = _SelectedCamera
                CDPR.SelectedCamera = _SelectedCamera
                CDPV.SelectedCamera = _SelectedCamera
                If _SelectedCamera IsNot Nothing Then
                    Text = _SelectedCamera.Infos.CameraName & " - (" & _SelectedCamera.Infos.CameraId & ")"
                Else
                    Text = "No Camera Selected"
                End If
                TextExtra = "(Directory)"
                ' The click goes through SelectPage, so after each non-null assignment the images
                ' page is shown whichever page was open before.
                MenuTSB_Images.PerformClick()
            Else
                MenuKG.Enabled = False
                CDPI.Enabled = False
                CDPR.Enabled = False
                CDPV.Enabled = False
            End If
            Me.ResumeLayout()
        End Set
    End Property

    ''' <summary>
    ''' Requires a camera to have been assigned, since _SelectedCamera is used without a null check.
    ''' The directory check runs before the three pages refresh.
    ''' </summary>
    Private Sub UpdateDirectories()
        Me.SuspendLayout()
        _SelectedCamera.Directory.CheckUpdate()
        CDPI.UpdateImagesList()
        CDPR.UpdateReportsDirectoryInfos()
        CDPV.UpdateVideosList()

        Text = "Directory : " & _SelectedCamera.Infos.CameraName
        TextExtra = "(" & _SelectedCamera.Directory.CameraFolderSize.SizeString(2) & ")"
        MenuTSB_Images.PerformClick()
        Me.ResumeLayout()
    End Sub
#End Region

#Region "Page's Selection"
    Private Sub SelectPage(ByVal tsb As ToolStripButton, ByVal page As UserControl)
        ' Clearing every button and hiding every page before showing the chosen pair leaves
        ' exactly one page visible. Suspending layout makes the switch redraw once.
        Me.SuspendLayout()
        MenuTSB_Images.Checked = False
        MenuTSB_Videos.Checked = False
        MenuTSB_Reports.Checked = False
        tsb.Checked = True
        CDPI.Visible = False
        CDPR.Visible = False
        CDPV.Visible = False
        page.Visible = True
        Me.ResumeLayout()
    End Sub

    Private Sub MenuTSB_Images_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Images.Click
        SelectPage(MenuTSB_Images, CDPI)
    End Sub

    Private Sub MenuTSB_Videos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Videos.Click
        SelectPage(MenuTSB_Videos, CDPV)
    End Sub

    Private Sub MenuTSB_Reports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Reports.Click
        SelectPage(MenuTSB_Reports, CDPR)
    End Sub
#End Region

#Region "ToolStrip Actions"
    Private Sub MenuTSB_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Close.Click
        CDPV.CAB.SelectedAviFile = ""
        Me.Close()
    End Sub

    Private Sub MenuTSB_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Update.Click
        UpdateDirectories()
    End Sub
#End Region

    Private Sub BSA_Minimize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BSA_Minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
End Class
