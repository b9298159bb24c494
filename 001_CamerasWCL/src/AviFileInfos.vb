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

End Class
