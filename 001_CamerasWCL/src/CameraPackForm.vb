''' <summary>
''' Form whose only code minimizes the window from BSA_Minimize.
''' </summary>
Public Class CameraPackForm

    Private Sub BSA_Minimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BSA_Minimize.Click
        WindowState = FormWindowState.Minimized
    End Sub

End Class
