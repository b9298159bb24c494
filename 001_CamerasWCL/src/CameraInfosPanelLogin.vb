''' <summary>
''' Edits the login name, password and forced basic authentication flag held in the selected
''' camera's infos, for JPEG and MJPEG cameras only. Assigning SelectedCamera loads the stored
''' values into the controls. ApplyLoginInfos writes the edited values back and then reloads them.
''' CancelLoginInfos throws edits away by reloading. Any other camera type, or no camera, disables
''' the panel.
''' </summary>
Public Class CameraInfosPanelLogin
    Private _SelectedCamera As Camera

    Public Property SelectedCamera As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(ByVal value As Camera)
            _SelectedCamera = value
            ' Reloading on every assignment keeps the controls in step with the camera just set.
            LoadLoginInfos()
        End Set
    End Property

    Public Sub LoadLoginInfos()
        If _SelectedCamera IsNot Nothing Then
            Me.SuspendLayout()
            Me.Enabled = True

            If _SelectedCamera.Infos.CameraType = CameraType.JpegCamera Then
                Me.Enabled = True

                ' The conversion relies on CameraType matching the real type of Infos; a mismatch
                ' throws an InvalidCastException here.
                Dim JpegInfos As JpegCameraInfos = _SelectedCamera.Infos

                KTB_UserName.Text = JpegInfos.Login
                KTB_Password.Text = JpegInfos.Password
                ' Masking is called directly because unchecking a box that is already unchecked
                ' raises no CheckedChanged event.
                ShowPassword(False)
                KCB_ShowPassword.Checked = False
                KCB_ForceBasicAuthentication.Checked = JpegInfos.ForceBasicAuthentication

            ElseIf _SelectedCamera.Infos.CameraType = CameraType.MjpegCamera Then
                Me.Enabled = True

                Dim MjpegInfos As MjpegCameraInfos = _SelectedCamera.Infos

                KTB_UserName.Text = MjpegInfos.Login
                KTB_Password.Text = MjpegInfos.Password
                ShowPassword(False)
                KCB_ShowPassword.Checked = False
                KCB_ForceBasicAuthentication.Checked = MjpegInfos.ForceBasicAuthentication

            Else
                ' Camera types other than JPEG and MJPEG have no login here, so the panel is
                ' disabled and blanked.
                Me.Enabled = False

                KTB_UserName.Clear()
                KTB_Password.Clear()
                KCB_ShowPassword.Checked = False
                KCB_ForceBasicAuthentication.Checked = False

            End If
            Me.ResumeLayout()
        Else
            Me.Enabled = False
        End If
    End Sub

    Public Sub ApplyLoginInfos()
        If _SelectedCamera IsNot Nothing Then
            ' Types other than JPEG and MJPEG fall through with their infos untouched and are only
            ' reloaded.
            If _SelectedCamera.Infos.CameraType <> CameraType.LocalCamera Then
                If _SelectedCamera.Infos.CameraType = CameraType.JpegCamera Then
                    Dim JpegInfos As JpegCameraInfos = _SelectedCamera.Infos

                    ' A login needs both fields filled. Otherwise both are stored empty and basic
                    ' authentication is forced on, ignoring the check box. For example, "admin"
                    ' with a blank password saves "", "" and True.
                    If CheckLogin() Then
                        JpegInfos.Login = KTB_UserName.Text
                        JpegInfos.Password = KTB_Password.Text
                        JpegInfos.ForceBasicAuthentication = KCB_ForceBasicAuthentication.Checked
                    Else
                        JpegInfos.Login = ""
                        JpegInfos.Password = ""
                        JpegInfos.ForceBasicAuthentication = True
                    End If
                ElseIf _SelectedCamera.Infos.CameraType = CameraType.MjpegCamera Then
                    Dim MjpegInfos As MjpegCameraInfos = _SelectedCamera.Infos

                    If CheckLogin() Then
                        MjpegInfos.Login = KTB_UserName.Text
                        MjpegInfos.Password = KTB_Password.Text
                        MjpegInfos.ForceBasicAuthentication = KCB_ForceBasicAuthentication.Checked
                    Else
                        MjpegInfos.Login = ""
                        MjpegInfos.Password = ""
                        MjpegInfos.ForceBasicAuthentication = True
                    End If
                End If
            End If

            ' Reloading shows what was actually stored, such as the cleared fields after a
            ' rejected login.
            LoadLoginInfos()
        End If
    End Sub

    Public Sub CancelLoginInfos()
        LoadLoginInfos()
    End Sub

    Private Function CheckLogin() As Boolean
        ' Text made only of spaces counts as blank.
        If Not String.IsNullOrWhiteSpace(KTB_UserName.Text) AndAlso Not String.IsNullOrWhiteSpace(KTB_Password.Text) Then
            Return True
        End If

        Return False
    End Function

    Private Sub ShowPassword(ByVal visible As Boolean)
        If visible Then
            KTB_Password.UseSystemPasswordChar = False
            ' The system mask is turned off and the mask character set to null, so the password
            ' shows as plain text.
            KTB_Password.PasswordChar = vbNullChar
        Else
            KTB_Password.UseSystemPasswordChar = True
        End If
    End Sub

    Private Sub KCB_ShowPassword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KCB_ShowPassword.CheckedChanged
        ShowPassword(KCB_ShowPassword.Checked)
    End Sub
End Class
