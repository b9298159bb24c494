<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraReportingPanelNotes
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
        Me.HeaderKG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.HeaderTS = New System.Windows.Forms.ToolStrip()
        Me.HeaderTSL_Title = New System.Windows.Forms.ToolStripLabel()
        Me.HeaderTSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_Update = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS3 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSB_DeleteNote = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSB_AddNote = New System.Windows.Forms.ToolStripButton()
        Me.HeaderTSS2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeaderTSL_ItemsCount = New System.Windows.Forms.ToolStripLabel()
        Me.Note_KG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.Note_KTB_Details = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.Note_KTB_Title = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.NotesList_KLB = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderKG.Panel.SuspendLayout()
        Me.HeaderKG.SuspendLayout()
        Me.HeaderTS.SuspendLayout()
        CType(Me.Note_KG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Note_KG.Panel.SuspendLayout()
        Me.Note_KG.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderKG
        '
        Me.HeaderKG.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderKG.Location = New System.Drawing.Point(0, 0)
        Me.HeaderKG.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderKG.Name = "HeaderKG"
        '
        'HeaderKG.Panel
        '
        Me.HeaderKG.Panel.Controls.Add(Me.HeaderTS)
        Me.HeaderKG.Size = New System.Drawing.Size(400, 25)
        Me.HeaderKG.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.HeaderKG.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom
        Me.HeaderKG.TabIndex = 10
        '
        'HeaderTS
        '
        Me.HeaderTS.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.HeaderTS.CanOverflow = False
        Me.HeaderTS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderTS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HeaderTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTSL_Title, Me.HeaderTSB_Save, Me.HeaderTSS4, Me.HeaderTSB_Update, Me.HeaderTSS3, Me.HeaderTSB_DeleteNote, Me.HeaderTSB_AddNote, Me.HeaderTSS2, Me.HeaderTSL_ItemsCount})
        Me.HeaderTS.Location = New System.Drawing.Point(0, 0)
        Me.HeaderTS.Name = "HeaderTS"
        Me.HeaderTS.Padding = New System.Windows.Forms.Padding(1)
        Me.HeaderTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.HeaderTS.Size = New System.Drawing.Size(400, 24)
        Me.HeaderTS.TabIndex = 0
        '
        'HeaderTSL_Title
        '
        Me.HeaderTSL_Title.Name = "HeaderTSL_Title"
        Me.HeaderTSL_Title.Size = New System.Drawing.Size(64, 19)
        Me.HeaderTSL_Title.Text = "User Notes"
        '
        'HeaderTSB_Save
        '
        Me.HeaderTSB_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Save.Image = My.Resources.Resources.Img_Save
        Me.HeaderTSB_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Save.Name = "HeaderTSB_Save"
        Me.HeaderTSB_Save.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Save.ToolTipText = "Save"
        '
        'HeaderTSS4
        '
        Me.HeaderTSS4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS4.Name = "HeaderTSS4"
        Me.HeaderTSS4.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_Update
        '
        Me.HeaderTSB_Update.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_Update.Image = My.Resources.Resources.Img_Update
        Me.HeaderTSB_Update.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_Update.Name = "HeaderTSB_Update"
        Me.HeaderTSB_Update.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_Update.ToolTipText = "Update"
        '
        'HeaderTSS3
        '
        Me.HeaderTSS3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS3.Name = "HeaderTSS3"
        Me.HeaderTSS3.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSB_DeleteNote
        '
        Me.HeaderTSB_DeleteNote.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_DeleteNote.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_DeleteNote.Image = My.Resources.Resources.Img_NoteDelete
        Me.HeaderTSB_DeleteNote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_DeleteNote.Name = "HeaderTSB_DeleteNote"
        Me.HeaderTSB_DeleteNote.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_DeleteNote.ToolTipText = "Delete Note"
        '
        'HeaderTSB_AddNote
        '
        Me.HeaderTSB_AddNote.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSB_AddNote.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeaderTSB_AddNote.Image = My.Resources.Resources.Img_NoteAdd
        Me.HeaderTSB_AddNote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HeaderTSB_AddNote.Name = "HeaderTSB_AddNote"
        Me.HeaderTSB_AddNote.Size = New System.Drawing.Size(23, 19)
        Me.HeaderTSB_AddNote.ToolTipText = "Add Note"
        '
        'HeaderTSS2
        '
        Me.HeaderTSS2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSS2.Name = "HeaderTSS2"
        Me.HeaderTSS2.Size = New System.Drawing.Size(6, 22)
        '
        'HeaderTSL_ItemsCount
        '
        Me.HeaderTSL_ItemsCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HeaderTSL_ItemsCount.Name = "HeaderTSL_ItemsCount"
        Me.HeaderTSL_ItemsCount.Size = New System.Drawing.Size(25, 19)
        Me.HeaderTSL_ItemsCount.Text = "000"
        Me.HeaderTSL_ItemsCount.ToolTipText = "Items Count"
        '
        'Note_KG
        '
        Me.Note_KG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note_KG.Location = New System.Drawing.Point(170, 25)
        Me.Note_KG.Margin = New System.Windows.Forms.Padding(0)
        Me.Note_KG.Name = "Note_KG"
        '
        'Note_KG.Panel
        '
        Me.Note_KG.Panel.Controls.Add(Me.Note_KTB_Details)
        Me.Note_KG.Panel.Controls.Add(Me.Note_KTB_Title)
        Me.Note_KG.Size = New System.Drawing.Size(230, 125)
        Me.Note_KG.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.Note_KG.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.None
        Me.Note_KG.TabIndex = 12
        '
        'Note_KTB_Details
        '
        Me.Note_KTB_Details.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Note_KTB_Details.Location = New System.Drawing.Point(3, 26)
        Me.Note_KTB_Details.Multiline = True
        Me.Note_KTB_Details.Name = "Note_KTB_Details"
        Me.Note_KTB_Details.Size = New System.Drawing.Size(224, 95)
        Me.Note_KTB_Details.TabIndex = 15
        '
        'Note_KTB_Title
        '
        Me.Note_KTB_Title.Location = New System.Drawing.Point(3, 3)
        Me.Note_KTB_Title.Name = "Note_KTB_Title"
        Me.Note_KTB_Title.Size = New System.Drawing.Size(224, 20)
        Me.Note_KTB_Title.TabIndex = 14
        '
        'NotesList_KLB
        '
        Me.NotesList_KLB.Dock = System.Windows.Forms.DockStyle.Left
        Me.NotesList_KLB.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.NotesList_KLB.Location = New System.Drawing.Point(0, 25)
        Me.NotesList_KLB.Margin = New System.Windows.Forms.Padding(0)
        Me.NotesList_KLB.Name = "NotesList_KLB"
        Me.NotesList_KLB.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.ProfessionalSystem
        Me.NotesList_KLB.ScrollAlwaysVisible = True
        Me.NotesList_KLB.Size = New System.Drawing.Size(170, 125)
        Me.NotesList_KLB.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.NotesList_KLB.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.NotesList_KLB.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right
        Me.NotesList_KLB.TabIndex = 11
        '
        'CameraReportingPanelNotes
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.Note_KG)
        Me.Controls.Add(Me.NotesList_KLB)
        Me.Controls.Add(Me.HeaderKG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CameraReportingPanelNotes"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.HeaderKG.Panel.ResumeLayout(False)
        Me.HeaderKG.Panel.PerformLayout()
        CType(Me.HeaderKG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderKG.ResumeLayout(False)
        Me.HeaderTS.ResumeLayout(False)
        Me.HeaderTS.PerformLayout()
        Me.Note_KG.Panel.ResumeLayout(False)
        Me.Note_KG.Panel.PerformLayout()
        CType(Me.Note_KG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Note_KG.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HeaderKG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents HeaderTS As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTSL_Title As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HeaderTSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_Update As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSB_DeleteNote As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSB_AddNote As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderTSS2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeaderTSL_ItemsCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Note_KG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents Note_KTB_Details As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents Note_KTB_Title As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents NotesList_KLB As ComponentFactory.Krypton.Toolkit.KryptonListBox

End Class
