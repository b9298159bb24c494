<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraReportDialog
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.KTB_ReportDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KB_Ok = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.SuspendLayout()
        '
        'KTB_ReportDescription
        '
        Me.KTB_ReportDescription.Dock = System.Windows.Forms.DockStyle.Top
        Me.KTB_ReportDescription.Enabled = False
        Me.KTB_ReportDescription.Location = New System.Drawing.Point(0, 0)
        Me.KTB_ReportDescription.Multiline = True
        Me.KTB_ReportDescription.Name = "KTB_ReportDescription"
        Me.KTB_ReportDescription.Size = New System.Drawing.Size(333, 65)
        Me.KTB_ReportDescription.StateCommon.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KTB_ReportDescription.StateDisabled.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.KTB_ReportDescription.StateDisabled.Content.Color1 = System.Drawing.Color.Black
        Me.KTB_ReportDescription.TabIndex = 0
        '
        'KB_Ok
        '
        Me.KB_Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.KB_Ok.Location = New System.Drawing.Point(0, 67)
        Me.KB_Ok.Name = "KB_Ok"
        Me.KB_Ok.Size = New System.Drawing.Size(333, 25)
        Me.KB_Ok.TabIndex = 1
        Me.KB_Ok.Values.Text = "Ok"
        '
        'CameraReportDialog
        '
        Me.AcceptButton = Me.KB_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(333, 93)
        Me.Controls.Add(Me.KB_Ok)
        Me.Controls.Add(Me.KTB_ReportDescription)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CameraReportDialog"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StateCommon.Header.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StateCommon.Header.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.Header.Content.LongText.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StateCommon.Header.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.StateCommon.Header.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateCommon.Header.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StateCommon.Header.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Text = "Report Title"
        Me.TextExtra = "At 00:00:00:0000"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KTB_ReportDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KB_Ok As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
