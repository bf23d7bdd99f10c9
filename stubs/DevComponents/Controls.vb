' Stand-in for the DevComponents DotNetBar suite, which can't be had: the editing controls of
' DevComponents.DotNetBar.Controls (ComboBoxEx, TextBoxX, CheckBoxX, GroupPanel), each a plain
' WinForms control plus the members the program uses.
Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A ComboBox of DevComponents.Editors.ComboItem; SelectedValue(index) is the selected
    ''' item's Value (Nothing when none), and setting it selects the item with that Value.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle

        ''' <summary>The index argument is accepted for the callers' form SelectedValue(0) and ignored.</summary>
        Public Shadows Property SelectedValue(Optional index As Integer = 0) As Object
            Get
                Dim item As Object = SelectedItem
                If item Is Nothing Then Return Nothing
                Dim ci = TryCast(item, DevComponents.Editors.ComboItem)
                Return If(ci Is Nothing, item, ci.Value)
            End Get
            Set(value As Object)
                For i = 0 To Items.Count - 1
                    Dim ci = TryCast(Items(i), DevComponents.Editors.ComboItem)
                    Dim v As Object = If(ci Is Nothing, Items(i), ci.Value)
                    If SameValue(v, value) Then SelectedIndex = i : Return
                Next
                SelectedIndex = -1
            End Set
        End Property

        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is Nothing AndAlso b Is Nothing
            Return Object.Equals(a, b) OrElse String.Equals(a.ToString(), b.ToString())
        End Function

        ''' <summary>The designer sets DrawMode = OwnerDrawFixed, so the items are drawn here.</summary>
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Using b As New SolidBrush(e.ForeColor),
                      sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap}
                    e.Graphics.DrawString(GetItemText(Items(e.Index)), e.Font, b, e.Bounds, sf)
                End Using
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>A TextBox; Border is storage; PreventEnterBeep swallows the Enter key press
    ''' (KeyDown for Enter is still raised).</summary>
    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New BoxStyle
        Public Property PreventEnterBeep As Boolean

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If PreventEnterBeep AndAlso Not Multiline AndAlso e.KeyChar = ChrW(13) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>A CheckBox; TextColor is the ForeColor; CheckValue, Style, BackgroundStyle are storage.</summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Public ReadOnly Property BackgroundStyle As New BoxStyle
        Public Property CheckValue As Object
        Public Property Style As eDotNetBarStyle

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
    End Class

    ''' <summary>A panel with a caption band (its Text) and a border. Children added through
    ''' Controls.Add go into an inner area under the caption, so their Locations count from there.</summary>
    Public Class GroupPanel
        Inherits Panel

        Private Const CaptionHeight As Integer = 20
        Private ReadOnly _content As Panel
        Private _captionFont As Font

        Public ReadOnly Property Style As New BoxStyle
        Public ReadOnly Property StyleMouseDown As New BoxStyle
        Public ReadOnly Property StyleMouseOver As New BoxStyle
        Public Property CanvasColor As Color = SystemColors.Control
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color = Color.Empty

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            _content = New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.Transparent}
            Me.Controls.Add(_content)
            UpdatePadding()
        End Sub

        Private Sub UpdatePadding()
            Padding = New Padding(2, If(String.IsNullOrEmpty(Text), 2, CaptionHeight + 1), 2, 2)
        End Sub

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New ContentCollection(Me)
        End Function

        Private Class ContentCollection
            Inherits Control.ControlCollection

            Private ReadOnly _group As GroupPanel

            Public Sub New(owner As GroupPanel)
                MyBase.New(owner)
                _group = owner
            End Sub

            Public Overrides Sub Add(value As Control)
                If _group._content Is Nothing OrElse value Is _group._content Then
                    MyBase.Add(value)
                Else
                    _group._content.Controls.Add(value)
                End If
            End Sub
        End Class

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            UpdatePadding()
            Invalidate()
        End Sub

        Private Function CaptionFont() As Font
            If _captionFont Is Nothing OrElse Not _captionFont.FontFamily.Equals(Font.FontFamily) OrElse _captionFont.Size <> Font.Size Then
                _captionFont = New Font(Font, FontStyle.Bold)
            End If
            Return _captionFont
        End Function

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Dim g = e.Graphics
            Dim r As New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using back As New SolidBrush(StyleColor.SchemeColor(eColorSchemePart.PanelBackground))
                g.FillRectangle(back, r)
            End Using
            If Not String.IsNullOrEmpty(Text) Then
                Dim cap As New Rectangle(0, 0, ClientSize.Width, CaptionHeight)
                Using b As New SolidBrush(StyleColor.SchemeColor(eColorSchemePart.PanelBackground2)),
                      tb As New SolidBrush(StyleColor.SchemeColor(eColorSchemePart.PanelText)),
                      sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap}
                    g.FillRectangle(b, cap)
                    g.DrawString(Text, CaptionFont(), tb, New Rectangle(4, 0, cap.Width - 8, cap.Height), sf)
                End Using
            End If
            Using p As New Pen(StyleColor.SchemeColor(eColorSchemePart.PanelBorder))
                g.DrawRectangle(p, r)
            End Using
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors

    ''' <summary>An item of ComboBoxEx: Text is shown, Value is what SelectedValue returns.</summary>
    Public Class ComboItem
        Public Property Text As String = ""
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(text As String, value As Object)
            Me.Text = text
            Me.Value = value
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
