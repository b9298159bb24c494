''' <summary>
''' Window for one camera's imaging. Setting SelectedCamera titles the window with the camera's name
''' and id, or "No Camera Selected", and hands the same camera to the CIPS page. It then clicks the
''' Scheduler button, whose handler shows CIPS through SelectPage.
''' </summary>
Public Class CameraImagingForm
    Private Sub CameraImagingForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' CheckForIllegalCrossThreadCalls is a shared setting, so turning it off here turns off
        ' the cross-thread check for every control in the process.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    '############################################################################################################################################################
    '#   MENU
    '############################################################################################################################################################
    Private Sub MenuTSB_Close_Click(sender As Object, e As System.EventArgs) Handles MenuTSB_Close.Click
        Me.Close()
    End Sub
    Private Sub BSA_Minimize_Click(sender As Object, e As System.EventArgs) Handles BSA_Minimize.Click
        Me.WindowState = Windows.Forms.FormWindowState.Minimized
    End Sub

    '############################################################################################################################################################
    '#   SELECTED CAMERA
    '############################################################################################################################################################
    Private _SelectedCamera As Camera 'Private backing field for public property "SelectedCamera"
    Public Property SelectedCamera As Camera 'Property
        Get
            Return _SelectedCamera
        End Get
        Set(value As Camera)
            _SelectedCamera = value
            If (_SelectedCamera IsNot Nothing) Then
                ' A camera named "Door" with id "3" gives the title "Door - (3)".
                Me.Text = _SelectedCamera.Infos.CameraName + " - (" + _SelectedCamera.Infos.CameraId + ")"
            Else
                Me.Text = "No Camera Selected"
            End If
            Me.TextExtra = "(Imaging)"
            ' The page always holds the same camera as this form.
            Me.CIPS.SelectedCamera = _SelectedCamera
            ' PerformClick runs MenuTSB_Scheduler_Click, so the page is shown again on every
            ' assignment, including Nothing.
            MenuTSB_Scheduler.PerformClick()
        End Set
    End Property

    '############################################################################################################################################################
    '#   PAGES SELECTION
    '############################################################################################################################################################
    Private Sub SelectPage(ByVal tsb As ToolStripButton, ByVal page As UserControl)
        ' Unchecks the Scheduler button before checking tsb, so only the chosen button ends up
        ' checked.
        Me.SuspendLayout()
        MenuTSB_Scheduler.Checked = False
        ' CheckOnClick flips a button before Click runs, so clicking the already-checked button
        ' would uncheck it; forcing True here keeps it checked.
        tsb.Checked = True
        ' CIPS is hidden before the page is shown, so when the page is CIPS itself it ends
        ' visible.
        CIPS.Visible = False
        page.Visible = True
        Me.ResumeLayout()
    End Sub
    Private Sub MenuTSB_Scheduler_Click(sender As Object, e As System.EventArgs) Handles MenuTSB_Scheduler.Click
        SelectPage(MenuTSB_Scheduler, CIPS)
    End Sub
End Class
