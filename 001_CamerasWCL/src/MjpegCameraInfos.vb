Imports System.Runtime.Serialization
Imports System.Net
Imports AForge.Video

''' <summary>
''' MJPEG Web Camera Infos class
''' </summary>
''' <remarks></remarks>
<Serializable()> Public Class MjpegCameraInfos
    Implements ICameraInfos, ISerializable, IDisposable

#Region "Private Fields"
    ''' <summary>
    ''' Shared across all instances and starting at 1. Only the URL constructor reads and
    ''' increments it, for default names.
    ''' </summary>
    Private Shared _Count As Integer = 1
    Private _CameraName As String
    Private _CameraId As String
    Private _CameraType As CameraType

    Private _DeviceName As String
    Private _DeviceId As String

    ''' <summary>
    ''' Created and owned by this object. MjpegCameraDevice drives the same instance.
    ''' </summary>
    Private _VideoSource As MJPEGStream

    Private _ForceBasicAuthentication As Boolean
    Private _Login As String
    Private _Password As String
    Private _RequestTimeOut As Integer
    Private _UseSeparateConnectionGroup As Boolean
    Private _Proxy As IWebProxy
    Private _HttpUserAgent As String
#End Region

#Region "Public ICameraInfos Properties"
    ''' <summary>
    ''' Camera Name defined by the user
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CameraName As String _
        Implements ICameraInfos.CameraName
        Get
            Return _CameraName
        End Get
        Set(value As String)
            ' Case-insensitive, so a rename that changes only letter case is ignored and
            ' raises no CameraRenamed. String.Compare treats two Nothing values as equal.
            If String.Compare(_CameraName, value, True) = 0 Then
                Exit Property
            Else
                _CameraName = value
                RaiseEvent CameraRenamed(Me, New CameraRenamedReport(_CameraName))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Camera Id given by the system
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CameraId As String _
        Implements ICameraInfos.CameraId
        Get
            Return _CameraId
        End Get
    End Property

    ''' <summary>
    ''' Camera Type value
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CameraType As CameraType _
        Implements ICameraInfos.CameraType
        Get
            Return _CameraType
        End Get
    End Property

    ''' <summary>
    ''' Camera Device Name recognizable
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DeviceName As String _
        Implements ICameraInfos.DeviceName
        Get
            Return _DeviceName
        End Get
    End Property

    ''' <summary>
    ''' Camera Device Id consist in an string url
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DeviceId As String _
        Implements ICameraInfos.DeviceId
        Get
            Return _DeviceId
        End Get
    End Property

    ''' <summary>
    ''' Camera VideoSource MJPEGStream object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property VideoSource As IVideoSource _
        Implements ICameraInfos.VideoSource
        Get
            Return _VideoSource
        End Get
    End Property
#End Region

#Region "Public MjpegCameraInfos Properties"
    ''' <summary>
    ''' Get or set the Force Basic Authentication value use by the MJPEGStream object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ForceBasicAuthentication As Boolean
        Get
            Return _ForceBasicAuthentication
        End Get
        Set(value As Boolean)
            _ForceBasicAuthentication = value
            ' Each setter writes through to the stream so the field and the stream agree.
            ' _VideoSource must be assigned before any setter runs, and every constructor does
            ' that first.
            _VideoSource.ForceBasicAuthentication = _ForceBasicAuthentication
        End Set
    End Property

    ''' <summary>
    ''' Get or set the Login value to use by the MJPEGStream object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Login As String
        Get
            Return _Login
        End Get
        Set(value As String)
            _Login = value
            _VideoSource.Login = _Login
        End Set
    End Property

    ''' <summary>
    ''' Get or set the Password value to use by the MJPEGStream object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Password As String
        Get
            Return _Password
        End Get
        Set(value As String)
            _Password = value
            _VideoSource.Password = _Password
        End Set
    End Property

    ''' <summary>
    ''' Get or set the Request Time Out value to use with the MJPEGStream object. Value between 5 to 60 seconds
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RequestTimeOut As Integer
        Get
            Return _RequestTimeOut
        End Get
        Set(value As Integer)
            ' Values outside 5 to 60 are ignored silently and the previous value is kept.
            If value < 5 OrElse value > 60 Then
                Exit Property
            Else
                _RequestTimeOut = value
                ' Seconds to milliseconds: 30 becomes 30000.
                _VideoSource.RequestTimeout = _RequestTimeOut * 1000
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get or set the Use Separate Connection Group value use by the MJPEGStream object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseSeparateConnectionGroup As Boolean
        Get
            Return _UseSeparateConnectionGroup
        End Get
        Set(value As Boolean)
            _UseSeparateConnectionGroup = value
            _VideoSource.SeparateConnectionGroup = _UseSeparateConnectionGroup
        End Set
    End Property

    ''' <summary>
    ''' Get or set the Proxy value use by the MJPEGStream object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Proxy As IWebProxy
        Get
            Return _Proxy
        End Get
        Set(value As IWebProxy)
            _Proxy = value
            _VideoSource.Proxy = _Proxy
        End Set
    End Property

    ''' <summary>
    ''' Get or set the Http User Agent use by the MJPEGStream object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HttpUserAgent As String
        Get
            Return _HttpUserAgent
        End Get
        Set(value As String)
            _HttpUserAgent = value
            _VideoSource.HttpUserAgent = _HttpUserAgent
        End Set
    End Property

    ''' <summary>
    ''' Set the Video Url of the device and of the MJPEGStream object
    ''' </summary>
    ''' <param name="url"></param>
    ''' <remarks></remarks>
    Public Sub SetURL(ByVal url As String)
        ' DeviceId and the stream Source change together. MjpegCameraDevice relies on this to
        ' switch and restore resolution URLs.
        _DeviceId = url
        _VideoSource.Source = url
    End Sub
#End Region

#Region "New"
    ''' <summary>
    ''' Create a new MjpegCameraInfos
    ''' </summary>
    ''' <param name="url">URL string for the MJPEG Web Camera</param>
    ''' <remarks></remarks>
    Public Sub New(url As String)
        ' Initialize the MjpegCameraInfos object
        Dim currentnow = Now.TimeOfDay
        _VideoSource = New MJPEGStream(url)
        _CameraId = MjpegCameraId(currentnow)
        ' Uses the count before the increment below, so the first camera is named "Mjpeg Web
        ' Camera 1".
        _CameraName = String.Format("Mjpeg Web Camera {0}", _Count)
        _CameraType = CameraType.MjpegCamera
        _DeviceName = WebCamerasUtilities.WebCamDeviceName(url)
        _DeviceId = url

        ' New cameras force basic authentication whatever the stream's default is.
        ForceBasicAuthentication = True
        ' Reading the stream's defaults and passing them through the setters copies them into
        ' the fields.
        Login = _VideoSource.Login
        Password = _VideoSource.Password
        ' Milliseconds to seconds, rounded by CInt: 10000 gives 10. A result outside 5 to 60
        ' is rejected by the setter, leaving RequestTimeOut at 0.
        RequestTimeOut = CInt(_VideoSource.RequestTimeout / 1000)
        UseSeparateConnectionGroup = _VideoSource.SeparateConnectionGroup
        Proxy = _VideoSource.Proxy
        HttpUserAgent = _VideoSource.HttpUserAgent

        _Count += 1
    End Sub
#End Region

#Region "Camera Events"

    ''' <summary>
    ''' Raised when the Camera Renamed
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CameraRenamed As EventHandler(Of CameraRenamedReport) _
        Implements ICameraInfos.CameraRenamed

#End Region

#Region "Serialize Implementation"
    ''' <summary>
    ''' Protected constructor to create a new object from loaded Mjpeg Infos
    ''' </summary>
    ''' <param name="loadedmci">Mjpeg Infos to load</param>
    ''' <remarks></remarks>
    Protected Sub New(loadedmci As MjpegCameraInfos)
        ' Initialize the MjpegCameraInfos object
        Dim currentnow = Now.TimeOfDay
        ' The name is copied and the shared count is not incremented.
        _CameraName = loadedmci.CameraName
        ' The copy gets a new CameraId, unlike deserialization, which keeps the stored one.
        _CameraId = MjpegCameraId(currentnow)
        _CameraType = loadedmci.CameraType
        _DeviceName = loadedmci.DeviceName
        _DeviceId = loadedmci.DeviceId
        ' A separate stream for the copy, created before the setters that write through to it.
        _VideoSource = New MJPEGStream(_DeviceId)

        ForceBasicAuthentication = loadedmci.ForceBasicAuthentication
        Login = loadedmci.Login
        Password = loadedmci.Password
        RequestTimeOut = loadedmci.RequestTimeOut
        UseSeparateConnectionGroup = loadedmci.UseSeparateConnectionGroup
        Proxy = loadedmci.Proxy
        HttpUserAgent = loadedmci.HttpUserAgent
    End Sub

    ''' <summary>
    ''' Protected constructor needed for deserialization
    ''' </summary>
    ''' <param name="info">Serialization Infos</param>
    ''' <param name="context">Serialization Context</param>
    ''' <remarks></remarks>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        If (info Is Nothing) Then Throw New ArgumentNullException("info", "Null Serialization Info")
        'List your properties here to be serialized/deserialized
        _CameraName = info.GetString("_CameraName")
        _CameraId = info.GetString("_CameraId")
        ' Key "_DeviceType" holds the camera type. Every key must match the one written in
        ' GetObjectData, or saved data fails to load.
        _CameraType = CType(info.GetValue("_DeviceType", GetType(CameraType)), CameraType)
        _DeviceName = info.GetString("_DeviceName")
        _DeviceId = info.GetString("_DeviceId")
        ' Created before the setters below, which write through to it.
        _VideoSource = New MJPEGStream(_DeviceId)
        ForceBasicAuthentication = info.GetBoolean("_ForceBasicAuthentication")
        Login = info.GetString("_Login")
        Password = info.GetString("_Password")
        ' Passes through the setter, so a stored value outside 5 to 60 leaves RequestTimeOut
        ' at 0.
        RequestTimeOut = info.GetInt32("_RequestTimeOut")
        UseSeparateConnectionGroup = info.GetBoolean("_UseSeparateConnectionGroup")
        Proxy = CType(info.GetValue("_Proxy", GetType(IWebProxy)), IWebProxy)
        HttpUserAgent = info.GetString("_HttpUserAgent")
    End Sub

    ''' <summary>
    ''' Overriden to GetObjectData for serialization
    ''' </summary>
    ''' <param name="info">Serialization Infos</param>
    ''' <param name="context">Serialization Context</param>
    ''' <remarks></remarks>
    Public Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) _
        Implements ISerializable.GetObjectData
        If (info Is Nothing) Then Throw New ArgumentNullException("info", "Null Serialization Info")
        'List your properties here to be serialized/deserialized
        info.AddValue("_CameraName", _CameraName)
        info.AddValue("_CameraId", _CameraId)
        ' Key names here are the saved format. Renaming one breaks loading of data saved
        ' earlier.
        info.AddValue("_DeviceType", _CameraType, GetType(CameraType))
        info.AddValue("_DeviceName", _DeviceName)
        info.AddValue("_DeviceId", _DeviceId)
        info.AddValue("_ForceBasicAuthentication", _ForceBasicAuthentication)
        info.AddValue("_Login", _Login)
        info.AddValue("_Password", _Password)
        info.AddValue("_RequestTimeOut", _RequestTimeOut)
        info.AddValue("_UseSeparateConnectionGroup", _UseSeparateConnectionGroup)
        info.AddValue("_Proxy", _Proxy, GetType(IWebProxy))
        info.AddValue("_HttpUserAgent", _HttpUserAgent)
    End Sub

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Waits for the worker thread to end so the stream is not left running once
                ' this object lets it go.
                If _VideoSource.IsRunning Then
                    _VideoSource.SignalToStop()
                    _VideoSource.WaitForStop()
                End If
                ' Drops only this object's reference. A MjpegCameraDevice built from this
                ' object still holds the stream.
                _VideoSource = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Dispose the Object and dispose the video source if not allready does
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() _
           Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
