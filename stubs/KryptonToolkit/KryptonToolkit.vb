' Stand-in for the Krypton Toolkit (ComponentFactory.Krypton.Toolkit), written from what the callers in this
' repository use; it is not the real library. Each control is its WinForms twin; palette and style settings
' only hold their values (nothing is themed); ButtonSpecAny shows as a small clickable button in its host.

#Region "Enums (only the values the callers use)"

Public Enum PaletteButtonStyle
    Inherit = 0
    LowProfile = 3
    InputControl = 10
    Form = 12
End Enum

Public Enum PaletteButtonSpecStyle
    Generic
    Close
    FormMin
    Previous
    [Next]
End Enum

Public Enum PaletteRelativeEdgeAlign
    Near
    Far
End Enum

Public Enum PaletteRelativeAlign
    Near
    Center
    Far
End Enum

<Flags>
Public Enum PaletteDrawBorders
    None = 0
    Top = 1
    Bottom = 2
    Left = 4
    Right = 8
End Enum

Public Enum InheritBool
    Inherit
    [True]
    [False]
End Enum

Public Enum ButtonEnabled
    Container
    [True]
    [False]
End Enum

Public Enum LabelStyle
    NormalControl
    PlainControl
    NormalPanel
    PlainPanel
    BoldPanel
End Enum

Public Enum HeaderStyle
    Calendar
End Enum

Public Enum ButtonStyle
    Standalone
End Enum

Public Enum PaletteMode
    ProfessionalSystem
End Enum

#End Region

#Region "Palette state and values holders"

''' <summary>Leaf of a StateCommon/StateDisabled path (Back, Border, ShortText, LongText, Image): only stores values.</summary>
Public Class PaletteValues
    Public Property Color1 As Color
    Public Property Color2 As Color
    Public Property Draw As InheritBool
    Public Property DrawBorders As PaletteDrawBorders
    Public Property Rounding As Integer
    Public Property Width As Integer
    Public Property Font As Font
    Public Property TextH As PaletteRelativeAlign
    Public Property TextV As PaletteRelativeAlign
    Public Property ImageH As PaletteRelativeAlign
    Public Property ImageV As PaletteRelativeAlign
End Class

Public Class PaletteContent
    Inherits PaletteValues
    Public ReadOnly Property ShortText As New PaletteValues
    Public ReadOnly Property LongText As New PaletteValues
    Public ReadOnly Property Image As New PaletteValues
    Public Property Padding As Padding
End Class

Public Class PaletteTriple
    Public ReadOnly Property Back As New PaletteValues
    Public ReadOnly Property Border As New PaletteValues
    Public ReadOnly Property Content As New PaletteContent
End Class

''' <summary>StateCommon / StateDisabled of every control.</summary>
Public Class PaletteState
    Inherits PaletteTriple
    Public ReadOnly Property Header As New PaletteTriple
    Public ReadOnly Property Item As New PaletteTriple
    Public Property OverlayHeaders As InheritBool
End Class

''' <summary>The Values object: Text (and a header's Heading) is the owner's Text.</summary>
Public Class ContentValues
    Private ReadOnly _Owner As Control
    Private _Description As String = ""
    Private _Image As Image
    Friend Changed As Action

    Friend Sub New(owner As Control)
        _Owner = owner
    End Sub

    Public Property Text As String
        Get
            Return _Owner.Text
        End Get
        Set(value As String)
            _Owner.Text = value
        End Set
    End Property

    Public Property Heading As String
        Get
            Return _Owner.Text
        End Get
        Set(value As String)
            _Owner.Text = value
        End Set
    End Property

    Public Property Description As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
            Changed?.Invoke()
        End Set
    End Property

    Public Property Image As Image
        Get
            Return _Image
        End Get
        Set(value As Image)
            _Image = value
            Changed?.Invoke()
        End Set
    End Property
End Class

#End Region

#Region "Button specs"

''' <summary>A button placed on a form caption, a header or a text box; shown as a small flat Button.</summary>
Public Class ButtonSpecAny
    Inherits Component
    Friend ReadOnly Button As New Button With {.Dock = DockStyle.Right, .Width = 22, .FlatStyle = FlatStyle.Flat, .TabStop = False}
    Private _Type As PaletteButtonSpecStyle
    Private _Edge As PaletteRelativeEdgeAlign = PaletteRelativeEdgeAlign.Far
    Private _Image As Image
    Private _Enabled As ButtonEnabled
    Private _Visible As Boolean = True

    Public Event Click As EventHandler

    Public Sub New()
        Button.FlatAppearance.BorderSize = 0
        AddHandler Button.Click, Sub() RaiseEvent Click(Me, EventArgs.Empty)
    End Sub

    Public Property Style As PaletteButtonStyle
    Public Property ToolTipTitle As String
    Public Property ToolTipBody As String
    Public Property UniqueName As String

    Public Property Type As PaletteButtonSpecStyle
        Get
            Return _Type
        End Get
        Set(value As PaletteButtonSpecStyle)
            _Type = value
            ShowFace()
        End Set
    End Property

    Public Property Edge As PaletteRelativeEdgeAlign
        Get
            Return _Edge
        End Get
        Set(value As PaletteRelativeEdgeAlign)
            _Edge = value
            Button.Dock = If(value = PaletteRelativeEdgeAlign.Near, DockStyle.Left, DockStyle.Right)
        End Set
    End Property

    Public Property Image As Image
        Get
            Return _Image
        End Get
        Set(value As Image)
            _Image = value
            ShowFace()
        End Set
    End Property

    Public Property Enabled As ButtonEnabled
        Get
            Return _Enabled
        End Get
        Set(value As ButtonEnabled)
            _Enabled = value
            Button.Enabled = value <> ButtonEnabled.False
        End Set
    End Property

    Public Property Visible As Boolean
        Get
            Return _Visible
        End Get
        Set(value As Boolean)
            _Visible = value
            Button.Visible = value
        End Set
    End Property

    ' An image-less spec shows a glyph for its Type, drawn as an image (a small button's text area is too low for it).
    Private Sub ShowFace()
        Dim glyph = If(_Type = PaletteButtonSpecStyle.FormMin, "_", If(_Type = PaletteButtonSpecStyle.Close, ChrW(215),
            If(_Type = PaletteButtonSpecStyle.Previous, "<", If(_Type = PaletteButtonSpecStyle.Next, ">", ""))))
        Dim face = _Image
        If face Is Nothing AndAlso glyph <> "" Then
            face = New Bitmap(16, 16)
            Using g = Graphics.FromImage(face)
                TextRenderer.DrawText(g, glyph, Button.Font, New Rectangle(0, 0, 16, 16), Color.Black,
                    TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End Using
        End If
        Button.Image = face
    End Sub
End Class

''' <summary>The ButtonSpecs collection: each added spec's button goes into the host control. Where the
''' owner allows tooltips, a spec's ToolTipTitle is its button's tooltip, taken when the button's
''' window is made (after the designer has set both), even while the form is not the active one.</summary>
Public Class ButtonSpecCollection
    Inherits System.Collections.ObjectModel.Collection(Of ButtonSpecAny)
    Private ReadOnly _Host As Control
    Private ReadOnly _AllowToolTips As Func(Of Boolean)
    Private ReadOnly _ToolTip As New ToolTip With {.ShowAlways = True}

    Friend Sub New(host As Control, allowToolTips As Func(Of Boolean))
        _Host = host
        _AllowToolTips = allowToolTips
    End Sub

    Public Sub AddRange(specs As ButtonSpecAny())
        For Each spec In specs
            Add(spec)
        Next
    End Sub

    Protected Overrides Sub InsertItem(index As Integer, item As ButtonSpecAny)
        MyBase.InsertItem(index, item)
        _Host.Controls.Add(item.Button)
        AddHandler item.Button.HandleCreated, Sub() If _AllowToolTips() Then _ToolTip.SetToolTip(item.Button, item.ToolTipTitle)
    End Sub
End Class

#End Region

#Region "Controls"

''' <summary>A Form with a caption strip docked at the top of its client area: Text, TextExtra and the ButtonSpecs.</summary>
Public Class KryptonForm
    Inherits Form
    Private ReadOnly _Caption As New Panel With {.Dock = DockStyle.Top, .Height = 24}
    Private ReadOnly _Title As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
    Private ReadOnly _Extra As New Label With {.Dock = DockStyle.Right, .AutoSize = True, .TextAlign = ContentAlignment.MiddleRight}

    Public Sub New()
        ButtonSpecs = New ButtonSpecCollection(_Caption, Function() AllowButtonSpecToolTips)
        _Caption.Controls.AddRange({_Title, _Extra})
        Controls.Add(_Caption)
        AddHandler TextChanged, Sub() _Title.Text = Text
    End Sub

    Public ReadOnly Property ButtonSpecs As ButtonSpecCollection
    Public ReadOnly Property StateCommon As New PaletteState
    Public Property AllowButtonSpecToolTips As Boolean

    Public Property TextExtra As String
        Get
            Return _Extra.Text
        End Get
        Set(value As String)
            _Extra.Text = value
        End Set
    End Property

    ' The caption is not part of the size the designer asks for.
    Protected Overrides Sub SetClientSizeCore(x As Integer, y As Integer)
        MyBase.SetClientSizeCore(x, y + If(_Caption Is Nothing, 0, _Caption.Height))
    End Sub

    ' Keep the caption last in z-order so it is docked before (outside of) the designer's controls;
    ' controls placed by location move below it, as the real caption is outside the client area.
    Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        If e.Control IsNot _Caption AndAlso _Caption IsNot Nothing Then
            _Caption.SendToBack()
            If e.Control.Dock = DockStyle.None Then e.Control.Top += _Caption.Height
        End If
    End Sub
End Class

''' <summary>A Panel holding its content panel (Panel).</summary>
Public Class KryptonGroup
    Inherits Panel
    Implements ISupportInitialize

    Public Sub New()
        Controls.Add(Panel)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            AddHandler Panel.ControlAdded, Sub(s, e) If TypeOf e.Control Is ToolStrip Then AddHandler e.Control.Layout, AddressOf StackRightItems
        End If
    End Sub

    ''' <summary>Mono lays every right-aligned item of a vertical tool strip at the same bottom place:
    ''' they are moved, last first, to the end of the strip and pushed to its bottom, as Windows
    ''' stacks them.</summary>
    Private Shared Sub StackRightItems(sender As Object, e As LayoutEventArgs)
        Dim ts As ToolStrip = DirectCast(sender, ToolStrip)
        If ts.Items.Count = 0 Then Return
        RemoveHandler ts.Layout, AddressOf StackRightItems
        If ts.LayoutStyle <> ToolStripLayoutStyle.VerticalStackWithOverflow Then Return
        Dim right As List(Of ToolStripItem) = ts.Items.Cast(Of ToolStripItem).Where(Function(i) i.Alignment = ToolStripItemAlignment.Right).Reverse().ToList()
        If right.Count = 0 Then Return
        Dim used As Integer = ts.Items.Cast(Of ToolStripItem).Sum(Function(i) i.Height + i.Margin.Vertical)
        For Each item As ToolStripItem In right
            ts.Items.Remove(item)
            item.Alignment = ToolStripItemAlignment.Left
            ts.Items.Add(item)
        Next
        Dim m As Padding = right(0).Margin
        right(0).Margin = New Padding(m.Left, m.Top + ts.DisplayRectangle.Height - used, m.Right, m.Bottom)
    End Sub

    Public ReadOnly Property Panel As New System.Windows.Forms.Panel With {.Dock = DockStyle.Fill}
    Public ReadOnly Property StateCommon As New PaletteState

    ''' <summary>The inner panel takes the new size at once, even while layout is suspended, so the
    ''' designers' anchored children measure their distances against the real size.</summary>
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        Panel.Size = ClientSize
        MyBase.OnSizeChanged(e)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>A panel showing [image][near buttons] Heading ... Description [far buttons].</summary>
Public Class KryptonHeader
    Inherits Panel

    Public Sub New()
        Values = New ContentValues(Me)
        Values.Changed = AddressOf ValuesChanged
        ButtonSpecs = New ButtonSpecCollection(Me, Function() AllowButtonSpecToolTips)
        ResizeRedraw = True
    End Sub

    Public ReadOnly Property Values As ContentValues
    Public ReadOnly Property ButtonSpecs As ButtonSpecCollection
    Public ReadOnly Property StateCommon As New PaletteState
    Public Property AllowButtonSpecToolTips As Boolean
    Public Property HeaderStyle As HeaderStyle

    ' The image sits at the near edge, before the near buttons.
    Private Sub ValuesChanged()
        Padding = New Padding(If(Values.Image Is Nothing, 0, Values.Image.Width + 4), 0, 0, 0)
        Invalidate()
    End Sub

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim img = Values.Image
        If img IsNot Nothing Then e.Graphics.DrawImage(img, New Rectangle(2, (Height - img.Height) \ 2, img.Width, img.Height))
        Dim left = DisplayRectangle.Left, right = DisplayRectangle.Right
        For Each c As Control In Controls
            If Not c.Visible Then Continue For
            If c.Dock = DockStyle.Left Then left = Math.Max(left, c.Right) Else right = Math.Min(right, c.Left)
        Next
        Dim area = New Rectangle(left + 2, 0, right - left - 4, Height)
        TextRenderer.DrawText(e.Graphics, Values.Heading, Font, area, ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        TextRenderer.DrawText(e.Graphics, Values.Description, Font, area, ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
    End Sub
End Class

Public Class KryptonLabel
    Inherits Label

    Public Sub New()
        AutoSize = True
        Values = New ContentValues(Me)
    End Sub

    Public ReadOnly Property Values As ContentValues
    Public Property LabelStyle As LabelStyle
End Class

Public Class KryptonButton
    Inherits Button

    Public Sub New()
        Values = New ContentValues(Me)
    End Sub

    Public ReadOnly Property Values As ContentValues
    Public ReadOnly Property StateCommon As New PaletteState
End Class

Public Class KryptonCheckBox
    Inherits CheckBox

    Public Sub New()
        AutoSize = True
        Values = New ContentValues(Me)
    End Sub

    Public ReadOnly Property Values As ContentValues
    Public Property LabelStyle As LabelStyle
End Class

Public Class KryptonRadioButton
    Inherits RadioButton

    Public Sub New()
        AutoSize = True
        Values = New ContentValues(Me)
    End Sub

    Public ReadOnly Property Values As ContentValues
End Class

''' <summary>A TextBox whose ButtonSpecs sit inside it at the near/far edge.</summary>
Public Class KryptonTextBox
    Inherits TextBox

    Public Sub New()
        ButtonSpecs = New ButtonSpecCollection(Me, Function() AllowButtonSpecToolTips)
    End Sub

    Public ReadOnly Property ButtonSpecs As ButtonSpecCollection
    Public ReadOnly Property StateCommon As New PaletteState
    Public ReadOnly Property StateDisabled As New PaletteState
    Public Property AllowButtonSpecToolTips As Boolean

    ' A TextBox cannot indent its text past a near-edge button, so such a box centers its text.
    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        If Controls.OfType(Of Button)().Any(Function(b) b.Dock = DockStyle.Left) Then TextAlign = HorizontalAlignment.Center
    End Sub
End Class

Public Class KryptonComboBox
    Inherits ComboBox
    Implements ISupportInitialize

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

Public Class KryptonListBox
    Inherits ListBox
    Public ReadOnly Property StateCommon As New PaletteState
    Public Property ItemStyle As ButtonStyle
    Public Property PaletteMode As PaletteMode
End Class

Public Class KryptonNumericUpDown
    Inherits NumericUpDown
End Class

''' <summary>Modal message box returning the user's answer.</summary>
Public NotInheritable Class KryptonMessageBox
    Private Sub New()
    End Sub

    Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

#End Region
