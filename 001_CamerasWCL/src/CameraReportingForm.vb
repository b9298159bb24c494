''' <summary>
''' Shows notes and reports for one camera in two panels, CRPN and CRPR, with toolbar buttons
''' switching between them. Setting SelectedCamera passes the camera to both panels and clicks the
''' Notes button, which shows the notes panel and reloads it. Setting it to Nothing disables the
''' menu and both panels. Update reloads both panels, and Save writes both back.
''' </summary>
Public Class CameraReportingForm

    Public Property SelectedCamera As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(value As Camera)
            _SelectedCamera = value
            Me.SuspendLayout()
            If _SelectedCamera IsNot Nothing Then
                'Setup
                MenuKG.Enabled = True
                ' The title shows the name, then the id in parentheses: name "Lobby" with id 7
                ' gives "Lobby - (7)".
                Me.Text = If(_SelectedCamera IsNot Nothing, _SelectedCamera.Infos.CameraName & " - (" & _SelectedCamera.Infos.CameraId & ")", "No Camera Selected")
                TextExtra = "(Reporting)"

                'Select main control
                CRPN.SelectedCamera = _SelectedCamera
                CRPR.SelectedCamera = _SelectedCamera
                ' The simulated click runs the Notes handler, so the form opens on the notes page
                ' with loaded notes.
                MenuTSB_Notes.PerformClick()

            Else
                MenuKG.Enabled = False
                CRPN.Enabled = False
                CRPR.Enabled = False
            End If
            Me.ResumeLayout()
        End Set
    End Property

    Private _SelectedCamera As Camera

    ''' <summary>
    ''' Both buttons are unchecked and both panels hidden before the chosen pair is set, so only one
    ''' page shows at a time.
    ''' </summary>
    Private Sub SelectPage(tsb As ToolStripButton, pan As UserControl)
        Me.SuspendLayout()
        MenuTSB_Reports.Checked = False
        MenuTSB_Notes.Checked = False
        tsb.Checked = True
        CRPN.Visible = False
        CRPR.Visible = False
        pan.Visible = True
        Me.ResumeLayout()
    End Sub
    Private Sub MenuTSB_Notes_Click(sender As Object, e As EventArgs) Handles MenuTSB_Notes.Click
        SelectPage(MenuTSB_Notes, CRPN)
        CRPN.UpdateNotes()
    End Sub
    Private Sub MenuTSB_Reports_Click(sender As Object, e As EventArgs) Handles MenuTSB_Reports.Click
        SelectPage(MenuTSB_Reports, CRPR)
        CRPR.UpdateReports()
    End Sub

    Private Sub MenuTSB_Update_Click(sender As Object, e As EventArgs) Handles MenuTSB_Update.Click
        Me.SuspendLayout()
        ' Infos is read straight from the camera, so a camera must already be selected.
        Me.Text = "Reporting : " & _SelectedCamera.Infos.CameraName

        CRPN.UpdateNotes()
        CRPR.UpdateReports()

        MenuTSB_Notes.PerformClick()
        Me.ResumeLayout()
    End Sub
    Private Sub MenuTSB_Save_Click(sender As Object, e As EventArgs) Handles MenuTSB_Save.Click
        ' The wait cursor covers both saves, and notes are saved before reports.
        Me.UseWaitCursor = True
        CRPN.SaveNotes()
        CRPR.SaveReports()
        Me.UseWaitCursor = False
    End Sub
    Private Sub MenuTSB_Close_Click(sender As Object, e As EventArgs) Handles MenuTSB_Close.Click
        Me.Close()
    End Sub

    Private Sub BSA_Minimize_Click(sender As Object, e As EventArgs) Handles BSA_Minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class
