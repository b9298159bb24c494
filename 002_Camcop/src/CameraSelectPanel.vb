' Passes a camera chosen in a list on to the matching detail panel and, when the load button is
' pressed, on to listeners. Local cameras are shown in LCIP, JPEG and MJPEG cameras in WCIP, and
' the chosen camera is kept in _CurrentCI. Pressing load raises CameraLoadRequested carrying that
' camera. When the list empties, the kept camera is cleared and both panels are blanked and
' disabled until the next selection.
Imports CamerasWCL
Public Class CameraInfosSelectedEventArgs : Inherits EventArgs
    Private _SelectedCameraInfos As ICameraInfos
    Sub New(ByVal ici As ICameraInfos)
        _SelectedCameraInfos = ici
    End Sub
    ReadOnly Property SelectedCameraInfos As ICameraInfos
        Get
            Return _SelectedCameraInfos
        End Get
    End Property
End Class

Public Class CameraSelectPanel

    ''' <summary>
    ''' Set on selection, cleared when the list empties, and sent by the load button.
    ''' </summary>
    Private _CurrentCI As ICameraInfos = Nothing
    Private Sub CLP_CameraInfosSelected(ByVal sender As Object, ByVal e As CameraInfosSelectedEventArgs) Handles CLP.CameraInfosSelected
        ' Both panels are re-enabled here, so a selection made after the list emptied brings them
        ' back.
        LCIP.Enabled = True
        WCIP.Enabled = True
        If TypeOf (e.SelectedCameraInfos) Is LocalCameraInfos Then
            LCIP.Infos = CType(e.SelectedCameraInfos, LocalCameraInfos)
            LCIP.Visible = True
            WCIP.Visible = False
        ElseIf TypeOf (e.SelectedCameraInfos) Is JpegCameraInfos Then
            WCIP.Infos = e.SelectedCameraInfos
            LCIP.Visible = False
            WCIP.Visible = True
        ElseIf TypeOf (e.SelectedCameraInfos) Is MjpegCameraInfos Then
            WCIP.Infos = e.SelectedCameraInfos
            LCIP.Visible = False
            WCIP.Visible = True
        End If
        ' A type matching no branch is still kept here, but visibility is left as it was.
        _CurrentCI = e.SelectedCameraInfos
    End Sub

    Public Event CameraLoadRequested As EventHandler(Of CameraLoadRequestedEventArgs)

    Private Sub KB_LoadCamera_Click(sender As System.Object, e As System.EventArgs) Handles KB_LoadCamera.Click
        ' Handlers get Nothing if no camera is selected, as after the list empties.
        RaiseEvent CameraLoadRequested(Me, New CameraLoadRequestedEventArgs(_CurrentCI))
    End Sub

    Private Sub CLP_CameraListEmpty(sender As Object, e As EventArgs) Handles CLP.CameraListEmpty
        ' Visibility is left unchanged; clearing Infos blanks the fields, and the gone camera is
        ' no longer the one to load.
        _CurrentCI = Nothing
        LCIP.Infos = Nothing
        LCIP.Enabled = False
        WCIP.Infos = Nothing
        WCIP.Enabled = False
    End Sub
End Class

Public Class CameraLoadRequestedEventArgs : Inherits EventArgs
    Private _CameraInfos As ICameraInfos
    Sub New(ByVal ici As ICameraInfos)
        _CameraInfos = ici
    End Sub
    ReadOnly Property CameraInfos As ICameraInfos
        Get
            Return _CameraInfos
        End Get
    End Property
End Class
