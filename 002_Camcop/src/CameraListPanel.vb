Imports AForge.Video.DirectShow
Imports CamerasWCL
Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' The saved list of cameras. The list owns the infos it holds: a removed or reloaded-over camera
''' is disposed, and one disposed by a Camera is replaced by a copy when the list shows again.
''' </summary>
Public Class CameraListPanel

    ''' <summary>
    ''' Same order as the names in CameraList_KLB, so an index in one is the same camera in the
    ''' other.
    ''' </summary>
    Private _Cameras As New List(Of ICameraInfos)
    ''' <summary>
    ''' The camera last announced by CameraInfosSelected, so a selection is announced only once.
    ''' </summary>
    Private _SelectedInfos As ICameraInfos
    ''' <summary>
    ''' Set while this panel changes the list box, whose own selection events are then ignored.
    ''' </summary>
    Private _Filling As Boolean

    Public Event CameraInfosSelected As EventHandler(Of CameraInfosSelectedEventArgs)
    Public Event CameraListEmpty As EventHandler

    ''' <summary>
    ''' One file for the whole pack, named like Infos.cif, Notes.cnf and Reports.crf.
    ''' </summary>
    Private ReadOnly Property ListFilePath As String
        Get
            Return IO.Path.Combine(CameraDirectory.PackLocation, "List.clf")
        End Get
    End Property

#Region "List changes"

    ''' <summary>
    ''' Replaces the list by the saved one, or by an empty list when nothing was saved yet.
    ''' </summary>
    Private Sub LoadList()
        _Filling = True
        For Each ci As ICameraInfos In _Cameras
            RemoveHandler ci.CameraRenamed, AddressOf Camera_CameraRenamed
            CType(ci, IDisposable).Dispose()
        Next
        _Cameras.Clear()
        CameraList_KLB.Items.Clear()
        If IO.File.Exists(ListFilePath) Then
            _Cameras.AddRange(CType(PersistingUtilities.LoadData(ListFilePath), List(Of ICameraInfos)))
        End If
        For Each ci As ICameraInfos In _Cameras
            AddHandler ci.CameraRenamed, AddressOf Camera_CameraRenamed
            CameraList_KLB.Items.Add(ci.CameraName)
        Next
        _Filling = False
        SelectCamera(0)
    End Sub

    Private Sub AddCamera(ByVal ci As ICameraInfos)
        _Filling = True
        _Cameras.Add(ci)
        AddHandler ci.CameraRenamed, AddressOf Camera_CameraRenamed
        CameraList_KLB.Items.Add(ci.CameraName)
        _Filling = False
        SelectCamera(_Cameras.Count - 1)
    End Sub

    ''' <summary>
    ''' Ends every change of the list: selects the camera at index (or the last one) and raises
    ''' CameraInfosSelected, or raises CameraListEmpty when there is no camera.
    ''' </summary>
    Private Sub SelectCamera(ByVal index As Integer)
        If _Cameras.Count = 0 Then
            _SelectedInfos = Nothing
            HeaderTSL_CameraType.Image = Nothing
            HeaderTSL_CameraType.Text = ""
            RaiseEvent CameraListEmpty(Me, EventArgs.Empty)
        Else
            CameraList_KLB.SelectedIndex = Math.Min(Math.Max(index, 0), _Cameras.Count - 1)
            RaiseSelected()
        End If
    End Sub

    Private Sub RaiseSelected()
        Dim i As Integer = CameraList_KLB.SelectedIndex
        If i >= 0 AndAlso _Cameras(i) IsNot _SelectedInfos Then
            _SelectedInfos = _Cameras(i)
            ' Same pictures as CameraPanel's header: Local for local cameras, Webcam for the rest.
            If _SelectedInfos.CameraType = CameraType.LocalCamera Then
                HeaderTSL_CameraType.Image = My.Resources.Img_Camera
            Else
                HeaderTSL_CameraType.Image = My.Resources.Img_Webcam
            End If
            HeaderTSL_CameraType.Text = _SelectedInfos.CameraType.ToString()
            RaiseEvent CameraInfosSelected(Me, New CameraInfosSelectedEventArgs(_SelectedInfos))
        End If
    End Sub

#End Region

#Region "Handle evenements"

    Private Sub CameraListPanel_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Not from the constructor: the owner's WithEvents field is set only after it returns, so
        ' the first events would reach no handler.
        LoadList()
    End Sub

    ''' <summary>
    ''' A Camera disposes the infos it was given when it is shut down, which leaves VideoSource
    ''' Nothing. Its settings can still be saved, so a copy made through a file takes its place,
    ''' with the same CameraId and any change made while the camera ran.
    ''' </summary>
    Private Sub CameraListPanel_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Return
        Dim renewed As Boolean = False
        _Filling = True
        For i As Integer = 0 To _Cameras.Count - 1
            If _Cameras(i).VideoSource Is Nothing Then
                Dim tmp As String = IO.Path.GetTempFileName()
                PersistingUtilities.PersistData(_Cameras(i), tmp)
                RemoveHandler _Cameras(i).CameraRenamed, AddressOf Camera_CameraRenamed
                _Cameras(i) = CType(PersistingUtilities.LoadData(tmp), ICameraInfos)
                AddHandler _Cameras(i).CameraRenamed, AddressOf Camera_CameraRenamed
                IO.File.Delete(tmp)
                CameraList_KLB.Items(i) = _Cameras(i).CameraName
                renewed = True
            End If
        Next
        _Filling = False
        ' The selected camera is announced again, so the settings panels and the Load button get
        ' the copy.
        If renewed Then SelectCamera(CameraList_KLB.SelectedIndex)
    End Sub

    Private Sub CameraList_KLB_SelectedValueChanged(sender As Object, e As EventArgs) Handles CameraList_KLB.SelectedValueChanged
        If Not _Filling Then RaiseSelected()
    End Sub

    Private Sub Camera_CameraRenamed(sender As Object, e As CameraRenamedReport)
        Dim ci As ICameraInfos = CType(sender, ICameraInfos)
        _Filling = True
        CameraList_KLB.Items(_Cameras.IndexOf(ci)) = ci.CameraName
        _Filling = False
    End Sub

    Private Sub HeaderTSB_Add_DropDownOpening(sender As Object, e As EventArgs) Handles HeaderTSB_Add.DropDownOpening
        ' The devices are listed again on each opening, so one plugged in meanwhile shows up.
        HeaderTSMI_AddLocal.DropDownItems.Clear()
        For Each fi As FilterInfo In New FilterInfoCollection(FilterCategory.VideoInputDevice)
            HeaderTSMI_AddLocal.DropDownItems.Add(fi.Name, My.Resources.Img_Camera, AddressOf LocalDevice_Click).Tag = fi.MonikerString
        Next
        HeaderTSMI_AddLocal.Enabled = HeaderTSMI_AddLocal.DropDownItems.Count > 0
    End Sub

    Private Sub LocalDevice_Click(sender As Object, e As EventArgs)
        AddCamera(New LocalCameraInfos(CStr(CType(sender, ToolStripItem).Tag)))
    End Sub

    Private Sub HeaderTSMI_AddWeb_Click(sender As Object, e As EventArgs) Handles HeaderTSMI_AddJpeg.Click, HeaderTSMI_AddMjpeg.Click
        Dim title As String = CType(sender, ToolStripItem).Text.TrimEnd("."c)
        Dim url As String = InputBox("Camera URL:", title, "http://")
        If url = "" Then Return

        Dim ci As ICameraInfos
        If sender Is HeaderTSMI_AddJpeg Then
            ci = New JpegCameraInfos(url)
        Else
            ci = New MjpegCameraInfos(url)
        End If
        AddCamera(ci)
    End Sub

    Private Sub HeaderTSB_Remove_Click(sender As Object, e As EventArgs) Handles HeaderTSB_Remove.Click
        Dim i As Integer = CameraList_KLB.SelectedIndex
        If i < 0 Then Return
        Dim ci As ICameraInfos = _Cameras(i)
        _Filling = True
        RemoveHandler ci.CameraRenamed, AddressOf Camera_CameraRenamed
        _Cameras.RemoveAt(i)
        CameraList_KLB.Items.RemoveAt(i)
        _Filling = False
        ' The camera after the removed one, or the one before when the last was removed.
        SelectCamera(i)
        ' Disposed once the settings panels show another camera or none. CameraSelectPanel lets
        ' it go once the list empties, and the home page does not load a disposed camera.
        CType(ci, IDisposable).Dispose()
    End Sub

    Private Sub HeaderTSB_Save_Click(sender As Object, e As EventArgs) Handles HeaderTSB_Save.Click
        PersistingUtilities.PersistData(_Cameras, ListFilePath)
    End Sub

    Private Sub HeaderTSB_Update_Click(sender As Object, e As EventArgs) Handles HeaderTSB_Update.Click
        LoadList()
    End Sub

#End Region

End Class
