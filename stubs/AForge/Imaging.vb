' Stand-in for AForge.NET (AForge.Imaging, and the namespaces AForge.Imaging.Filters and
' AForge.Vision that the callers import). Written from the callers in CamerasWCL; it is not the
' AForge.NET library.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Imaging

    ''' <summary>Image helpers. This must stay the only AForge type named Image.</summary>
    Public NotInheritable Class Image
        Private Sub New()
        End Sub

        ''' <summary>A deep copy of source: same size, pixel format, palette and resolution.</summary>
        Public Shared Function Clone(source As Bitmap) As Bitmap
            Dim rect As New Rectangle(0, 0, source.Width, source.Height)
            Dim format As PixelFormat = source.PixelFormat
            Dim copy As New Bitmap(rect.Width, rect.Height, format)
            Dim src As BitmapData = source.LockBits(rect, ImageLockMode.ReadOnly, format)
            Try
                Dim dst As BitmapData = copy.LockBits(rect, ImageLockMode.WriteOnly, format)
                Try
                    Dim row(Math.Min(Math.Abs(src.Stride), Math.Abs(dst.Stride)) - 1) As Byte
                    For y As Integer = 0 To rect.Height - 1
                        Marshal.Copy(src.Scan0 + y * src.Stride, row, 0, row.Length)
                        Marshal.Copy(row, 0, dst.Scan0 + y * dst.Stride, row.Length)
                    Next
                Finally
                    copy.UnlockBits(dst)
                End Try
            Finally
                source.UnlockBits(src)
            End Try
            If (format And PixelFormat.Indexed) <> 0 Then copy.Palette = source.Palette
            If source.HorizontalResolution > 0 AndAlso source.VerticalResolution > 0 Then
                copy.SetResolution(source.HorizontalResolution, source.VerticalResolution)
            End If
            Return copy
        End Function
    End Class

    ''' <summary>An image in unmanaged memory. Only the type is needed (motion frames are not built).</summary>
    Public Class UnmanagedImage
    End Class

End Namespace

Namespace Imaging.Filters

    ''' <summary>Placeholder so that the imported namespace exists; no filter is used.</summary>
    Public NotInheritable Class FiltersPlaceholder
        Private Sub New()
        End Sub
    End Class

End Namespace

Namespace Vision

    ''' <summary>Placeholder so that the imported namespace exists; the detectors are in Vision.Motion.</summary>
    Public NotInheritable Class VisionPlaceholder
        Private Sub New()
        End Sub
    End Class

End Namespace
