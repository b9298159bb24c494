<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusBar = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.StatusBar_BSA_Details = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.HeaderBar = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.CVP = New CamerasWCL.CameraViewPanel()
        Me.CTP = New CamerasWCL.CameraToolsPanel()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.AllowButtonSpecToolTips = True
        Me.StatusBar.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.StatusBar_BSA_Details})
        Me.StatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Calendar
        Me.StatusBar.Location = New System.Drawing.Point(0, 344)
        Me.StatusBar.Margin = New System.Windows.Forms.Padding(0)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(560, 24)
        Me.StatusBar.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.StatusBar.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.StatusBar.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.StatusBar.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StatusBar.StateCommon.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StatusBar.StateCommon.Content.LongText.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.StatusBar.StateCommon.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.StatusBar.StateCommon.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StatusBar.StateCommon.Content.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.StatusBar.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.StatusBar.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.StatusBar.StateCommon.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.StatusBar.TabIndex = 1
        Me.StatusBar.Values.Description = ""
        Me.StatusBar.Values.Heading = "Camera Status"
        Me.StatusBar.Values.Image = Nothing
        '
        'StatusBar_BSA_Details
        '
        Me.StatusBar_BSA_Details.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.StatusBar_BSA_Details.Image = My.Resources.Resources.Img_CamRed16
        Me.StatusBar_BSA_Details.Style = CType(10, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.StatusBar_BSA_Details.ToolTipTitle = "Last Status Details.."
        Me.StatusBar_BSA_Details.UniqueName = "15459901C9034439D6982665D28D9DDE"
        '
        'HeaderBar
        '
        Me.HeaderBar.AutoSize = False
        Me.HeaderBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderBar.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Calendar
        Me.HeaderBar.Location = New System.Drawing.Point(0, 0)
        Me.HeaderBar.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderBar.Name = "HeaderBar"
        Me.HeaderBar.Size = New System.Drawing.Size(560, 24)
        Me.HeaderBar.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.HeaderBar.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.HeaderBar.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.HeaderBar.StateCommon.Content.LongText.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.HeaderBar.StateCommon.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.HeaderBar.StateCommon.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.HeaderBar.StateCommon.Content.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.HeaderBar.StateCommon.Content.ShortText.Color1 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HeaderBar.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HeaderBar.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.HeaderBar.StateCommon.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.HeaderBar.TabIndex = 0
        Me.HeaderBar.Values.Description = "(Camera Id)"
        Me.HeaderBar.Values.Heading = "Camera Name"
        Me.HeaderBar.Values.Image = My.Resources.Resources.Img_Webcam
        '
        'CVP
        '
        Me.CVP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CVP.Location = New System.Drawing.Point(80, 24)
        Me.CVP.Margin = New System.Windows.Forms.Padding(0)
        Me.CVP.MinimumSize = New System.Drawing.Size(160, 120)
        Me.CVP.Name = "CVP"
        Me.CVP.SelectedCamera = Nothing
        Me.CVP.Size = New System.Drawing.Size(480, 320)
        Me.CVP.TabIndex = 4
        '
        'CTP
        '
        Me.CTP.Dock = System.Windows.Forms.DockStyle.Left
        Me.CTP.Location = New System.Drawing.Point(0, 24)
        Me.CTP.Margin = New System.Windows.Forms.Padding(0)
        Me.CTP.MinimumSize = New System.Drawing.Size(80, 320)
        Me.CTP.Name = "CTP"
        Me.CTP.SelectedCamera = Nothing
        Me.CTP.Size = New System.Drawing.Size(80, 320)
        Me.CTP.TabIndex = 3
        '
        'CameraPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.CVP)
        Me.Controls.Add(Me.CTP)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.HeaderBar)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(560, 368)
        Me.Name = "CameraPanel"
        Me.Size = New System.Drawing.Size(560, 368)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusBar As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents StatusBar_BSA_Details As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents CTP As CamerasWCL.CameraToolsPanel
    Friend WithEvents HeaderBar As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents CVP As CamerasWCL.CameraViewPanel

End Class
