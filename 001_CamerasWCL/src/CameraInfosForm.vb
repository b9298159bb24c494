''' <summary>
''' Shows and edits one camera's details across three panels (about, login, connection), with one
''' toolbar button per panel. Assigning SelectedCamera sets the title, hands the same camera to
''' every panel, enables buttons by camera type, and then opens the about panel. Save has each panel
''' apply its edits, writes the camera's Infos to its infos file and closes with OK, so a camera
''' must be assigned first. Cancel closes with Cancel and writes nothing.
''' </summary>
Public Class CameraInfosForm

    Private _SelectedCamera As Camera

    Public Property SelectedCamera() As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(ByVal value As Camera)

            ' Layout is suspended so the title, menu and panel changes are laid out once, at
            ' ResumeLayout.
            SuspendLayout()

            _SelectedCamera = value
            If _SelectedCamera IsNot Nothing Then

                MenuKG.Enabled = True
                If _SelectedCamera IsNot Nothing Then
                    Text = _SelectedCamera.Infos.CameraName & " - (" & _SelectedCamera.Infos.CameraId & ")"
                Else
                    Text = "No Camera Selected"
                End If
                TextExtra = "(Infos)"

                ' All three panels get the same Camera reference, so they all read and edit one
                ' object.
                CIPA.SelectedCamera = _SelectedCamera
                CIPL.SelectedCamera = _SelectedCamera
                CIPC.SelectedCamera = _SelectedCamera

                ' Local cameras cannot reach the login and HTTP panels; every other type enables
                ' both.
                If _SelectedCamera.Infos.CameraType = CameraType.LocalCamera Then
                    MenuTSB_Login.Enabled = False
                    MenuTSB_Http.Enabled = False
                Else
                    MenuTSB_Login.Enabled = True
                    MenuTSB_Http.Enabled = True
                End If

                ' The simulated click goes through SelectPanel, so the about panel is shown and
                ' checked each time a camera is assigned.
                MenuTSB_About.PerformClick()

            Else

                MenuKG.Enabled = False

                ' With no camera, the panels are disabled but keep their current visibility.
                CIPA.Enabled = False
                CIPL.Enabled = False
                CIPC.Enabled = False

            End If

            ResumeLayout()

        End Set
    End Property

    ''' <summary>
    ''' Works like a radio group: it unchecks every button and hides every panel, then checks and
    ''' shows only the pair it is given.
    ''' </summary>
    Private Sub SelectPanel(ByVal tsb As ToolStripButton, ByVal pan As UserControl)

        SuspendLayout()

        MenuTSB_About.Checked = False
        MenuTSB_Login.Checked = False
        MenuTSB_Http.Checked = False
        tsb.Checked = True

        CIPA.Visible = False
        CIPL.Visible = False
        CIPC.Visible = False
        pan.Visible = True

        ResumeLayout()

    End Sub

    Private Sub MenuTSB_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_About.Click
        SelectPanel(MenuTSB_About, CIPA)
    End Sub

    Private Sub MenuTSB_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Login.Click
        SelectPanel(MenuTSB_Login, CIPL)
    End Sub

    Private Sub MenuTSB_Http_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Http.Click
        SelectPanel(MenuTSB_Http, CIPC)
    End Sub

    Private Sub MenuTSB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Save.Click

        ' The panels apply their edits before PersistData runs, so anything they write into the
        ' camera is saved with it.
        CIPL.ApplyLoginInfos()
        CIPC.ApplyConnectionInfos()
        CIPA.ApplyAboutInfos()
        PersistingUtilities.PersistData(_SelectedCamera.Infos, _SelectedCamera.Directory.InfosFilePath)
        ' Setting DialogResult lets a ShowDialog caller tell a save from a cancel.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub MenuTSB_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTSB_Cancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()

    End Sub

    Private Sub BSA_Minimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BSA_Minimize.Click
        WindowState = FormWindowState.Minimized
    End Sub

End Class
