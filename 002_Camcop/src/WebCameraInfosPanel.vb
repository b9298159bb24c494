' Shows a camera info object's details in text boxes and writes the user's edits back into that
' object as they type. Assigning Infos fills the boxes and unlocks them only for JPEG and MJPEG
' infos. Any other infos type, or Nothing, clears and locks them. Each KeyUp handler then copies
' its box's text into the matching member of the object held in _Infos, choosing the concrete type
' by CameraType. Infos must therefore be set before typing has any effect.
Imports CamerasWCL

Public Class WebCameraInfosPanel
    ''' <summary>
    ''' Backing store read by the setter and by all four KeyUp handlers, which change the infos
    ''' object through this reference.
    ''' </summary>
    Private _Infos As CamerasWCL.ICameraInfos
    Public Property Infos As CamerasWCL.ICameraInfos
        Get
            Return _Infos
        End Get
        Set(value As CamerasWCL.ICameraInfos)
            ' Layout is suspended so the many ReadOnly and Text changes below are laid out once,
            ' at ResumeLayout.
            SuspendLayout()
            _Infos = value
            If _Infos IsNot Nothing Then
                ' Only these two infos types are editable here. The ID box is never unlocked by
                ' this code, so it stays display-only.
                If TypeOf (_Infos) Is JpegCameraInfos OrElse TypeOf (_Infos) Is MjpegCameraInfos Then
                    KTB_CamName.ReadOnly = False
                    KTB_CamURL.ReadOnly = False
                    KTB_UserName.ReadOnly = False
                    KTB_Password.ReadOnly = False
                    ' The concrete type is chosen by CameraType, not by the TypeOf test above. If
                    ' CameraType is neither value, the boxes are unlocked but keep their previous
                    ' text.
                    If _Infos.CameraType = CamerasWCL.CameraType.JpegCamera Then
                        ' This is an implicit narrowing from the interface, allowed under Option
                        ' Strict Off. It throws InvalidCastException if the object is not really a
                        ' JpegCameraInfos.
                        Dim info As CamerasWCL.JpegCameraInfos = _Infos
                        KTB_CamName.Text = info.CameraName
                        KTB_CamId.Text = info.CameraId
                        KTB_CamURL.Text = info.DeviceId
                        KTB_UserName.Text = info.Login
                        KTB_Password.Text = info.Password
                    ElseIf _Infos.CameraType = CamerasWCL.CameraType.MjpegCamera Then
                        Dim info As CamerasWCL.MjpegCameraInfos = _Infos
                        KTB_CamName.Text = info.CameraName
                        KTB_CamId.Text = info.CameraId
                        KTB_CamURL.Text = info.DeviceId
                        KTB_UserName.Text = info.Login
                        KTB_Password.Text = info.Password
                    End If
                Else
                    ' Any other infos type is shown the same way as Nothing, with locked, empty
                    ' boxes.
                    KTB_CamName.ReadOnly = True
                    KTB_CamURL.ReadOnly = True
                    KTB_UserName.ReadOnly = True
                    KTB_Password.ReadOnly = True

                    KTB_CamName.Text = ""
                    KTB_CamId.Text = ""
                    KTB_CamURL.Text = ""
                    KTB_UserName.Text = ""
                    KTB_Password.Text = ""
                End If
            Else
                KTB_CamName.ReadOnly = True
                KTB_CamURL.ReadOnly = True
                KTB_UserName.ReadOnly = True
                KTB_Password.ReadOnly = True

                KTB_CamName.Text = ""
                KTB_CamId.Text = ""
                KTB_CamURL.Text = ""
                KTB_UserName.Text = ""
                KTB_Password.Text = ""
            End If
            ResumeLayout()
        End Set
    End Property

    ''' <summary>
    ''' Fires on every key release, so the URL reaches the infos object after each keystroke. While
    ''' _Infos is Nothing, typing is ignored.
    ''' </summary>
    Private Sub KTB_CamURL_KeyUp(sender As Object, e As KeyEventArgs) Handles KTB_CamURL.KeyUp
        If _Infos IsNot Nothing Then
            If _Infos.CameraType = CamerasWCL.CameraType.JpegCamera Then
                Dim jInfos As CamerasWCL.JpegCameraInfos = _Infos
                ' The URL is written through SetURL, while the setter reads it back from DeviceId.
                jInfos.SetURL(KTB_CamURL.Text)
            ElseIf _Infos.CameraType = CamerasWCL.CameraType.MjpegCamera Then
                Dim jInfos As CamerasWCL.MjpegCameraInfos = _Infos
                jInfos.SetURL(KTB_CamURL.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the URL handler. It dispatches on CameraType alone, without the setter's TypeOf
    ''' check.
    ''' </summary>
    Private Sub KTB_CamName_KeyUp(sender As Object, e As KeyEventArgs) Handles KTB_CamName.KeyUp
        If _Infos IsNot Nothing Then
            If _Infos.CameraType = CamerasWCL.CameraType.JpegCamera Then
                Dim jInfos As CamerasWCL.JpegCameraInfos = _Infos
                jInfos.CameraName = KTB_CamName.Text
            ElseIf _Infos.CameraType = CamerasWCL.CameraType.MjpegCamera Then
                Dim jInfos As CamerasWCL.MjpegCameraInfos = _Infos
                jInfos.CameraName = KTB_CamName.Text
            End If
        End If
    End Sub

    Private Sub KTB_UserName_KeyUp(sender As Object, e As KeyEventArgs) Handles KTB_UserName.KeyUp
        If _Infos IsNot Nothing Then
            If _Infos.CameraType = CamerasWCL.CameraType.JpegCamera Then
                Dim jInfos As CamerasWCL.JpegCameraInfos = _Infos
                jInfos.Login = KTB_UserName.Text
            ElseIf _Infos.CameraType = CamerasWCL.CameraType.MjpegCamera Then
                Dim jInfos As CamerasWCL.MjpegCameraInfos = _Infos
                jInfos.Login = KTB_UserName.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' The password is copied as plain text from the box into the infos object on each key release.
    ''' </summary>
    Private Sub KTB_Password_KeyUp(sender As Object, e As KeyEventArgs) Handles KTB_Password.KeyUp
        If _Infos IsNot Nothing Then
            If _Infos.CameraType = CamerasWCL.CameraType.JpegCamera Then
                Dim jInfos As CamerasWCL.JpegCameraInfos = _Infos
                jInfos.Password = KTB_Password.Text
            ElseIf _Infos.CameraType = CamerasWCL.CameraType.MjpegCamera Then
                Dim jInfos As CamerasWCL.MjpegCameraInfos = _Infos
                jInfos.Password = KTB_Password.Text
            End If
        End If
    End Sub

End Class
