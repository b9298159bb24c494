' Holds the identity of a local DirectShow capture device (display name, generated camera id,
' camera type, device name and moniker) and owns a VideoCaptureDevice built from that moniker. An
' instance is created from a moniker, copied from a loaded instance, or rebuilt by
' deserialization. In every case the video source is recreated from the device id, because it is
' never serialized. LocalCameraDevice takes this object's VideoSource and runs it.
Option Explicit On
Option Infer Off
Option Strict On

Imports AForge.Video
Imports AForge.Video.DirectShow

Imports System.Runtime.Serialization

<Serializable>
Public Class LocalCameraInfos
    Implements ICameraInfos
    Implements ISerializable
    Implements IDisposable

    Private _CameraName As String, _
            _CameraId As String, _
            _CameraType As CameraType

    Private _DeviceName As String, _
            _DeviceId As String

    ''' <summary>
    ''' Created in every constructor from _DeviceId and dropped on Dispose.
    ''' </summary>
    Private _VideoSource As VideoCaptureDevice

    Public Event CameraRenamed As EventHandler(Of CameraRenamedReport) Implements ICameraInfos.CameraRenamed

#Region "Constructors"
    Sub New(deviceid As String)
        Dim infos As FilterInfo,
            curtime As TimeSpan
        curtime = Now.TimeOfDay
        infos = New FilterInfo(deviceid)

        ' Numbers default names from the shared counter, so successive instances get Local Camera
        ' 1, Local Camera 2, and so on.
        _CameraName = String.Format("Local Camera {0}", _Count)
        _CameraId = LocalCameraId(curtime)
        _CameraType = Global.CamerasWCL.CameraType.LocalCamera

        _DeviceName = infos.Name
        _DeviceId = infos.MonikerString

        _VideoSource = New VideoCaptureDevice(_DeviceId)

        ' Only this constructor advances the counter, so copies and deserialized instances do not
        ' use up a number.
        _Count += 1
    End Sub
    Protected Sub New(loadedlci As LocalCameraInfos)
        Dim curtime As TimeSpan
        curtime = Now.TimeOfDay

        _CameraName = loadedlci.CameraName
        ' Gets a fresh id from LocalCameraId and the current time of day instead of keeping the
        ' loaded instance's id; the name, type and device fields are copied.
        _CameraId = LocalCameraId(curtime)
        _CameraType = loadedlci.CameraType

        _DeviceName = loadedlci.DeviceName
        _DeviceId = loadedlci.DeviceId

        _VideoSource = New VideoCaptureDevice(_DeviceId)
    End Sub
    Protected Sub New(info As SerializationInfo, context As StreamingContext)
        If info Is Nothing Then
            Throw New ArgumentNullException("info", "Null Serialization Info")
        End If
        _CameraName = info.GetString("_CameraName")
        _CameraId = info.GetString("_CameraId")
        ' The type is read under the key _DeviceType, which GetObjectData writes; the two keys
        ' must stay identical.
        _CameraType = CType(info.GetValue("_DeviceType", GetType(CameraType)), CameraType)
        _DeviceName = info.GetString("_DeviceName")
        _DeviceId = info.GetString("_DeviceId")
        _VideoSource = New VideoCaptureDevice(_DeviceId)
    End Sub
    Public Overridable Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
        If info Is Nothing Then
            Throw New ArgumentNullException("info", "Null Serialization Info")
        End If
        info.AddValue("_CameraName", _CameraName)
        info.AddValue("_CameraId", _CameraId)
        ' Only the five identity fields are written; the video source is rebuilt from _DeviceId on
        ' load.
        info.AddValue("_DeviceType", _CameraType, GetType(CameraType))
        info.AddValue("_DeviceName", _DeviceName)
        info.AddValue("_DeviceId", _DeviceId)
    End Sub
#End Region

#Region "Public Properties"

    Public Property CameraName As String Implements ICameraInfos.CameraName
        Get
            Return _CameraName
        End Get
        Set(value As String)
            ' Blank names and names equal to the current one ignoring case are dropped, so
            ' renaming cam to CAM keeps the old casing and raises no event.
            If (Not String.IsNullOrWhiteSpace(value)) AndAlso String.Compare(_CameraName, value, True) <> 0 Then
                _CameraName = value
                RaiseEvent CameraRenamed(Me, New CameraRenamedReport(_CameraName))
            End If
        End Set
    End Property
    Public ReadOnly Property CameraId As String Implements ICameraInfos.CameraId
        Get
            Return _CameraId
        End Get
    End Property
    Public ReadOnly Property CameraType As CameraType Implements ICameraInfos.CameraType
        Get
            Return _CameraType
        End Get
    End Property

    Public ReadOnly Property DeviceName As String Implements ICameraInfos.DeviceName
        Get
            Return _DeviceName
        End Get
    End Property
    Public ReadOnly Property DeviceId As String Implements ICameraInfos.DeviceId
        Get
            Return _DeviceId
        End Get
    End Property

    Public ReadOnly Property VideoSource As IVideoSource Implements ICameraInfos.VideoSource
        Get
            Return _VideoSource
        End Get
    End Property

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls
    ''' <summary>
    ''' Shared by all instances and starts at 1; it is read and advanced without locking.
    ''' </summary>
    Private Shared _Count As Integer = 1

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' A running source is stopped and awaited first, so its capture thread has ended
                ' before the reference is dropped.
                If _VideoSource.IsRunning = True Then
                    _VideoSource.SignalToStop()
                    _VideoSource.WaitForStop()
                End If

                _VideoSource = Nothing
            End If
        End If
        disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
