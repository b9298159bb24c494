Imports System.Linq

''' <summary>
''' Provides utilities to manipulate web cameras
''' </summary>
Public Module WebCamerasUtilities

#Region "Url Parsing Utilities"
    ''' <summary>
    ''' Extract the base camera Url Without its Parameters from an Url For Camera
    ''' </summary>
    ''' <param name="url">The Url For Camera to check</param>
    ''' <returns>The base camera Url with no parameters (the part before the Parameters)</returns>
    Public Function WebCamUrlWithoutParameters(ByVal url As String) As String
        Dim iParam As Integer = url.IndexOf("?")
        If iParam < 0 Then Return url

        Return url.Remove(iParam)
    End Function

    ''' <summary>
    ''' Extract the parameters string from an Url For Camera
    ''' </summary>
    ''' <param name="url">The Url For Camera to check</param>
    ''' <returns>The string containing the parameters (including the "?" character, if any), or "" (empty) if no parameter has been found</returns>
    Public Function WebCamUrlParametersString(ByVal url As String) As String
        If url.Contains("?") = True Then
            Return url.Substring(url.IndexOf("?"))
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Extract the parameters list from an Url For Camera
    ''' </summary>
    ''' <param name="url">The Url For Camera to check</param>
    ''' <returns>The list of all parameters associated with the url, or empty if no parameter has been found</returns>
    Public Function WebCamUrlParameters(ByVal url As String) As List(Of String)
        Dim res As New List(Of String)

        If url.Contains("?") = True Then
            Dim paramstring As String = url.Substring(url.IndexOf("?")).Replace("?", "&")
            Dim paramstringcopy As String = paramstring
            While paramstringcopy <> ""
                Dim lastparamidx As Integer = paramstringcopy.LastIndexOf("&")
                Dim lastparam As String = paramstringcopy.Substring(lastparamidx)
                paramstringcopy = paramstringcopy.Remove(lastparamidx, lastparam.Length)
                res.Add(lastparam.Substring(1))
            End While
        Else
            Return res
        End If

        Return res
    End Function

    ''' <summary>
    ''' Tells if the Url has a resolution parameter in the form resolution=WWWxHHH
    ''' </summary>
    ''' <param name="url">The Url For Camera to check</param>
    ''' <returns>True is the Url has a resolution parameter, False otherwise</returns>
    Public Function WebCamUrlHasResolutionParameter(ByVal url As String) As Boolean
        Dim res As String = WebCamUrlParametersString(url)

        Return res <> "" AndAlso res.Contains("resolution")
    End Function

    ''' <summary>
    ''' Returns the Url For Camera without the resolution parameter
    ''' </summary>
    ''' <param name="url">The Url For Camera to check</param>
    ''' <returns>The Url For Camera without the resolution parameters if there was any, and its content</returns>
    Public Function WebCamUrlWithoutResolution(ByVal url As String) As String
        If WebCamUrlHasResolutionParameter(url) = True Then
            Dim baseurl As String = WebCamUrlWithoutParameters(url)
            Dim paramsList As List(Of String) = WebCamUrlParameters(url)

            Dim resolutionparameter As String = (From str As String In paramsList Where str.Contains("resolution") Select str).First()
            paramsList.Remove(resolutionparameter)

            Dim paramstring As String = ""
            For Each pstring As String In paramsList
                paramstring &= "&" & pstring
            Next
            If paramstring <> "" Then paramstring = "?" & paramstring.Substring(1)

            Return baseurl & paramstring
        Else
            Return url
        End If
    End Function

    ''' <summary>
    ''' Returns the Url For Camera with an (overridden) resolution parameter
    ''' </summary>
    ''' <param name="url">The Url For Camera to check</param>
    ''' <returns>The Url For Camera with overridden resolution parameter</returns>
    ''' <remarks>This function returns a Url For Camera with a resolution parameter. If there was any resolution parameter,
    ''' the existing one is removed, and the new one, given as a frame size, is added to the Url</remarks>
    Public Function WebCamUrlWithResolution(ByVal url As String, ByVal w As Integer, ByVal h As Integer) As String
        Dim resparam As String = String.Format("resolution={0}x{1}", w, h)
        Dim nouvelleurl As String = WebCamUrlWithoutResolution(url)

        If nouvelleurl.Contains("?") = True Then
            Return nouvelleurl & "&" & resparam
        Else
            Return nouvelleurl & "?" & resparam
        End If
    End Function
#End Region

#Region "Web Cameras Devices Connection Utility"
    ''' <summary>
    ''' Returns the Device Name found in the url, as the first path segment following the host
    ''' </summary>
    ''' <param name="url">The Url For Camera to use to connect to the device</param>
    ''' <returns>The Device name of the device</returns>
    ''' <remarks>This function extracts the part of the Url found between the first "/" following "://" and the next "/" or the end</remarks>
    Public Function WebCamDeviceName(ByVal url As String) As String
        Dim res As String = ""

        Dim iDeviceStart, iDeviceEnd, iDeviceEnd2 As Integer

        iDeviceStart = url.IndexOf("://") + 3
        iDeviceEnd = url.IndexOf("/", iDeviceStart)
        ' With no path the name is empty; a single segment runs to the end of the url.
        If iDeviceEnd < 0 Then Return res
        iDeviceEnd2 = url.IndexOf("/", iDeviceEnd + 1)
        If iDeviceEnd2 < 0 Then iDeviceEnd2 = url.Length

        res = url.Substring(iDeviceEnd + 1, iDeviceEnd2 - iDeviceEnd - 1)

        Return res
    End Function

    ''' <summary>
    ''' Gets the default proxy for the NetStream communications
    ''' </summary>
    ''' <value>The IWebProxy used as proxy for the NetStream communications</value>
    ''' <returns>The IWebProxy currently used as proxy by default</returns>
    Public ReadOnly Property DefaultProxy() As System.Net.IWebProxy
        Get
            Dim res As System.Net.IWebProxy
            Dim jstr As New AForge.Video.JPEGStream("http")
            res = jstr.Proxy
            jstr = Nothing

            Return res
        End Get
    End Property
#End Region

End Module
