<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamcopAboutForm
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
        Me.PB_Camcop = New System.Windows.Forms.PictureBox()
        Me.KL_Name = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_Version = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KB_Close = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me.PB_Camcop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PB_Camcop
        '
        Me.PB_Camcop.Dock = System.Windows.Forms.DockStyle.Left
        Me.PB_Camcop.Image = My.Resources.Resources.Img_Camcop
        Me.PB_Camcop.Location = New System.Drawing.Point(0, 0)
        Me.PB_Camcop.Margin = New System.Windows.Forms.Padding(0)
        Me.PB_Camcop.Name = "PB_Camcop"
        Me.PB_Camcop.Size = New System.Drawing.Size(90, 90)
        Me.PB_Camcop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB_Camcop.TabIndex = 0
        Me.PB_Camcop.TabStop = False
        '
        'KL_Name
        '
        Me.KL_Name.Dock = System.Windows.Forms.DockStyle.Top
        Me.KL_Name.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL_Name.Location = New System.Drawing.Point(90, 0)
        Me.KL_Name.Name = "KL_Name"
        Me.KL_Name.Size = New System.Drawing.Size(170, 20)
        Me.KL_Name.TabIndex = 1
        Me.KL_Name.Values.Text = "Camcop"
        '
        'KL_Version
        '
        Me.KL_Version.Dock = System.Windows.Forms.DockStyle.Top
        Me.KL_Version.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_Version.Location = New System.Drawing.Point(90, 20)
        Me.KL_Version.Name = "KL_Version"
        Me.KL_Version.Size = New System.Drawing.Size(170, 20)
        Me.KL_Version.TabIndex = 2
        Me.KL_Version.Values.Text = "Version"
        '
        'KB_Close
        '
        Me.KB_Close.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KB_Close.Location = New System.Drawing.Point(0, 90)
        Me.KB_Close.Margin = New System.Windows.Forms.Padding(0)
        Me.KB_Close.Name = "KB_Close"
        Me.KB_Close.Size = New System.Drawing.Size(260, 30)
        Me.KB_Close.TabIndex = 3
        Me.KB_Close.Values.Text = "Close"
        '
        'CamcopAboutForm
        '
        Me.AcceptButton = Me.KB_Close
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ClientSize = New System.Drawing.Size(260, 120)
        Me.Controls.Add(Me.KL_Version)
        Me.Controls.Add(Me.KL_Name)
        Me.Controls.Add(Me.PB_Camcop)
        Me.Controls.Add(Me.KB_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CamcopAboutForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StateCommon.Back.Color1 = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StateCommon.Back.Color2 = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.StateCommon.Header.Content.ShortText.Color1 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.Text = "About Camcop"
        Me.TextExtra = ""
        CType(Me.PB_Camcop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PB_Camcop As System.Windows.Forms.PictureBox
    Friend WithEvents KL_Name As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_Version As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KB_Close As ComponentFactory.Krypton.Toolkit.KryptonButton

End Class
