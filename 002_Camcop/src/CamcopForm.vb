' Runs one camera session in a main window that switches between two user controls: CHP asks for a
' camera to be loaded, and CP receives the created Camera. CHP_CameraLoadRequested builds the
' Camera and shows CP. Shutdown and form closing each dispose that Camera only after a Yes answer;
' Shutdown then returns to CHP. The About button stays disabled until the About window closes.
Imports CamerasWCL
Imports ComponentFactory.Krypton.Toolkit

Public Class CamcopForm

    Private WithEvents _AboutForm As CamcopAboutForm

    Private _Camera As Camera

#Region "Charge l'UI"

    Private Sub CamcopForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' This shared setting turns off cross-thread checks for every control, so controls can be
        ' touched from non-UI threads without an exception.
        Control.CheckForIllegalCrossThreadCalls = False
        SelectPage(CHP)

    End Sub

    Private Sub CamcopForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim dr As DialogResult

        dr = KryptonMessageBox.Show("Are you sure you want close this camera ?", "Close Camcop", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If dr = Windows.Forms.DialogResult.Yes Then
            If _Camera IsNot Nothing Then
                _Camera.Dispose()
                _Camera = Nothing
            End If
            Return
        End If

        ' Any answer other than Yes cancels the close and keeps the camera open.
        e.Cancel = True

    End Sub

#End Region

#Region "Handle evenements"

    Private Sub BSA_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSA_About.Click

        BSA_About.Enabled = ButtonEnabled.False

        _AboutForm = New CamcopAboutForm()
        _AboutForm.Show()

    End Sub

    Private Sub _AboutForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _AboutForm.FormClosed

        BSA_About.Enabled = ButtonEnabled.True

    End Sub

    Private Sub SelectPage(ByVal pan As UserControl)

        Me.SuspendLayout()

        CP.Visible = False
        CHP.Visible = False

        pan.Visible = True
        ' The Shutdown button is visible only while CP is the shown page, because both pages were
        ' hidden just before.
        BSA_Shutdown.Visible = CP.Visible

        Me.ResumeLayout()

    End Sub

    Private Sub BSA_Shutdown_Click(sender As System.Object, e As System.EventArgs) Handles BSA_Shutdown.Click

        Dim dr As DialogResult

        dr = KryptonMessageBox.Show("Are you sure you want shutdown this camera ?", "Shutdown Camera", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If dr = Windows.Forms.DialogResult.Yes Then

            If _Camera IsNot Nothing Then
                _Camera.Dispose()
                _Camera = Nothing
            End If
            SelectPage(CHP)

        End If

    End Sub

    Private Sub CHP_CameraLoadRequested(sender As Object, e As CameraLoadRequestedEventArgs) Handles CHP.CameraLoadRequested

        'on donne ces infos à la camera
        _Camera = New Camera(e.CameraInfos)
        CP.SelectedCamera = _Camera
        SelectPage(CP)

    End Sub

#End Region

End Class
