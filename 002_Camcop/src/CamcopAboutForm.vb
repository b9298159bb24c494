''' <summary>
''' The program's name, version and picture. CamcopForm shows it modeless and re-enables its About
''' button on FormClosed.
''' </summary>
Public Class CamcopAboutForm

    Private Sub CamcopAboutForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        KL_Name.Text = My.Application.Info.Title
        KL_Version.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub KB_Close_Click(sender As Object, e As EventArgs) Handles KB_Close.Click
        Close()
    End Sub

End Class
