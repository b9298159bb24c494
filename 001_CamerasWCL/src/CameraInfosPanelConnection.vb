''' <summary>
''' Shows and edits the selected camera's connection settings in text boxes that hold values as
''' text, such as "15 seconds" or "Yes"/"No", changed by left and right buttons. Assigning
''' SelectedCamera fills the boxes from the camera's Infos through LoadConnectionInfos.
''' ApplyConnectionInfos parses the boxes back into the Jpeg or Mjpeg infos object and then reloads,
''' while CancelConnectionInfos only reloads, which drops unapplied edits. Each setting has a
''' Set/Get pair that turns a value into text and back, and the click handlers read, change and
''' rewrite through that pair. The panel is disabled when no camera is set or its type is neither
''' Jpeg nor Mjpeg.
''' </summary>
Public Class CameraInfosPanelConnection
#Region "Propriétés"
    Private _SelectedCamera As Camera
    Public Property SelectedCamera() As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(value As Camera)
            _SelectedCamera = value
            ' Every assignment reloads the boxes; assigning Nothing only disables the panel and
            ' leaves the previous texts shown.
            LoadConnectionInfos()
        End Set
    End Property
#End Region

#Region "Méthodes"
    Public Sub LoadConnectionInfos()
        If _SelectedCamera IsNot Nothing Then
            ' Layout stays suspended while several boxes change; every path through this branch
            ' reaches ResumeLayout below.
            Me.SuspendLayout()
            Me.Enabled = True
            If _SelectedCamera.Infos.CameraType = CameraType.JpegCamera Then
                Dim infos As JpegCameraInfos = CType(_SelectedCamera.Infos, JpegCameraInfos)
                SetKTB_RT(infos.RequestTimeOut)
                SetKTB_SCG(infos.UseSeparateConnectionGroup)
                ' Only whether a proxy exists is shown; applying "Yes" later replaces it with
                ' WebCamerasUtilities.DefaultProxy, not the camera's own proxy object.
                If infos.Proxy IsNot Nothing Then
                    SetKTB_PU(True)
                Else
                    SetKTB_PU(False)
                End If
                SetKTB_PC(infos.PreventCaching)
                ' Prevent caching exists only for Jpeg cameras and the user agent only for Mjpeg
                ' ones, so the box a type lacks is blanked and disabled.
                KTB_PC.Enabled = True
                KTB_HUA.Text = ""
                KTB_HUA.Enabled = False
            ElseIf _SelectedCamera.Infos.CameraType = CameraType.MjpegCamera Then
                Dim infos As MjpegCameraInfos = CType(_SelectedCamera.Infos, MjpegCameraInfos)
                SetKTB_RT(infos.RequestTimeOut)
                SetKTB_SCG(infos.UseSeparateConnectionGroup)
                If infos.Proxy IsNot Nothing Then
                    SetKTB_PU(True)
                Else
                    SetKTB_PU(False)
                End If
                KTB_PC.Text = ""
                KTB_PC.Enabled = False
                KTB_HUA.Text = infos.HttpUserAgent
                KTB_HUA.Enabled = True
            Else
                ' A camera type other than Jpeg or Mjpeg gets an empty, disabled panel.
                Me.Enabled = False
                KTB_RT.Clear()
                KTB_SCG.Clear()
                KTB_PU.Clear()
                KTB_PC.Clear()
                KTB_HUA.Clear()
            End If
            Me.ResumeLayout()
        Else
            Me.Enabled = False
        End If
    End Sub
    Public Sub ApplyConnectionInfos()
        If _SelectedCamera IsNot Nothing Then
            ' Any other camera type writes nothing, but the boxes are still reloaded below.
            If _SelectedCamera.Infos.CameraType = CameraType.JpegCamera Then
                Dim infos As JpegCameraInfos = CType(_SelectedCamera.Infos, JpegCameraInfos)
                infos.RequestTimeOut = GetKTB_RT()
                infos.UseSeparateConnectionGroup = GetKTB_SCG()
                If GetKTB_PU() Then
                    infos.Proxy = WebCamerasUtilities.DefaultProxy
                Else
                    infos.Proxy = Nothing
                End If
                infos.PreventCaching = GetKTB_PC()
            ElseIf _SelectedCamera.Infos.CameraType = CameraType.MjpegCamera Then
                Dim infos As MjpegCameraInfos = CType(_SelectedCamera.Infos, MjpegCameraInfos)
                infos.RequestTimeOut = GetKTB_RT()
                infos.UseSeparateConnectionGroup = GetKTB_SCG()
                If GetKTB_PU() Then
                    infos.Proxy = WebCamerasUtilities.DefaultProxy
                Else
                    infos.Proxy = Nothing
                End If
                infos.HttpUserAgent = KTB_HUA.Text
            End If
            ' Reloading rewrites the boxes from the stored values, so text such as "Maybe" in a
            ' Yes/No box shows as "No" after applying.
            LoadConnectionInfos()
        End If
    End Sub
    Public Sub CancelConnectionInfos()
        LoadConnectionInfos()
    End Sub

    Private Sub SetKTB_RT(ByVal value As Integer)
        KTB_RT.Text = String.Format("{0} seconds", value)
    End Sub
    ''' <summary>
    ''' Takes the digits before the first space, so "15 seconds" gives 15; text with no space makes
    ''' Substring throw, and a non-numeric start makes CInt throw.
    ''' </summary>
    Private Function GetKTB_RT() As Integer
        Dim index As Integer = KTB_RT.Text.IndexOf(" "c)
        Return CInt(KTB_RT.Text.Substring(0, index))
    End Function
    Private Sub KTB_RT_Left_Click(sender As Object, e As EventArgs) Handles KTB_RT_Left.Click
        Dim res As Integer = GetKTB_RT()
        ' Steps go down by 5 and wrap only when the result is exactly 0, so 5 becomes 60.
        res -= 5
        If res = 0 Then
            res = 60
        End If
        SetKTB_RT(res)
    End Sub
    Private Sub KTB_RT_Right_Click(sender As Object, e As EventArgs) Handles KTB_RT_Right.Click
        Dim res As Integer = GetKTB_RT()
        res += 5
        ' 60 plus 5 gives 65, which wraps to 5, keeping the range 5 to 60 for multiples of 5.
        If res = 65 Then
            res = 5
        End If
        SetKTB_RT(res)
    End Sub

    Private Sub SetKTB_SCG(ByVal value As Boolean)
        If value Then
            KTB_SCG.Text = "Yes"
        Else
            KTB_SCG.Text = "No"
        End If
    End Sub
    Private Function GetKTB_SCG() As Boolean
        ' The match is case-sensitive, so "yes" reads as False.
        Select Case KTB_SCG.Text
            Case "Yes"
                Return True
            Case Else ' Default au cas ou quelqu'un se bidouillerait.
                Return False
        End Select
    End Function
    ''' <summary>
    ''' With only two values, the left and right buttons both just invert the setting.
    ''' </summary>
    Private Sub KTB_SCG_Left_Click(sender As Object, e As EventArgs) Handles KTB_SCG_Left.Click
        Dim res As Boolean = GetKTB_SCG()
        res = Not res
        SetKTB_SCG(res)
    End Sub
    Private Sub KTB_SCG_Right_Click(sender As Object, e As EventArgs) Handles KTB_SCG_Right.Click
        Dim res As Boolean = GetKTB_SCG()
        res = Not res
        SetKTB_SCG(res)
    End Sub

    Private Sub SetKTB_PU(ByVal value As Boolean)
        If value Then
            KTB_PU.Text = "Yes"
        Else
            KTB_PU.Text = "No"
        End If
    End Sub
    Private Function GetKTB_PU() As Boolean
        Select Case KTB_PU.Text
            Case "Yes"
                Return True
            Case Else ' Default au cas ou quelqu'un se bidouillerait.
                Return False
        End Select
    End Function
    Private Sub KTB_PU_Left_Click(sender As Object, e As EventArgs) Handles KTB_PU_Left.Click
        Dim res As Boolean = GetKTB_PU()
        res = Not res
        SetKTB_PU(res)
    End Sub
    Private Sub KTB_PU_Right_Click(sender As Object, e As EventArgs) Handles KTB_PU_Right.Click
        Dim res As Boolean = GetKTB_PU()
        res = Not res
        SetKTB_PU(res)
    End Sub

    Private Sub SetKTB_PC(ByVal value As Boolean)
        If value Then
            KTB_PC.Text = "Yes"
        Else
            KTB_PC.Text = "No"
        End If
    End Sub
    Private Function GetKTB_PC() As Boolean
        Select Case KTB_PC.Text
            Case "Yes"
                Return True
            Case Else ' Default au cas ou quelqu'un se bidouillerait.
                Return False
        End Select
    End Function
    Private Sub KTB_PC_Left_Click(sender As Object, e As EventArgs) Handles KTB_PC_Left.Click
        Dim res As Boolean = GetKTB_PC()
        res = Not res
        SetKTB_PC(res)
    End Sub
    Private Sub KTB_PC_Right_Click(sender As Object, e As EventArgs) Handles KTB_PC_Right.Click
        Dim res As Boolean = GetKTB_PC()
        res = Not res
        SetKTB_PC(res)
    End Sub

    Private Sub KTB_HUA_BSA_Reset_Click(sender As Object, e As EventArgs) Handles KTB_HUA_BSA_Reset.Click
        ' The new text reaches the camera only when ApplyConnectionInfos runs for an Mjpeg camera.
        KTB_HUA.Text = "Mozilla/5.0"
    End Sub
#End Region
End Class
