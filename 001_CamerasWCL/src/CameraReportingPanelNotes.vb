''' <summary>
''' Shows the selected camera's notes newest first in a list box, with title and details editors
''' that write straight into the chosen note object in memory. Setting SelectedCamera reloads
''' everything through UpdateNotes. _CurrentNotesList is refilled in the same order as the list box
''' rows, so a row index is also an index into that list. The add, delete and save buttons change
''' the camera's notes and then reload the panel.
''' </summary>
Public Class CameraReportingPanelNotes

#Region " Properties and variables "

  Private _SelectedCamera As Camera
  Public Property SelectedCamera As Camera
    Get
      Return _SelectedCamera
    End Get
    Set(ByVal value As Camera)
      _SelectedCamera = value
      UpdateNotes()
    End Set
  End Property

  Private _CurrentNotesList As List(Of CameraNote) = Nothing
  Private _SelectedNote As CameraNote

#End Region

#Region " Public methods "

  Public Sub New()
    InitializeComponent()
  End Sub

  Public Sub UpdateNotes()
    ' Both branches end by resuming layout and restoring the cursor, so these calls always come in
    ' pairs.
    Me.UseWaitCursor = True
    Me.SuspendLayout()
    If Not _SelectedCamera Is Nothing Then
      Me.Enabled = True
      If Not _CurrentNotesList Is Nothing Then _CurrentNotesList.Clear()
      NotesList_KLB.Items.Clear()
      ' No note is selected while the editors are cleared, so clearing them changes no note.
      _SelectedNote = Nothing
      Note_KTB_Title.Clear()
      Note_KTB_Details.Clear()
      'Sorting notes list in a descending manner
      _CurrentNotesList = _SelectedCamera.Reporting.NotesList.OrderByDescending(Function(cn) cn.Time).Select(Function(cn) cn).ToList
      For Each note As CameraNote In _CurrentNotesList
        NotesList_KLB.Items.Add(note.Time.ToLongText)
      Next
      Dim NotesCount As Integer = _CurrentNotesList.Count
      If NotesCount > 0 Then
        NotesList_KLB.Enabled = True
        Note_KG.Enabled = True
        HeaderTSB_DeleteNote.Enabled = True
        SelectFirstNote()
      Else
        NotesList_KLB.Enabled = False
        Note_KG.Enabled = False
        HeaderTSB_DeleteNote.Enabled = False
      End If
      ' The Integer count is converted to text when it is assigned here.
      HeaderTSL_ItemsCount.Text = NotesCount
    Else
      ' With no camera, only the panel is disabled, so the previous notes stay visible.
      Me.Enabled = False
    End If
    Me.ResumeLayout()
    Me.UseWaitCursor = False
  End Sub

  Public Sub SaveNotes()
    If Not _SelectedCamera Is Nothing Then
      Me.UseWaitCursor = True
      Me.SuspendLayout()
      Me.Enabled = False
      ' Reloading after the notes are persisted rebuilds the list and selects row 0 again.
      _SelectedCamera.Reporting.PersistNotes()
      UpdateNotes()
      Me.Enabled = True
      Me.ResumeLayout()
      Me.UseWaitCursor = False
    End If
  End Sub

#End Region

#Region " Private methods "

  Private Sub AddNote()
    ' The note starts with an empty title and details, which the user then fills in through the
    ' editors.
    _SelectedCamera.Reporting.AddNote("", "")
    UpdateNotes()
  End Sub

  Private Sub DeleteNote()
    ' Reverses the display row: with 5 notes, selecting row 0 passes 5 - 1 - 0 = 4.
    _SelectedCamera.Reporting.DeleteNote(_CurrentNotesList.Count - 1 - NotesList_KLB.SelectedIndex)
    UpdateNotes()
  End Sub

  Private Sub HeaderTSB_Save_Click(sender As Object, e As System.EventArgs) Handles HeaderTSB_Save.Click
    SaveNotes()
  End Sub

  Private Sub HeaderTSB_Update_Click(sender As Object, e As System.EventArgs) Handles HeaderTSB_Update.Click
    UpdateNotes()
  End Sub

  Private Sub HeaderTSB_AddNote_Click(sender As Object, e As System.EventArgs) Handles HeaderTSB_AddNote.Click
    AddNote()
  End Sub

  Private Sub HeaderTSB_DeleteNote_Click(sender As Object, e As System.EventArgs) Handles HeaderTSB_DeleteNote.Click
    DeleteNote()
  End Sub

#End Region

#Region " Notes events "

  Private Sub SelectFirstNote()
    ' Clearing the selection first makes the next assignment a real change, so
    ' SelectedValueChanged fires and loads the note.
    NotesList_KLB.SelectedItem = Nothing
    NotesList_KLB.SelectedItem = NotesList_KLB.Items(0)
  End Sub

  Private Sub NotesList_KLB_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles NotesList_KLB.SelectedValueChanged
    Dim SelectedIndex As Integer = NotesList_KLB.SelectedIndex
    If SelectedIndex >= 0 Then
      ' This works because the rows were added in _CurrentNotesList order.
      _SelectedNote = _CurrentNotesList(SelectedIndex)
      Note_KTB_Title.Text = _SelectedNote.Title
      Note_KTB_Details.Text = _SelectedNote.Details
    Else
      _SelectedNote = Nothing
      Note_KTB_Title.Text = ""
      Note_KTB_Details.Text = ""
    End If
  End Sub

  Private Sub Note_KTB_Title_TextChanged(sender As System.Object, e As System.EventArgs) Handles Note_KTB_Title.TextChanged
    ' Each change, typed or made through the box's menu, writes into the note in memory; nothing
    ' is stored until SaveNotes. Loading a note into the editors writes back the same text.
    If _SelectedNote IsNot Nothing Then _SelectedNote.Title = Note_KTB_Title.Text
  End Sub

  Private Sub Note_KTB_Details_TextChanged(sender As System.Object, e As System.EventArgs) Handles Note_KTB_Details.TextChanged
    ' Works the same way as the title editor.
    If _SelectedNote IsNot Nothing Then _SelectedNote.Details = Note_KTB_Details.Text
  End Sub

#End Region


End Class
