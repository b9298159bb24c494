<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraPackForm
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
        Me.BSA_Minimize = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.SuspendLayout()
        '
        'BSA_Minimize
        '
        Me.BSA_Minimize.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSA_Minimize.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormMin
        Me.BSA_Minimize.UniqueName = "D1D452489B7249D4E9AF7E2AE9F5DB09"
        '
        'CameraPackForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_Minimize})
        Me.ClientSize = New System.Drawing.Size(411, 312)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CameraPackForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.StateCommon.Border.Rounding = 0
        Me.StateCommon.Header.Back.Color1 = System.Drawing.SystemColors.InactiveBorder
        Me.StateCommon.Header.Back.Color2 = System.Drawing.SystemColors.InactiveBorder
        Me.StateCommon.Header.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.StateCommon.Header.Border.Draw = ComponentFactory.Krypton.Toolkit.InheritBool.[True]
        Me.StateCommon.Header.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.StateCommon.OverlayHeaders = ComponentFactory.Krypton.Toolkit.InheritBool.[True]
        Me.Text = "CameraPackForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BSA_Minimize As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
End Class
