''' <summary>
''' Read-only auto properties, assignable only inside a constructor.
''' </summary>
Public Class AviFileInfos

    Public ReadOnly Property VideoFilePath As String
    Public ReadOnly Property VideoCodec As String
    Public ReadOnly Property FrameRate As Double
    Public ReadOnly Property FrameSize As Size
    Public ReadOnly Property VideoTime As TimeSpan
    Public ReadOnly Property StartUpFrame As Image

    ''' <summary>
    ''' Reads the properties and the first frame from the file; throws when it is not a readable AVI.
    ''' </summary>
    Public Sub New(fileName As String)
        Using reader As New AForge.Video.VFW.AVIReader
            reader.Open(fileName)
            VideoFilePath = fileName
            VideoCodec = reader.Codec
            FrameRate = reader.FrameRate
            FrameSize = New Size(reader.Width, reader.Height)
            VideoTime = TimeSpan.FromSeconds(If(reader.FrameRate > 0, reader.Length / reader.FrameRate, 0))
            StartUpFrame = reader.GetNextFrame()
        End Using
        If StartUpFrame Is Nothing Then Throw New InvalidDataException("The video file has no frame.")
    End Sub

End Class
