''' <summary>
''' Shows the selected camera's name, id, type and device details in text boxes and writes edits
''' back. Setting SelectedCamera reloads the boxes, ApplyAboutInfos saves edits then reloads, and
''' CancelAboutInfos reloads to discard edits; with no camera the panel is disabled.
''' </summary>
Public Class CameraInfosPanelAbout

#Region "Share"

    Private _SelectedCamera As Camera
    Public Property SelectedCamera() As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(ByVal Value As Camera)
            _SelectedCamera = Value

            LoadAboutInfos()
        End Set
    End Property

    Public Sub LoadAboutInfos()

        If _SelectedCamera Is Nothing = False Then

            ' Layout is suspended so the text updates cause one relayout at ResumeLayout.
            Me.SuspendLayout()

            Enabled = True

            KTB_CamName.Text = _SelectedCamera.Infos.CameraName
            KTB_CamId.Text = _SelectedCamera.Infos.CameraId
            KTB_CamType.Text = _SelectedCamera.Infos.CameraType.ToText

            KTB_DevName.Text = _SelectedCamera.Infos.DeviceName
            KTB_DevId.Text = _SelectedCamera.Infos.DeviceId

            ' Only JPEG and MJPEG cameras save the device id as a URL, so local cameras can't edit
            ' it.
            If _SelectedCamera.Infos.CameraType = CameraType.LocalCamera Then
                KTB_DevId.Enabled = False
            Else
                KTB_DevId.Enabled = True
            End If

            Me.ResumeLayout()

        Else
            Enabled = False
        End If
    End Sub

    Public Sub ApplyAboutInfos()


        If _SelectedCamera Is Nothing = False Then

            If _SelectedCamera.Infos.CameraType = CameraType.JpegCamera Then
                CType(_SelectedCamera.Infos, JpegCameraInfos).SetURL(KTB_DevId.Text)
            ElseIf _SelectedCamera.Infos.CameraType = CameraType.MjpegCamera Then
                CType(_SelectedCamera.Infos, MjpegCameraInfos).SetURL(KTB_DevId.Text)
            End If

            ' The comparison ignores case, so a rename such as "cam" to "CAM" is not saved.
            If String.Compare(_SelectedCamera.Infos.CameraName, KTB_CamName.Text, True) <> 0 Then
                _SelectedCamera.Infos.CameraName = KTB_CamName.Text
            End If

            ' Reloading replaces the text boxes with the stored values, dropping any edit that was
            ' not applied.
            LoadAboutInfos()
        End If
    End Sub

    Public Sub CancelAboutInfos()
        LoadAboutInfos()
    End Sub

#End Region

End Class
