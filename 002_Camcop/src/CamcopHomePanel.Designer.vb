<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamcopHomePanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.CSP = New Camcop.CameraSelectPanel()
        Me.PB_Camcop = New System.Windows.Forms.PictureBox()
        Me.PB_BlueEye = New System.Windows.Forms.PictureBox()
        CType(Me.PB_Camcop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_BlueEye, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CSP
        '
        Me.CSP.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CSP.Dock = System.Windows.Forms.DockStyle.Left
        Me.CSP.Location = New System.Drawing.Point(0, 0)
        Me.CSP.Margin = New System.Windows.Forms.Padding(0)
        Me.CSP.Name = "CSP"
        Me.CSP.Size = New System.Drawing.Size(340, 368)
        Me.CSP.TabIndex = 0
        '
        'PB_Camcop
        '
        Me.PB_Camcop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PB_Camcop.Image = My.Resources.Resources.Img_Camcop
        Me.PB_Camcop.Location = New System.Drawing.Point(340, 0)
        Me.PB_Camcop.Margin = New System.Windows.Forms.Padding(0)
        Me.PB_Camcop.Name = "PB_Camcop"
        Me.PB_Camcop.Size = New System.Drawing.Size(220, 100)
        Me.PB_Camcop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB_Camcop.TabIndex = 1
        Me.PB_Camcop.TabStop = False
        '
        'PB_BlueEye
        '
        Me.PB_BlueEye.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PB_BlueEye.Image = My.Resources.Resources.BlueEye
        Me.PB_BlueEye.Location = New System.Drawing.Point(340, 100)
        Me.PB_BlueEye.Margin = New System.Windows.Forms.Padding(0)
        Me.PB_BlueEye.Name = "PB_BlueEye"
        Me.PB_BlueEye.Size = New System.Drawing.Size(220, 268)
        Me.PB_BlueEye.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB_BlueEye.TabIndex = 2
        Me.PB_BlueEye.TabStop = False
        '
        'CamcopHomePanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Controls.Add(Me.PB_BlueEye)
        Me.Controls.Add(Me.PB_Camcop)
        Me.Controls.Add(Me.CSP)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CamcopHomePanel"
        Me.Size = New System.Drawing.Size(560, 368)
        CType(Me.PB_Camcop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_BlueEye, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CSP As Camcop.CameraSelectPanel
    Friend WithEvents PB_Camcop As System.Windows.Forms.PictureBox
    Friend WithEvents PB_BlueEye As System.Windows.Forms.PictureBox

End Class
