Imports CamerasWCL

''' <summary>
''' Home page of Camcop: the camera list and settings (CameraSelectPanel) beside the program's
''' pictures. It passes on the load requests that can give a Camera.
''' </summary>
Public Class CamcopHomePanel

    Public Event CameraLoadRequested As EventHandler(Of CameraLoadRequestedEventArgs)

    Private Sub CSP_CameraLoadRequested(sender As Object, e As CameraLoadRequestedEventArgs) Handles CSP.CameraLoadRequested
        ' CameraSelectPanel asks with Nothing when no camera is selected, as after the list
        ' emptied; a disposed infos has no VideoSource. Neither can make a Camera, so Load on an
        ' empty list does nothing.
        If e.CameraInfos Is Nothing OrElse e.CameraInfos.VideoSource Is Nothing Then Return
        RaiseEvent CameraLoadRequested(Me, e)
    End Sub

End Class
