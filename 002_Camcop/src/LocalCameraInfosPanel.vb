' Shows a local camera's names and ids in four text boxes and writes edits of the camera name back
' to the shown object.
Imports CamerasWCL
Public Class LocalCameraInfosPanel
    Private _Infos As LocalCameraInfos
    Public Property Infos As LocalCameraInfos
        Get
            Return _Infos
        End Get
        Set(ByVal lci As LocalCameraInfos)
            _Infos = lci
            Me.SuspendLayout()
            If _Infos IsNot Nothing Then
                KTB_CamName.ReadOnly = False
                KTB_CamName.Text = _Infos.CameraName
                KTB_CamId.Text = _Infos.CameraId
                KTB_DevName.Text = _Infos.DeviceName
                KTB_DevId.Text = _Infos.DeviceId
            Else
                ' With no camera, the name box becomes read-only and all four boxes are blanked.
                KTB_CamName.ReadOnly = True
                KTB_CamName.Text = ""
                KTB_CamId.Text = ""
                KTB_DevName.Text = ""
                KTB_DevId.Text = ""
            End If
            Me.ResumeLayout()
        End Set
    End Property

    Private Sub KTB_CamName_KeyUp(sender As Object, e As KeyEventArgs) Handles KTB_CamName.KeyUp
        ' Every key release copies the whole box into CameraName, so the object follows each
        ' keystroke.
        If _Infos IsNot Nothing Then _Infos.CameraName = KTB_CamName.Text
    End Sub
End Class
