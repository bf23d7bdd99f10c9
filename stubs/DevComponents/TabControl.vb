' Stand-in for the DevComponents DotNetBar suite, which can't be had: TabControl with its TabItems
' and TabControlPanels. Not the WinForms TabControl: a Panel that paints a strip of tabs along its
' top (Padding.Top keeps the docked-Fill panels under it) and shows only the panel attached to
' the selected tab. SelectedTabChanged is raised for clicks and code changes, never between
' BeginInit and EndInit.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' This carries no data in this stub. The DotNetBar arguments give the old and new tab, so
    ''' handlers here can only read the sender's SelectedTab.
    ''' </summary>
    Public Class TabStripTabChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A tab of the strip; the page shown for it is AttachedControl.</summary>
    Public Class TabItem
        Inherits Component

        Private _text As String = ""
        Private _attached As Control
        Friend Owner As TabControl

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Name As String = ""

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Owner?.Invalidate()
            End Set
        End Property

        Public Property AttachedControl As Control
            Get
                Return _attached
            End Get
            Set(value As Control)
                _attached = value
                Owner?.SyncPanels()
            End Set
        End Property
    End Class

    Public Class TabItemCollection
        Inherits Collection(Of TabItem)

        Private ReadOnly _owner As TabControl

        Friend Sub New(owner As TabControl)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As TabItem)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.TabAdded(item)
        End Sub
    End Class

    ''' <summary>The page of a tab; the designer docks it Fill inside the TabControl.</summary>
    Public Class TabControlPanel
        Inherits Panel

        Private _tabItem As TabItem

        Public ReadOnly Property Style As New PanelStyle
        Public Property DisabledBackColor As Color = Color.Empty

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property TabItem As TabItem
            Get
                Return _tabItem
            End Get
            Set(value As TabItem)
                _tabItem = value
                TryCast(Parent, TabControl)?.SyncPanels()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Style.Paint(e.Graphics, ClientRectangle, Me, Nothing)
        End Sub
    End Class

    Public Class TabControl
        Inherits Panel
        Implements ISupportInitialize

        Private Const StripHeight As Integer = 24
        Private _selected As TabItem
        Private _pendingIndex As Integer = -1
        Private _initializing As Boolean
        Private _tabRects As New List(Of Rectangle)
        Private _boldFont As Font

        Public Event SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs)

        Public ReadOnly Property Tabs As TabItemCollection
        ''' <summary>
        ''' Only stored: nothing here lets the user drag tabs, whereas DotNetBar lets tabs be
        ''' dragged into a new order when this is true.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property SelectedTabFont As Font
        ''' <summary>
        ''' LayoutTabs ignores this and always shrinks the tabs to fit. In DotNetBar,
        ''' FixedWithNavigationBox keeps tab widths and adds navigation buttons for tabs that don't
        ''' fit.
        ''' </summary>
        Public Property TabLayoutType As eTabLayoutType

        Public Sub New()
            Tabs = New TabItemCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.SupportsTransparentBackColor, True)
            Padding = New Padding(0, StripHeight, 0, 0)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        ''' <summary>Ends the designer's build: selects the pending (clamped) or first tab, silently.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            If Tabs.Count > 0 Then
                If _pendingIndex >= 0 Then
                    _selected = Tabs(Math.Min(_pendingIndex, Tabs.Count - 1))
                ElseIf _selected Is Nothing OrElse Not Tabs.Contains(_selected) Then
                    _selected = Tabs(0)
                End If
                _pendingIndex = -1
            End If
            SyncPanels()
        End Sub

        Public Property SelectedTab As TabItem
            Get
                Return _selected
            End Get
            Set(value As TabItem)
                If _initializing Then
                    _selected = value : _pendingIndex = -1
                ElseIf value IsNot Nothing AndAlso Tabs.Contains(value) Then
                    SelectTab(value, True)
                End If
            End Set
        End Property

        ''' <summary>Index of the selected tab. Set before the tabs exist or out of range, it is kept
        ''' pending and clamped to the last tab once tabs are there.</summary>
        Public Property SelectedTabIndex As Integer
            Get
                If _selected IsNot Nothing Then Return Tabs.IndexOf(_selected)
                Return _pendingIndex
            End Get
            Set(value As Integer)
                If _initializing OrElse Tabs.Count = 0 Then
                    _pendingIndex = value
                    If _initializing Then _selected = Nothing
                ElseIf value >= 0 Then
                    SelectTab(Tabs(Math.Min(value, Tabs.Count - 1)), True)
                End If
            End Set
        End Property

        Private Sub SelectTab(tab As TabItem, raise As Boolean)
            If tab Is _selected Then Return
            _selected = tab
            SyncPanels()
            If raise Then RaiseEvent SelectedTabChanged(Me, New TabStripTabChangedEventArgs())
        End Sub

        Friend Sub TabAdded(tab As TabItem)
            If _initializing Then Invalidate() : Return
            If _selected Is Nothing OrElse (_pendingIndex >= 0 AndAlso Tabs.IndexOf(tab) = _pendingIndex) Then
                If _pendingIndex >= 0 AndAlso Tabs.IndexOf(tab) = _pendingIndex Then _pendingIndex = -1
                SelectTab(tab, False)
            End If
            SyncPanels()
        End Sub

        Private Function PanelOf(tab As TabItem) As Control
            If tab.AttachedControl IsNot Nothing Then Return tab.AttachedControl
            For Each c As Control In Me.Controls
                Dim p = TryCast(c, TabControlPanel)
                If p IsNot Nothing AndAlso p.TabItem Is tab Then Return p
            Next
            Return Nothing
        End Function

        ''' <summary>Shows the selected tab's page and hides the other pages.</summary>
        Friend Sub SyncPanels()
            If _initializing Then Return
            Dim shown As Control = If(_selected Is Nothing, Nothing, PanelOf(_selected))
            For Each t In Tabs
                Dim p = PanelOf(t)
                If p IsNot Nothing AndAlso p IsNot shown Then p.Visible = False
            Next
            If shown IsNot Nothing Then shown.Visible = True : shown.BringToFront()
            Invalidate()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            SyncPanels()
        End Sub

        ''' <summary>Lays the tabs out left to right, shrinking them evenly when they don't fit.</summary>
        Private Sub LayoutTabs(g As Graphics)
            _tabRects.Clear()
            Dim widths As New List(Of Integer)
            Dim total As Integer = 0
            For Each t In Tabs
                Dim f As Font = If(t Is _selected, SelectedFont(), Font)
                Dim w As Integer = CInt(g.MeasureString(t.Text, f).Width) + 20
                widths.Add(w) : total += w
            Next
            Dim avail As Integer = Math.Max(ClientSize.Width - 4, 1)
            Dim x As Integer = 2
            For i = 0 To widths.Count - 1
                Dim w As Integer = If(total > avail, CInt(widths(i) * avail / total), widths(i))
                _tabRects.Add(New Rectangle(x, 2, w, StripHeight - 2))
                x += w
            Next
        End Sub

        Private Function SelectedFont() As Font
            If SelectedTabFont IsNot Nothing Then Return SelectedTabFont
            If _boldFont Is Nothing OrElse Not _boldFont.FontFamily.Equals(Font.FontFamily) OrElse _boldFont.Size <> Font.Size Then
                _boldFont = New Font(Font, FontStyle.Bold)
            End If
            Return _boldFont
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            LayoutTabs(g)
            Dim lineColor As Color = Color.FromArgb(59, 97, 156)
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center,
                                               .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap},
                  pen As New Pen(lineColor)
                g.DrawLine(pen, 0, StripHeight - 1, ClientSize.Width, StripHeight - 1)
                For i = 0 To Tabs.Count - 1
                    Dim t = Tabs(i), r = _tabRects(i)
                    Dim sel As Boolean = t Is _selected
                    ' This stub uses fixed colours for the tabs and their border, whereas the
                    ' DotNetBar control takes them from its tab style and colour scheme.
                    Dim back As Color = If(sel, Color.White, Color.FromArgb(215, 230, 248))
                    If sel Then r = New Rectangle(r.X, r.Y - 2, r.Width, r.Height + 2)
                    Using b As New SolidBrush(back)
                        g.FillRectangle(b, r)
                    End Using
                    g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1)
                    If sel Then
                        Using wp As New Pen(back)
                            g.DrawLine(wp, r.X + 1, r.Bottom - 1, r.Right - 2, r.Bottom - 1)
                        End Using
                    End If
                    Using tb As New SolidBrush(ForeColor)
                        g.DrawString(t.Text, If(sel, SelectedFont(), Font), tb, r, sf)
                    End Using
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left OrElse e.Y >= StripHeight Then Return
            For i = 0 To Math.Min(_tabRects.Count, Tabs.Count) - 1
                If _tabRects(i).Contains(e.Location) Then SelectedTab = Tabs(i) : Return
            Next
        End Sub
    End Class

End Namespace
