' Holds the settings of one JPEG web camera together with the JPEGStream they configure. Each
' settings property writes through to the stream as it is set, so the stream carries the current
' values; SetURL changes the source the same way. Instances are built from a URL, copied from
' another instance, or restored by serialization, and each path creates the stream before calling
' the setters. Dispose stops the stream if it runs and releases it.
Imports System.Net
Imports System.Runtime.Serialization
Imports AForge.Video


<Serializable()> _
Public Class JpegCameraInfos : Implements ICameraInfos, ISerializable, IDisposable

#Region "Instance Variables"
    ''' <summary>
    ''' Numbers the default names. It is shared by all instances and advanced only by the URL
    ''' constructor, so copied or deserialized instances take no number.
    ''' </summary>
    Private Shared _Count As Integer = 1

    Private _CameraName As String
    Private _CameraId As String
    Private _CameraType As CameraType
    Private _DeviceName As String
    Private _DeviceId As String
    Private _VideoSource As JPEGStream

    Private _ForceBasicAuthentication As Boolean
    Private _Login As String
    Private _Password As String
    Private _RequestTimeOut As Integer
    Private _UseSeparateConnectionGroup As Boolean
    Private _Proxy As IWebProxy
    Private _PreventCaching As Boolean

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Builds a stream for url, then reads the stream's own defaults back through the setters,
    ''' which store them and write them to the stream again. The timeout converts from milliseconds
    ''' to seconds: a stream timeout of 10000 ms becomes 10, kept because it lies within 5 to 60.
    ''' </summary>
    Public Sub New(ByVal url As String)
        Dim currentnow As TimeSpan = System.DateTime.Now.TimeOfDay
        _VideoSource = New JPEGStream(url)
        ' Derived from the current time of day through the JpegCameraId extension.
        _CameraId = currentnow.JpegCameraId()
        _CameraName = String.Format("Jpeg Web Camera {0}", _Count)
        _CameraType = CameraType.JpegCamera
        _DeviceName = WebCamerasUtilities.WebCamDeviceName(url)
        _DeviceId = url
        ForceBasicAuthentication = True
        Login = _VideoSource.Login
        Password = _VideoSource.Password
        RequestTimeOut = CInt(_VideoSource.RequestTimeout / 1000)
        UseSeparateConnectionGroup = _VideoSource.SeparateConnectionGroup
        Proxy = _VideoSource.Proxy
        ' Caching prevention is turned on only when the stream has a proxy.
        If _Proxy IsNot Nothing Then
            PreventCaching = True
        Else
            PreventCaching = False
        End If
        _Count += 1
    End Sub

#End Region

#Region "Instance Properties"

    Public Property CameraName As String Implements ICameraInfos.CameraName
        Get
            Return _CameraName
        End Get
        Set(ByVal value As String)
            ' The comparison ignores case, so renaming "cam" to "CAM" neither stores the new
            ' casing nor raises CameraRenamed.
            If String.Compare(_CameraName, value, True) <> 0 Then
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

    Public Property ForceBasicAuthentication As Boolean
        Get
            Return _ForceBasicAuthentication
        End Get
        Set(ByVal value As Boolean)
            _ForceBasicAuthentication = value
            _VideoSource.ForceBasicAuthentication = _ForceBasicAuthentication
        End Set
    End Property
    Public Property Login As String
        Get
            Return _Login
        End Get
        Set(ByVal value As String)
            _Login = value
            _VideoSource.Login = _Login
        End Set
    End Property
    Public Property Password As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
            _VideoSource.Password = _Password
        End Set
    End Property
    ''' <summary>
    ''' In seconds, while the stream itself takes milliseconds.
    ''' </summary>
    Public Property RequestTimeOut As Integer
        Get
            Return _RequestTimeOut
        End Get
        Set(ByVal value As Integer)
            ' Values outside 5 to 60 are dropped without error, leaving the previous value: 30
            ' sets the stream to 30000 ms, while 90 changes nothing.
            If value >= 5 AndAlso value <= 60 Then
                _RequestTimeOut = value
                _VideoSource.RequestTimeout = _RequestTimeOut * 1000
            End If
        End Set
    End Property
    Public Property UseSeparateConnectionGroup As Boolean
        Get
            Return _UseSeparateConnectionGroup
        End Get
        Set(ByVal value As Boolean)
            _UseSeparateConnectionGroup = value
            _VideoSource.SeparateConnectionGroup = _UseSeparateConnectionGroup
        End Set
    End Property
    Public Property Proxy As IWebProxy
        Get
            Return _Proxy
        End Get
        Set(ByVal value As IWebProxy)
            _Proxy = value
            _VideoSource.Proxy = _Proxy
        End Set
    End Property
    Public Property PreventCaching As Boolean
        Get
            Return _PreventCaching
        End Get
        Set(ByVal value As Boolean)
            _PreventCaching = value
            _VideoSource.PreventCaching = _PreventCaching
        End Set
    End Property

#End Region

#Region "Instance Methods: Specific"

    ''' <summary>
    ''' Changes the URL without touching DeviceName. JpegCameraDevice uses it to switch to a sized
    ''' URL and to restore the old one on failure.
    ''' </summary>
    Public Sub SetURL(ByVal url As String)
        _DeviceId = url
        _VideoSource.Source = url
    End Sub
#End Region

#Region "Instance: Public Events"

    Public Event CameraRenamed As EventHandler(Of CameraRenamedReport) Implements ICameraInfos.CameraRenamed

#End Region

#Region "Instance: Serialization"

    ''' <summary>
    ''' Copies another instance's settings but gives the copy a fresh id and its own stream on the
    ''' same URL. The name is reused and _Count is not advanced.
    ''' </summary>
    Protected Sub New(ByVal loadedjci As JpegCameraInfos)
        Dim currentnow As TimeSpan = System.DateTime.Now.TimeOfDay
        _CameraName = loadedjci.CameraName
        _CameraId = currentnow.JpegCameraId()
        _CameraType = loadedjci.CameraType
        _DeviceName = loadedjci.DeviceName
        _DeviceId = loadedjci.DeviceId
        ' Must exist before the setters below, each of which writes to it.
        _VideoSource = New JPEGStream(_DeviceId)
        ForceBasicAuthentication = loadedjci.ForceBasicAuthentication
        Login = loadedjci.Login
        Password = loadedjci.Password
        RequestTimeOut = loadedjci.RequestTimeOut
        UseSeparateConnectionGroup = loadedjci.UseSeparateConnectionGroup
        Proxy = loadedjci.Proxy
        PreventCaching = loadedjci.PreventCaching
    End Sub

    ''' <summary>
    ''' Restores the values written by GetObjectData, key by key; the camera type travels under the
    ''' "_DeviceType" key. The stream is not serialized but rebuilt from the restored URL, and the
    ''' stored id is kept, unlike in the copy constructor.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        If info Is Nothing Then Throw New ArgumentNullException("info", "Null Serialization Info")

        _CameraName = info.GetString("_CameraName")
        _CameraId = info.GetString("_CameraId")
        _CameraType = info.GetValue("_DeviceType", GetType(CameraType))
        _DeviceName = info.GetString("_DeviceName")
        _DeviceId = info.GetString("_DeviceId")
        _VideoSource = New JPEGStream(_DeviceId)
        ForceBasicAuthentication = info.GetBoolean("_ForceBasicAuthentication")
        Login = info.GetString("_Login")
        Password = info.GetString("_Password")
        ' A stored timeout outside 5 to 60 is ignored by the setter, leaving 0.
        RequestTimeOut = info.GetInt32("_RequestTimeOut")
        UseSeparateConnectionGroup = info.GetBoolean("_UseSeparateConnectionGroup")
        Proxy = info.GetValue("_Proxy", GetType(IWebProxy))
        PreventCaching = info.GetBoolean("_PreventCaching")
    End Sub

    ''' <summary>
    ''' Writes each setting under a key that the deserializing constructor reads back, so the keys
    ''' here and there must stay identical. The stream is left out and rebuilt on load.
    ''' </summary>
    Public Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
        If info Is Nothing Then Throw New ArgumentNullException("info", "Null Serialization Info")

        info.AddValue("_CameraName", _CameraName)
        info.AddValue("_CameraId", _CameraId)
        info.AddValue("_DeviceType", _CameraType, GetType(CameraType))
        info.AddValue("_DeviceName", _DeviceName)
        info.AddValue("_DeviceId", _DeviceId)
        info.AddValue("_ForceBasicAuthentication", _ForceBasicAuthentication)
        info.AddValue("_Login", _Login)
        info.AddValue("_Password", _Password)
        info.AddValue("_RequestTimeOut", _RequestTimeOut)
        info.AddValue("_UseSeparateConnectionGroup", _UseSeparateConnectionGroup)
        info.AddValue("_Proxy", _Proxy, GetType(IWebProxy))
        info.AddValue("_PreventCaching", _PreventCaching)
    End Sub
#End Region

#Region "Instance: IDisposable Implementation"
    Private disposedValue As Boolean = False

    ''' <summary>
    ''' Stops the stream only if it runs, waiting for its thread to end, then drops the reference.
    ''' Later calls do nothing once disposedValue is set.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _VideoSource.IsRunning Then
                    _VideoSource.SignalToStop()
                    _VideoSource.WaitForStop()
                End If
                _VideoSource = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
