' Stand-in for the FarPoint spread grid (FarPoint.Win.Spread), which can't be had: the FpSpread
' control. It owner-draws its first sheet (column header rows with row spans, row numbers, cell
' values with their colours, check boxes, hidden rows left out), scrolls with its own scroll bars,
' keeps the active cell under the mouse and the arrow keys, and raises CellClick/CellDoubleClick.

Namespace FarPoint.Win.Spread

    Public Class CellClickEventArgs
        Inherits EventArgs

        Public Sub New(row As Integer, column As Integer, columnHeader As Boolean, rowHeader As Boolean)
            Me.Row = row : Me.Column = column : Me.ColumnHeader = columnHeader : Me.RowHeader = rowHeader
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
    End Class

    ''' <summary>FpSpread.Sheets; adding a sheet makes this control its owner.</summary>
    Public Class SheetViewCollection
        Private ReadOnly _owner As FpSpread
        Private ReadOnly _list As New List(Of SheetView)

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As SheetView
            Get
                Return _list(index)
            End Get
        End Property

        Public Sub Add(sheet As SheetView)
            If sheet Is Nothing Then Return
            sheet.Owner = _owner
            _list.Add(sheet)
            _owner.SheetChanged(sheet, True)
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets : Add(s) : Next
        End Sub
    End Class

    Public Class FpSpread
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Enum HitArea
            None
            Corner
            ColumnHeader
            RowHeader
            Cell
        End Enum

        Private Shared ReadOnly GridColor As Color = Color.FromArgb(212, 212, 212)
        Private Shared ReadOnly HeaderBack As Color = Color.FromArgb(240, 240, 240)
        Private Shared ReadOnly HeaderLine As Color = Color.FromArgb(171, 171, 171)
        Private Shared ReadOnly ActiveColor As Color = Color.FromArgb(33, 115, 70)

        Private ReadOnly _vsb As New VScrollBar With {.Visible = False, .TabStop = False}
        Private ReadOnly _hsb As New HScrollBar With {.Visible = False, .TabStop = False}
        Private ReadOnly _visRows As New List(Of Integer)   ' indexes of the visible rows
        Private _layoutDirty As Boolean = True
        Private _rowHdrW, _hdrH, _dataW, _dataH As Integer

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.StandardDoubleClick, True)
            DoubleBuffered = True
            TabStop = True
            BackColor = SystemColors.Window
            ForeColor = SystemColors.WindowText
            Sheets = New SheetViewCollection(Me)
            AddHandler _vsb.ValueChanged, Sub() Invalidate()
            AddHandler _hsb.ValueChanged, Sub() Invalidate()
            Controls.Add(_vsb)
            Controls.Add(_hsb)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
        ''' <summary>
        ''' FocusRenderer and Skin are only stored here, and painting never reads either. In Spread
        ''' they change how the focus indicator and the whole grid look.
        ''' </summary>
        Public Property FocusRenderer As FocusIndicatorRendererBase
        Public ReadOnly Property HorizontalScrollBar As New SpreadScrollBarSettings
        Public ReadOnly Property VerticalScrollBar As New SpreadScrollBarSettings
        Public Property Skin As DefaultSpreadSkins

        ''' <summary>The sheet shown (the first one).</summary>
        Private ReadOnly Property CurrentSheet As SheetView
            Get
                Return If(Sheets.Count > 0, Sheets(0), Nothing)
            End Get
        End Property

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(300, 200)
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            SheetChanged(Nothing, True)
        End Sub

        ''' <summary>Called by a sheet (and the sheet collection) when something changed.</summary>
        Friend Sub SheetChanged(sheet As SheetView, layout As Boolean)
            If layout Then _layoutDirty = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            _layoutDirty = True
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            _layoutDirty = True
            MyBase.OnFontChanged(e)
        End Sub

        '---------------------------------------------------------------- layout

        Private Function ColumnWidth(sh As SheetView, c As Integer) As Integer
            Return CInt(sh.Columns.Get(c).Width)
        End Function

        Private Function HeaderRowHeight(sh As SheetView, hr As Integer) As Integer
            Return CInt(sh.ColumnHeader.RowList(hr).Height)
        End Function

        Private Sub EnsureLayout()
            If Not _layoutDirty Then Return
            _layoutDirty = False
            Dim sh = CurrentSheet
            _visRows.Clear()
            If sh Is Nothing Then
                _rowHdrW = 0 : _hdrH = 0 : _dataW = ClientSize.Width : _dataH = ClientSize.Height
                _vsb.Visible = False : _hsb.Visible = False
                Return
            End If
            Dim totalH = 0
            For r = 0 To sh.RowCount - 1
                Dim row = sh.RowList(r)
                If row.Visible Then _visRows.Add(r) : totalH += CInt(row.Height)
            Next
            _rowHdrW = Math.Max(30, TextRenderer.MeasureText(CStr(Math.Max(1, sh.RowCount)), Font).Width + 10)
            _hdrH = 0
            For hr = 0 To sh.ColumnHeader.RowCount - 1 : _hdrH += HeaderRowHeight(sh, hr) : Next
            Dim totalW = 0
            For c = 0 To sh.ColumnCount - 1 : totalW += ColumnWidth(sh, c) : Next

            Dim vw = SystemInformation.VerticalScrollBarWidth, hh = SystemInformation.HorizontalScrollBarHeight
            Dim availW = ClientSize.Width - _rowHdrW, availH = ClientSize.Height - _hdrH
            Dim needV = totalH > availH
            Dim needH = totalW > availW - If(needV, vw, 0)
            If needH AndAlso Not needV Then needV = totalH > availH - hh
            _dataW = Math.Max(0, availW - If(needV, vw, 0))
            _dataH = Math.Max(0, availH - If(needH, hh, 0))

            If needV Then
                Dim fit = 0, h = 0
                For k = _visRows.Count - 1 To 0 Step -1
                    h += CInt(sh.RowList(_visRows(k)).Height)
                    If h > _dataH Then Exit For
                    fit += 1
                Next
                fit = Math.Max(1, fit)
                SetScroll(_vsb, _visRows.Count - fit, fit, 1)
                _vsb.Bounds = New Rectangle(ClientSize.Width - vw, 0, vw, ClientSize.Height - If(needH, hh, 0))
            Else
                SetScroll(_vsb, 0, 1, 1)
            End If
            If needH Then
                SetScroll(_hsb, totalW - _dataW, Math.Max(1, _dataW), 20)
                _hsb.Bounds = New Rectangle(0, ClientSize.Height - hh, ClientSize.Width - If(needV, vw, 0), hh)
            Else
                SetScroll(_hsb, 0, 1, 1)
            End If
            _vsb.Visible = needV
            _hsb.Visible = needH
        End Sub

        ''' <summary>Sets a scroll bar so that its Value runs from 0 to maxValue.</summary>
        Private Shared Sub SetScroll(sb As ScrollBar, maxValue As Integer, large As Integer, small As Integer)
            maxValue = Math.Max(0, maxValue)
            Dim v = Math.Min(sb.Value, maxValue)
            If sb.Value > v Then sb.Value = v
            sb.Minimum = 0
            sb.LargeChange = large
            sb.SmallChange = small
            sb.Maximum = maxValue + large - 1
            If sb.Value <> v Then sb.Value = v
        End Sub

        Private ReadOnly Property TopOrdinal As Integer
            Get
                Return If(_vsb.Visible, _vsb.Value, 0)
            End Get
        End Property

        Private ReadOnly Property ScrollX As Integer
            Get
                Return If(_hsb.Visible, _hsb.Value, 0)
            End Get
        End Property

        ''' <summary>Scrolls so that the cell is in view (used by SetActiveCell and the keys).</summary>
        Friend Sub ShowCell(row As Integer, col As Integer)
            Dim sh = CurrentSheet
            If sh Is Nothing Then Return
            EnsureLayout()
            Dim k = _visRows.IndexOf(row)
            If k >= 0 AndAlso _vsb.Visible Then
                If k < _vsb.Value Then
                    _vsb.Value = k
                Else
                    Dim h = 0, top = k
                    While top >= 0
                        h += CInt(sh.RowList(_visRows(top)).Height)
                        If h > _dataH Then Exit While
                        top -= 1
                    End While
                    top = Math.Min(k, top + 1)
                    If top > _vsb.Value Then _vsb.Value = Math.Min(top, _vsb.Maximum - _vsb.LargeChange + 1)
                End If
            End If
            If col >= 0 AndAlso col < sh.ColumnCount AndAlso _hsb.Visible Then
                Dim x = 0
                For c = 0 To col - 1 : x += ColumnWidth(sh, c) : Next
                Dim w = ColumnWidth(sh, col)
                Dim maxV = _hsb.Maximum - _hsb.LargeChange + 1
                If x < _hsb.Value Then
                    _hsb.Value = x
                ElseIf x + w > _hsb.Value + _dataW Then
                    _hsb.Value = Math.Min(maxV, Math.Min(x, x + w - _dataW))
                End If
            End If
            Invalidate()
        End Sub

        '---------------------------------------------------------------- painting

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            EnsureLayout()
            Dim g = e.Graphics
            Dim sh = CurrentSheet
            If sh Is Nothing Then
                g.Clear(BackColor)
                Return
            End If
            g.Clear(sh.GrayAreaBackColor)
            Dim dataRect As New Rectangle(_rowHdrW, _hdrH, _dataW, _dataH)
            Dim colX = ColumnLefts(sh)
            Dim active As Rectangle = Rectangle.Empty

            ' cells
            g.SetClip(dataRect)
            Using gridPen As New Pen(GridColor)
                Dim y = _hdrH
                For k = TopOrdinal To _visRows.Count - 1
                    If y >= dataRect.Bottom Then Exit For
                    Dim r = _visRows(k)
                    Dim row = sh.RowList(r)
                    Dim h = CInt(row.Height)
                    For c = 0 To sh.ColumnCount - 1
                        Dim w = ColumnWidth(sh, c)
                        If w <= 0 OrElse colX(c) + w <= dataRect.Left OrElse colX(c) >= dataRect.Right Then Continue For
                        Dim rc As New Rectangle(colX(c), y, w, h)
                        DrawCell(g, sh, row, r, c, rc, gridPen)
                        If r = sh.ActiveRowIndex AndAlso c = sh.ActiveColumnIndex Then active = rc
                    Next
                    y += h
                Next
            End Using
            If Not active.IsEmpty Then
                Using p As New Pen(If(Focused, ActiveColor, Color.Gray), 2)
                    g.DrawRectangle(p, active.X, active.Y, active.Width - 1, active.Height - 1)
                End Using
            End If
            g.ResetClip()

            ' column header
            If _hdrH > 0 Then
                g.SetClip(New Rectangle(_rowHdrW, 0, _dataW, _hdrH))
                DrawColumnHeader(g, sh, colX)
                g.ResetClip()
            End If

            ' row header and corner
            If _rowHdrW > 0 Then
                g.SetClip(New Rectangle(0, _hdrH, _rowHdrW, _dataH))
                Dim y = _hdrH
                For k = TopOrdinal To _visRows.Count - 1
                    If y >= dataRect.Bottom Then Exit For
                    Dim r = _visRows(k)
                    Dim h = CInt(sh.RowList(r).Height)
                    DrawHeaderBox(g, New Rectangle(0, y, _rowHdrW, h), CStr(r + 1), r = sh.ActiveRowIndex)
                    y += h
                Next
                g.ResetClip()
                If _hdrH > 0 Then DrawHeaderBox(g, New Rectangle(0, 0, _rowHdrW, _hdrH), "", False)
            End If
            If _vsb.Visible AndAlso _hsb.Visible Then
                g.FillRectangle(SystemBrushes.Control, _vsb.Left, _hsb.Top, _vsb.Width, _hsb.Height)
            End If
        End Sub

        ''' <summary>Left edge of each column on screen, after horizontal scrolling.</summary>
        Private Function ColumnLefts(sh As SheetView) As Integer()
            Dim xs(Math.Max(0, sh.ColumnCount - 1)) As Integer
            Dim x = _rowHdrW - ScrollX
            For c = 0 To sh.ColumnCount - 1
                xs(c) = x
                x += ColumnWidth(sh, c)
            Next
            Return xs
        End Function

        Private Sub DrawCell(g As Graphics, sh As SheetView, row As SheetRow, r As Integer, c As Integer, rc As Rectangle, gridPen As Pen)
            Dim cell = row.PeekCell(c)
            Dim col = sh.Columns.Get(c)
            Dim back = If(cell IsNot Nothing AndAlso Not cell.BackColor.IsEmpty, cell.BackColor, BackColor)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            g.DrawLine(gridPen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            g.DrawLine(gridPen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            Dim value = If(cell Is Nothing, Nothing, cell.Value)
            If TypeOf col.CellType Is Global.FarPoint.Win.Spread.CellType.CheckBoxCellType Then
                Dim s = Math.Min(13, Math.Min(rc.Width, rc.Height) - 4)
                If s > 4 Then
                    Dim box As New Rectangle(rc.Left + (rc.Width - s) \ 2, rc.Top + (rc.Height - s) \ 2, s, s)
                    ControlPaint.DrawCheckBox(g, box, If(SheetView.IsTrue(value), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                End If
                Return
            End If
            Dim text = If(cell Is Nothing, "", cell.Text)
            If text = "" Then Return
            Dim fore = If(cell IsNot Nothing AndAlso Not cell.ForeColor.IsEmpty, cell.ForeColor, ForeColor)
            Dim flags = TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis Or TextFormatFlags.TextBoxControl
            Select Case col.HorizontalAlignment
                Case CellHorizontalAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case CellHorizontalAlignment.Right : flags = flags Or TextFormatFlags.Right
                Case CellHorizontalAlignment.General
                    If IsNumber(value) Then flags = flags Or TextFormatFlags.Right
            End Select
            ' Column VerticalAlignment is never read here: top or centre placement comes only from
            ' the row height and line breaks. Spread places cell text by the alignment that was
            ' set.
            If rc.Height >= SheetView.DefaultRowHeight * 1.5 OrElse text.Contains(vbLf) Then
                flags = flags Or TextFormatFlags.WordBreak Or TextFormatFlags.Top
            Else
                flags = flags Or TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter
            End If
            TextRenderer.DrawText(g, text, Font, Rectangle.Inflate(rc, -2, -1), fore, flags)
        End Sub

        Private Shared Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single OrElse TypeOf v Is Long OrElse TypeOf v Is Short
        End Function

        Private Sub DrawColumnHeader(g As Graphics, sh As SheetView, colX As Integer())
            Dim hdr = sh.ColumnHeader
            Dim n = hdr.RowCount
            Dim covered(n - 1, Math.Max(0, sh.ColumnCount - 1)) As Boolean
            Dim y = 0
            For hr = 0 To n - 1
                For c = 0 To sh.ColumnCount - 1
                    If covered(hr, c) Then Continue For
                    Dim w = ColumnWidth(sh, c)
                    If w <= 0 Then Continue For
                    Dim cell = hdr.RowList(hr).PeekCell(c)
                    Dim span = If(cell Is Nothing, 1, Math.Min(cell.RowSpan, n - hr))
                    Dim h = 0
                    For k = hr To hr + span - 1
                        h += HeaderRowHeight(sh, k)
                        If k > hr Then covered(k, c) = True
                    Next
                    If colX(c) + w <= _rowHdrW OrElse colX(c) >= _rowHdrW + _dataW Then Continue For
                    Dim text = If(cell Is Nothing, "", cell.Text)
                    DrawHeaderBox(g, New Rectangle(colX(c), y, w, h), text, c = sh.ActiveColumnIndex AndAlso hr + span = n)
                Next
                y += HeaderRowHeight(sh, hr)
            Next
        End Sub

        Private Sub DrawHeaderBox(g As Graphics, rc As Rectangle, text As String, highlight As Boolean)
            Using b As New SolidBrush(If(highlight, Color.FromArgb(225, 225, 225), HeaderBack)), p As New Pen(HeaderLine)
                g.FillRectangle(b, rc)
                g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
            If text = "" Then Return
            Dim flags = TextFormatFlags.NoPrefix Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
            If text.Contains(vbLf) AndAlso TextRenderer.MeasureText(text, Font, rc.Size, flags Or TextFormatFlags.WordBreak).Height <= rc.Height Then
                flags = flags Or TextFormatFlags.WordBreak
            Else ' a multi-line label that does not fit is shown on one line
                text = text.Replace(vbCrLf, " ").Replace(vbLf, " ")
                flags = flags Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
            End If
            TextRenderer.DrawText(g, text, Font, Rectangle.Inflate(rc, -1, -1), SystemColors.ControlText, flags)
        End Sub

        '---------------------------------------------------------------- mouse and keys

        ''' <summary>What is under a point: area, row (sheet or header row) and column.</summary>
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer) As HitArea
            row = -1 : col = -1
            Dim sh = CurrentSheet
            If sh Is Nothing Then Return HitArea.None
            EnsureLayout()
            If pt.X >= _rowHdrW + _dataW OrElse pt.Y >= _hdrH + _dataH Then Return HitArea.None
            If pt.X >= _rowHdrW Then
                Dim x = _rowHdrW - ScrollX
                For c = 0 To sh.ColumnCount - 1
                    Dim w = ColumnWidth(sh, c)
                    If pt.X >= x AndAlso pt.X < x + w Then col = c : Exit For
                    x += w
                Next
            End If
            If pt.Y < _hdrH Then
                Dim y = 0
                For hr = 0 To sh.ColumnHeader.RowCount - 1
                    y += HeaderRowHeight(sh, hr)
                    If pt.Y < y Then row = hr : Exit For
                Next
                If col >= 0 Then ' a header cell spanning from above owns the point
                    For hr = 0 To row - 1
                        Dim cell = sh.ColumnHeader.RowList(hr).PeekCell(col)
                        If cell IsNot Nothing AndAlso hr + cell.RowSpan > row Then row = hr : Exit For
                    Next
                End If
                Return If(pt.X < _rowHdrW, HitArea.Corner, If(col >= 0, HitArea.ColumnHeader, HitArea.None))
            End If
            Dim yy = _hdrH
            For k = TopOrdinal To _visRows.Count - 1
                Dim h = CInt(sh.RowList(_visRows(k)).Height)
                If pt.Y >= yy AndAlso pt.Y < yy + h Then row = _visRows(k) : Exit For
                yy += h
            Next
            If row < 0 Then Return HitArea.None
            If pt.X < _rowHdrW Then Return HitArea.RowHeader
            Return If(col >= 0, HitArea.Cell, HitArea.None)
        End Function

        Private Function MakeArgs(e As MouseEventArgs, ByRef area As HitArea) As CellClickEventArgs
            Dim r, c As Integer
            area = HitTest(e.Location, r, c)
            Select Case area
                Case HitArea.Cell : Return New CellClickEventArgs(r, c, False, False)
                Case HitArea.ColumnHeader : Return New CellClickEventArgs(r, c, True, False)
                Case HitArea.RowHeader : Return New CellClickEventArgs(r, -1, False, True)
            End Select
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If Not Focused Then Focus()
            MyBase.OnMouseDown(e)
            Dim area As HitArea
            Dim args = MakeArgs(e, area)
            If args Is Nothing Then Return
            Dim sh = CurrentSheet
            If area = HitArea.Cell Then
                sh.SetActiveFromUser(args.Row, args.Column)
                If e.Button = MouseButtons.Left AndAlso e.Clicks = 1 Then ToggleCheck(sh, args.Row, args.Column)
            ElseIf area = HitArea.RowHeader Then
                sh.SetActiveFromUser(args.Row, sh.ActiveColumnIndex)
            End If
            RaiseEvent CellClick(Me, args)
        End Sub

        ''' <summary>
        ''' A double-click here only raises CellDoubleClick and never opens an in-cell editor. In
        ''' Spread, a double-click on an editable cell starts editing it.
        ''' </summary>
        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim area As HitArea
            Dim args = MakeArgs(e, area)
            If args IsNot Nothing Then RaiseEvent CellDoubleClick(Me, args)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If Not _vsb.Visible Then Return
            Dim maxV = _vsb.Maximum - _vsb.LargeChange + 1
            _vsb.Value = Math.Max(0, Math.Min(maxV, _vsb.Value - Math.Sign(e.Delta) * 3))
        End Sub

        ''' <summary>Flips a check-box cell between True and False.</summary>
        Private Sub ToggleCheck(sh As SheetView, r As Integer, c As Integer)
            Dim col = sh.Columns.Get(c)
            If Not TypeOf col.CellType Is Global.FarPoint.Win.Spread.CellType.CheckBoxCellType OrElse col.Locked Then Return
            Dim cell = sh.Cells(r, c)
            cell.Value = Not SheetView.IsTrue(cell.Value)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sh = CurrentSheet
            If e.Handled OrElse sh Is Nothing OrElse sh.RowCount = 0 OrElse sh.ColumnCount = 0 Then Return
            EnsureLayout()
            If _visRows.Count = 0 Then Return
            Dim k = _visRows.IndexOf(sh.ActiveRowIndex)
            If k < 0 Then k = Math.Max(0, _visRows.FindIndex(Function(r) r > sh.ActiveRowIndex))
            Dim c = sh.ActiveColumnIndex
            Dim page = Math.Max(1, _vsb.LargeChange)
            Select Case e.KeyCode
                Case Keys.Up : k -= 1
                Case Keys.Down : k += 1
                Case Keys.PageUp : k -= page
                Case Keys.PageDown : k += page
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.Home : If e.Control Then k = 0 Else c = 0
                Case Keys.End : If e.Control Then k = _visRows.Count - 1 Else c = sh.ColumnCount - 1
                Case Keys.Space
                    ToggleCheck(sh, sh.ActiveRowIndex, c)
                    Return
                ' Typed characters are dropped because this stub has no cell editing. In Spread,
                ' typing into an editable active cell starts editing it.
                Case Else
                    Return
            End Select
            k = Math.Max(0, Math.Min(_visRows.Count - 1, k))
            c = Math.Max(0, Math.Min(sh.ColumnCount - 1, c))
            sh.SetActiveFromUser(_visRows(k), c)
            ShowCell(_visRows(k), c)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
    End Class

End Namespace
