' Shows a thumbnail of the image file at SelectedImagePath in the picture box PB, with a tooltip
' giving the file name, frame size and file size. Empty, missing or unreadable paths fall back to
' a centred placeholder resource, with a tooltip giving the reason.
Imports System.IO
Imports System.Drawing
Public Class CameraImageBox

    Public Property SelectedImagePath As String
        Get
            Return _SelectedImagePath
        End Get
        Set(value As String)
            _SelectedImagePath = value
            ' Every assignment reloads, even when the same path is set again.
            Me.LoadImage()
        End Set
    End Property


    Private _SelectedImagePath As String
    Public Sub LoadImage()
        ' The old image is detached from PB before it is disposed, so PB never holds a disposed
        ' image.
        Dim OldImage As Image = Me.PB.Image
        If (Me.PB.Image IsNot Nothing) Then Me.PB.Image = Nothing
        If OldImage IsNot Nothing Then OldImage.Dispose()

        If String.IsNullOrWhiteSpace(_SelectedImagePath) Then
            Me.PB.Image = My.Resources.Img_Image
            Me.PB.SizeMode = PictureBoxSizeMode.CenterImage
            Me.TT.RemoveAll()
            TT.SetToolTip(PB, "No Image File Selected")
            Return
        End If

        If Not IO.File.Exists(_SelectedImagePath) Then
            Me.PB.Image = My.Resources.Img_Image
            Me.PB.SizeMode = PictureBoxSizeMode.CenterImage
            Me.TT.RemoveAll()
            TT.SetToolTip(PB, "Invalid Image File Path Or Image File Not Found")
            Return
        End If

        Try
            ' The full-size image is disposed at End Using, so only the thumbnail sized to this
            ' control stays in PB.
            Using I As Image = Image.FromFile(_SelectedImagePath)
                Dim NM As String = IO.Path.GetFileName(_SelectedImagePath)
                Dim SZ As String = I.Size.FrameSizeString()
                Dim FS As String = _SelectedImagePath.FileSize.SizeString(2)

                Me.PB.SizeMode = PictureBoxSizeMode.StretchImage
                Me.PB.Image = I.Thumbnail(Me.Width, Me.Height)

                Me.TT.RemoveAll()
                ' Argument 0 is the line break, so the file name sits on its own line above the
                ' two sizes.
                TT.SetToolTip(PB, String.Format("{1}{0}({2}) - ({3})", vbCrLf, NM, SZ, FS))
            End Using
        Catch Ex As Exception
            Me.PB.Image = My.Resources.Img_Image
            Me.PB.SizeMode = PictureBoxSizeMode.CenterImage
            Me.TT.RemoveAll()
            TT.SetToolTip(PB, Ex.Message)

        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
