' Shows a selected camera's live video in a video source player, or a centred coloured camera icon
' in its place. Setting SelectedCamera points the player at the camera's video source and picks
' the first view from whether the device is running. After that, the camera's lifecycle events
' switch between the icon and the player. SetBack is the shared path to the icon view, and
' CentreBackPB re-centres the icon on each resize.
Imports AForge.Controls

Public Class CameraViewPanel

#Region "Login"

    Private Sub CameraViewPanel_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Disables the cross-thread check for every control in the process, so control properties
        ' can be set from a non-UI thread without an exception.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub


#End Region

#Region "General-Focused Methods/Subs"

    Private Sub CentreBackPB()
        Dim l_Location As Point
        l_Location = New Point
        With l_Location
            ' The division yields a Double that is rounded into the Integer coordinate; a panel
            ' 201 wide and an icon 64 wide give 68.5, which rounds to 68.
            .X = ((Back_Panel.Width - Back_PB.Width) / 2)
            .Y = ((Back_Panel.Height - Back_PB.Height) / 2)
        End With
        Back_PB.Location = l_Location
    End Sub

    Private Sub CameraViewPanel_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        CentreBackPB()
    End Sub

    Private Sub SetBack(state As String)
        Back_Panel.Visible = True
        VSP.Visible = False
        Back_Panel.BringToFront()
        ' Only "Initial", "Ready" and "Error" map to the blue, green and red icons; any other
        ' string shows the panel with no image.
        Back_PB.Image = If(state = "Initial", My.Resources.Img_CamBlue64, If(state = "Ready", My.Resources.Img_CamGreen64, If(state = "Error", My.Resources.Img_CamRed64, Nothing)))
    End Sub

#End Region

#Region "Camera-Focused Objects"

    ''' <summary>
    ''' Because the field is WithEvents, assigning a new camera moves the Handles handlers below
    ''' from the old camera to the new one.
    ''' </summary>
    Private WithEvents _SelectedCamera As Camera

#End Region

#Region "Selected-Camera-Focused Methods/Subs"

    Public Property SelectedCamera As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(value As Camera)
            _SelectedCamera = value
            ' Layout is suspended so the source, visibility and z-order changes apply together on
            ' ResumeLayout.
            SuspendLayout()
            If _SelectedCamera IsNot Nothing Then
                VSP.VideoSource = _SelectedCamera.Device.VideoSource
                ' A device that is not running gets the green icon; a running one shows the player
                ' straight away.
                If Not _SelectedCamera.Device.IsRunning Then
                    SetBack("Ready")
                Else
                    Back_Panel.Visible = False
                    VSP.Visible = True
                    VSP.BringToFront()
                End If
            Else
                VSP.VideoSource = Nothing
                SetBack("Initial")
            End If
            ResumeLayout()
        End Set
    End Property

    ''' <summary>
    ''' Each failure report switches to the red icon; the report's contents are not read.
    ''' </summary>
    Private Sub _SelectedCamera_CameraAborted(sender As Object, e As CameraAbortedReport) Handles _SelectedCamera.CameraAborted
        SetBack("Error")
    End Sub

    Private Sub _SelectedCamera_CameraNotRestarted(sender As Object, e As CameraNotRestartedReport) Handles _SelectedCamera.CameraNotRestarted
        SetBack("Error")
    End Sub

    Private Sub _SelectedCamera_CameraNotStarted(sender As Object, e As CameraNotStartedReport) Handles _SelectedCamera.CameraNotStarted
        SetBack("Error")
    End Sub

    Private Sub _SelectedCamera_CameraNotStopped(sender As Object, e As CameraNotStoppedReport) Handles _SelectedCamera.CameraNotStopped
        SetBack("Error")
    End Sub

    ''' <summary>
    ''' Restarted, like Started, hides the icon panel and brings the player to the front.
    ''' </summary>
    Private Sub _SelectedCamera_CameraRestarted(sender As Object, e As CameraRestartedReport) Handles _SelectedCamera.CameraRestarted
        Back_Panel.Visible = False
        VSP.Visible = True
        VSP.BringToFront()
    End Sub

    Private Sub _SelectedCamera_CameraRestarting(sender As Object, e As CameraRestartingReport) Handles _SelectedCamera.CameraRestarting
        SetBack("Ready")
    End Sub

    Private Sub _SelectedCamera_CameraStarted(sender As Object, e As CameraStartedReport) Handles _SelectedCamera.CameraStarted
        Back_Panel.Visible = False
        VSP.Visible = True
        VSP.BringToFront()
    End Sub

    ''' <summary>
    ''' Starting, restarting, stopping and stopped all show the green icon, so the player stays
    ''' hidden between states.
    ''' </summary>
    Private Sub _SelectedCamera_CameraStarting(sender As Object, e As CameraStartingReport) Handles _SelectedCamera.CameraStarting
        SetBack("Ready")
    End Sub

    Private Sub _SelectedCamera_CameraStopped(sender As Object, e As CameraStoppedReport) Handles _SelectedCamera.CameraStopped
        SetBack("Ready")
    End Sub

    Private Sub _SelectedCamera_CameraStopping(sender As Object, e As CameraStoppingReport) Handles _SelectedCamera.CameraStopping
        SetBack("Ready")
    End Sub

#End Region

End Class
