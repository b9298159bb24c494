' Shows one CameraReport in a dialog: setting Report fills the window icon, title, extra title
' text and description box from it, and the OK button closes the dialog.
Imports ComponentFactory.Krypton.Toolkit

Public Class CameraReportDialog
    Public Property Report As CameraReport
        Set(value As CameraReport)
            _Report = value

            If _Report IsNot Nothing Then
                ' Report types other than Activity or Error leave the icon unchanged.
                If _Report.Type = CameraReportType.Activity Then
                    Me.Icon = My.Resources.Icon_Info
                ElseIf _Report.Type = CameraReportType.Error Then
                    Me.Icon = My.Resources.Icon_Alert
                End If

                Me.Text = _Report.Source.ToText & " " & _Report.Type.ToText
                Me.TextExtra = _Report.Time.ToLongText
                KTB_ReportDescription.Text = _Report.Description
            Else
                Me.Icon = Nothing
                Me.Text = "Report Source and Type"
                Me.TextExtra = "Report Time"
                KTB_ReportDescription.Text = ""
            End If

        End Set
        Get
            Return _Report
        End Get
    End Property

    Private _Report As CameraReport


    Private Sub KB_Ok_Click(sender As Object, e As EventArgs) Handles KB_Ok.Click
        Me.Close()
    End Sub
End Class
