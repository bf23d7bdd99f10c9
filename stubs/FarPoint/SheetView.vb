' Stand-in for the FarPoint spread grid (FarPoint.Win.Spread), which can't be had: the sheet
' model. SheetView keeps rows, columns and cells (Value, Tag, colours per cell), the two-level
' column header, hidden rows and the active cell, and tells its owning FpSpread to repaint
' whenever something changes.

Namespace FarPoint.Win.Spread

    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        Friend Const DefaultRowHeight As Single = 20.0!
        Friend Const DefaultColumnWidth As Single = 60.0!

        Friend ReadOnly RowList As New List(Of SheetRow)
        Private _activeRow, _activeCol As Integer
        Private _initializing As Boolean

        Public Sub New()
            Columns = New SheetColumnCollection(Me, True)
            Rows = New SheetRowCollection(Me, RowList)
            Cells = New SheetCellCollection(Me, RowList)
            Reset()
        End Sub

        ''' <summary>The FpSpread showing this sheet; set by FpSpread.Sheets.Add/AddRange.</summary>
        Friend Property Owner As FpSpread

        Public ReadOnly Property Columns As SheetColumnCollection
        Public ReadOnly Property Rows As SheetRowCollection
        Public ReadOnly Property Cells As SheetCellCollection
        Public Property ColumnHeader As SheetColumnHeader
        Public Property RowHeader As SheetRowHeader
        Public Property ColumnFooter As SheetHeaderArea
        Public Property FilterBar As SheetHeaderArea
        ''' <summary>
        ''' These corner styles, and the ColumnFooter and FilterBar areas, are only stored and never
        ''' drawn. Spread uses them to paint the sheet corner, the column footer and the filter bar.
        ''' </summary>
        Public Property SheetCornerStyle As SheetStyle
        Public Property ColumnFooterSheetCornerStyle As SheetStyle
        Public Property FilterBarHeaderStyle As SheetStyle
        Public Property SheetName As String = "Sheet1"
        ''' <summary>
        ''' ReferenceStyle is only stored, since the stub evaluates no formulas. In Spread it
        ''' chooses between A1 and R1C1 references.
        ''' </summary>
        Public Property ReferenceStyle As Global.FarPoint.Win.Spread.Model.ReferenceStyle
        Public Property GrayAreaBackColor As Color = Color.FromArgb(236, 236, 236)

        ''' <summary>Back to an empty sheet with default settings (the designer calls it first).</summary>
        Public Sub Reset()
            RowList.Clear()
            Columns.SetCount(0)
            ColumnHeader = New SheetColumnHeader(Me)
            RowHeader = New SheetRowHeader()
            ColumnFooter = New SheetHeaderArea()
            FilterBar = New SheetHeaderArea()
            SheetCornerStyle = New SheetStyle()
            ColumnFooterSheetCornerStyle = New SheetStyle()
            FilterBarHeaderStyle = New SheetStyle()
            _activeRow = 0 : _activeCol = 0
            Changed(True)
        End Sub

        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value < RowList.Count Then
                    RowList.RemoveRange(value, RowList.Count - value)
                Else
                    While RowList.Count < value
                        RowList.Add(New SheetRow(Me))
                    End While
                End If
                ClampActive()
                Changed(True)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Columns.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                Columns.SetCount(value)
                For Each r In RowList : r.TrimCells(value) : Next
                ColumnHeader.TrimCells(value)
                ClampActive()
                Changed(True)
            End Set
        End Property

        Public ReadOnly Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
        End Property

        Public ReadOnly Property ActiveColumnIndex As Integer
            Get
                Return _activeCol
            End Get
        End Property

        Public Sub SetActiveCell(row As Integer, column As Integer)
            _activeRow = Math.Max(0, row) : _activeCol = Math.Max(0, column)
            Changed(False)
            If Owner IsNot Nothing Then Owner.ShowCell(_activeRow, _activeCol)
        End Sub

        ''' <summary>Index of the last row (hidden ones included) holding any value, or -1.</summary>
        Public Function GetLastNonEmptyRow(flag As NonEmptyItemFlag) As Integer
            For r = RowList.Count - 1 To 0 Step -1
                If RowList(r).HasData(flag) Then Return r
            Next
            Return -1
        End Function

        ''' <summary>Height that shows every value of the row, wrapped to the column widths.</summary>
        Public Function GetPreferredRowHeight(row As Integer, ignoreHeaders As Boolean, ignoreSpans As Boolean) As Single
            Dim best As Single = DefaultRowHeight
            If row < 0 OrElse row >= RowList.Count Then Return best
            Dim fnt As Font = If(Owner IsNot Nothing, Owner.Font, Control.DefaultFont)
            For c = 0 To Columns.Count - 1
                Dim text = RowList(row).GetText(c)
                If text = "" Then Continue For
                Dim w = Math.Max(1, CInt(Columns(c).Width) - 4)
                Dim sz = TextRenderer.MeasureText(text, fnt, New Size(w, 0), TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
                best = Math.Max(best, sz.Height + 6)
            Next
            Return best
        End Function

        ''' <summary>Removes rows; the rows below move up.</summary>
        Public Sub RemoveRows(row As Integer, count As Integer)
            If row < 0 OrElse row >= RowList.Count OrElse count <= 0 Then Return
            count = Math.Min(count, RowList.Count - row)
            RowList.RemoveRange(row, count)
            ClampActive()
            Changed(True)
        End Sub

        Private Sub ClampActive()
            _activeRow = Math.Max(0, Math.Min(_activeRow, RowList.Count - 1))
            _activeCol = Math.Max(0, Math.Min(_activeCol, Columns.Count - 1))
        End Sub

        ''' <summary>Active cell set by the owning control (mouse, keys) without scrolling.</summary>
        Friend Sub SetActiveFromUser(row As Integer, column As Integer)
            _activeRow = row : _activeCol = column
            Changed(False)
        End Sub

        ''' <summary>Asks the owner to repaint; layout = rows, columns or sizes changed.</summary>
        Friend Sub Changed(layout As Boolean)
            If Owner IsNot Nothing AndAlso Not _initializing Then Owner.SheetChanged(Me, layout)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            _initializing = False
            Changed(True)
        End Sub

        Friend Shared Function IsEmptyValue(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "")
        End Function

        Friend Shared Function IsTrue(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Dim s = Convert.ToString(v).Trim()
            Return s.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse s = "1"
        End Function
    End Class

    ''' <summary>A column: header label, lookup tag, width, alignment and cell type.</summary>
    Public Class SheetColumn
        Private ReadOnly _sheet As SheetView
        Private _label As String = ""
        Private _width As Single = SheetView.DefaultColumnWidth
        Private _hAlign As CellHorizontalAlignment

        Friend Sub New(sheet As SheetView, index As Integer)
            _sheet = sheet
            Me.Index = index
        End Sub

        Public ReadOnly Property Index As Integer
        Public Property Tag As Object
        Public Property CellType As Global.FarPoint.Win.Spread.CellType.BaseCellType
        ''' <summary>
        ''' VerticalAlignment is only stored, and the stub control never reads it when drawing.
        ''' </summary>
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Locked As Boolean
        ''' <summary>
        ''' Resizable is only stored, since the stub control has no drag-to-resize. In Spread it
        ''' decides whether the user may drag the column edge.
        ''' </summary>
        Public Property Resizable As Boolean = True

        ''' <summary>The text of the column's cell in the last column-header row.</summary>
        Public Property Label As String
            Get
                If _sheet Is Nothing OrElse Index < 0 Then Return _label
                Return _sheet.ColumnHeader.Cells(_sheet.ColumnHeader.RowCount - 1, Index).Text
            End Get
            Set(value As String)
                _label = value
                If _sheet IsNot Nothing AndAlso Index >= 0 Then _sheet.ColumnHeader.Cells(_sheet.ColumnHeader.RowCount - 1, Index).Value = value
            End Set
        End Property

        Public Property Width As Single
            Get
                Return _width
            End Get
            Set(value As Single)
                _width = Math.Max(0, value)
                If _sheet IsNot Nothing Then _sheet.Changed(True)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return _hAlign
            End Get
            Set(value As CellHorizontalAlignment)
                _hAlign = value
                If _sheet IsNot Nothing Then _sheet.Changed(False)
            End Set
        End Property
    End Class

    ''' <summary>The columns of a sheet; Columns("key") finds a column by Tag, then by Label.</summary>
    Public Class SheetColumnCollection
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _list As New List(Of SheetColumn)
        Private ReadOnly _attached As Boolean

        Friend Sub New(sheet As SheetView, attached As Boolean)
            _sheet = sheet : _attached = attached
        End Sub

        ''' <summary>Template column (RowHeader.Columns.Default).</summary>
        Public ReadOnly Property [Default] As New SheetColumn(Nothing, -1)

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        ''' <summary>A number picks by index; anything else is a key matched against Tag, then Label.</summary>
        Default Public ReadOnly Property Item(key As Object) As SheetColumn
            Get
                If key Is Nothing Then Throw New ArgumentNullException(NameOf(key))
                If TypeOf key Is Integer OrElse TypeOf key Is Short OrElse TypeOf key Is Long OrElse TypeOf key Is Byte Then Return [Get](CInt(key))
                Dim name = Convert.ToString(key)
                For Each c In _list
                    If c.Tag IsNot Nothing AndAlso Convert.ToString(c.Tag) = name Then Return c
                Next
                For Each c In _list
                    If c.Label = name Then Return c
                Next
                Throw New ArgumentException("Spread column not found: """ & name & """", NameOf(key))
            End Get
        End Property

        Public Function [Get](index As Integer) As SheetColumn
            If index >= 0 AndAlso index < _list.Count Then Return _list(index)
            Return New SheetColumn(Nothing, -1) ' outside the sheet: a detached column (changes are lost)
        End Function

        Friend Sub SetCount(n As Integer)
            If n < _list.Count Then _list.RemoveRange(n, _list.Count - n)
            While _list.Count < n
                _list.Add(New SheetColumn(If(_attached, _sheet, Nothing), _list.Count))
            End While
        End Sub
    End Class

    ''' <summary>A row: visibility, height and its cells (created on first use).</summary>
    Public Class SheetRow
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _cells As New List(Of SheetCell)
        Private _visible As Boolean = True
        Private _height As Single = SheetView.DefaultRowHeight

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If _sheet IsNot Nothing Then _sheet.Changed(True)
            End Set
        End Property

        Public Property Height As Single
            Get
                Return _height
            End Get
            Set(value As Single)
                _height = Math.Max(1, value)
                If _sheet IsNot Nothing Then _sheet.Changed(True)
            End Set
        End Property

        Friend Function GetCell(col As Integer) As SheetCell
            While _cells.Count <= col
                _cells.Add(New SheetCell(_sheet))
            End While
            Return _cells(col)
        End Function

        ''' <summary>The cell if it was ever created, else Nothing (for drawing without allocating).</summary>
        Friend Function PeekCell(col As Integer) As SheetCell
            Return If(col < _cells.Count, _cells(col), Nothing)
        End Function

        Friend Function GetText(col As Integer) As String
            Dim c = PeekCell(col)
            Return If(c Is Nothing, "", c.Text)
        End Function

        Friend Sub TrimCells(n As Integer)
            If n < _cells.Count Then _cells.RemoveRange(n, _cells.Count - n)
        End Sub

        Friend Function HasData(flag As NonEmptyItemFlag) As Boolean
            For Each c In _cells
                If Not SheetView.IsEmptyValue(c.Value) Then Return True
            Next
            Return False
        End Function
    End Class

    Public Class SheetRowCollection
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _list As List(Of SheetRow)

        Friend Sub New(sheet As SheetView, list As List(Of SheetRow))
            _sheet = sheet : _list = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        ''' <summary>The row; an index outside the sheet gives a detached row (changes are lost).</summary>
        Default Public ReadOnly Property Item(index As Integer) As SheetRow
            Get
                Return [Get](index)
            End Get
        End Property

        Public Function [Get](index As Integer) As SheetRow
            If index >= 0 AndAlso index < _list.Count Then Return _list(index)
            Return New SheetRow(Nothing)
        End Function
    End Class

    ''' <summary>A cell: Value and Tag kept per cell, plus colours and (header) row span.</summary>
    Public Class SheetCell
        Private ReadOnly _sheet As SheetView
        Private _value As Object
        Private _back As Color = Color.Empty
        Private _fore As Color = Color.Empty
        Private _rowSpan As Integer = 1

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Public Property Tag As Object

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                Notify(False)
            End Set
        End Property

        ''' <summary>The value as shown.</summary>
        Friend ReadOnly Property Text As String
            Get
                If _value Is Nothing OrElse TypeOf _value Is DBNull Then Return ""
                Return Convert.ToString(_value)
            End Get
        End Property

        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value
                Notify(False)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value
                Notify(False)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Return _rowSpan
            End Get
            Set(value As Integer)
                _rowSpan = Math.Max(1, value)
                Notify(True)
            End Set
        End Property

        Friend Sub SetColors(back As Color?, fore As Color?)
            If back.HasValue Then _back = back.Value
            If fore.HasValue Then _fore = fore.Value
        End Sub

        Private Sub Notify(layout As Boolean)
            If _sheet IsNot Nothing Then _sheet.Changed(layout)
        End Sub
    End Class

    ''' <summary>Cells(row, col) and Cells(row1, col1, row2, col2) over a list of rows.</summary>
    Public Class SheetCellCollection
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _rows As List(Of SheetRow)

        Friend Sub New(sheet As SheetView, rows As List(Of SheetRow))
            _sheet = sheet : _rows = rows
        End Sub

        ''' <summary>The cell; outside the sheet it is a detached cell (changes are lost).</summary>
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As SheetCell
            Get
                Return [Get](row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As SheetCellRange
            Get
                Return New SheetCellRange(_sheet, _rows, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As SheetCell
            If row >= 0 AndAlso row < _rows.Count AndAlso column >= 0 AndAlso column < _sheet.ColumnCount Then Return _rows(row).GetCell(column)
            Return New SheetCell(Nothing)
        End Function
    End Class

    ''' <summary>A block of cells; setting a colour sets it on every cell of the block.</summary>
    Public Class SheetCellRange
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _rows As List(Of SheetRow)
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Friend Sub New(sheet As SheetView, rows As List(Of SheetRow), r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            _sheet = sheet : _rows = rows
            _r1 = Math.Max(0, Math.Min(r1, r2)) : _r2 = Math.Min(rows.Count - 1, Math.Max(r1, r2))
            _c1 = Math.Max(0, Math.Min(c1, c2)) : _c2 = Math.Min(sheet.ColumnCount - 1, Math.Max(c1, c2))
        End Sub

        Public Property BackColor As Color
            Get
                Return First.BackColor
            End Get
            Set(value As Color)
                Apply(value, Nothing)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return First.ForeColor
            End Get
            Set(value As Color)
                Apply(Nothing, value)
            End Set
        End Property

        Private ReadOnly Property First As SheetCell
            Get
                If _r1 > _r2 OrElse _c1 > _c2 Then Return New SheetCell(Nothing)
                Return _rows(_r1).GetCell(_c1)
            End Get
        End Property

        Private Sub Apply(back As Color?, fore As Color?)
            For r = _r1 To _r2
                For c = _c1 To _c2
                    _rows(r).GetCell(c).SetColors(back, fore)
                Next
            Next
            _sheet.Changed(False)
        End Sub
    End Class

    ''' <summary>A header/footer area of a sheet that only carries a default style.</summary>
    Public Class SheetHeaderArea
        Public Property DefaultStyle As New SheetStyle
    End Class

    ''' <summary>The column header: one or more rows of header cells (RowSpan honoured).</summary>
    Public Class SheetColumnHeader
        Inherits SheetHeaderArea
        Private ReadOnly _sheet As SheetView
        Friend ReadOnly RowList As New List(Of SheetRow)

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
            Cells = New SheetCellCollection(sheet, RowList)
            Rows = New SheetRowCollection(sheet, RowList)
            RowCount = 1
        End Sub

        Public ReadOnly Property Cells As SheetCellCollection
        Public ReadOnly Property Rows As SheetRowCollection

        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value < RowList.Count Then RowList.RemoveRange(value, RowList.Count - value)
                While RowList.Count < value
                    RowList.Add(New SheetRow(_sheet))
                End While
                _sheet.Changed(True)
            End Set
        End Property

        Friend Sub TrimCells(n As Integer)
            For Each r In RowList : r.TrimCells(n) : Next
        End Sub
    End Class

    ''' <summary>The row header (row numbers); Columns.Default is storage only.</summary>
    Public Class SheetRowHeader
        Inherits SheetHeaderArea
        Public ReadOnly Property Columns As New SheetColumnCollection(Nothing, False)
    End Class

End Namespace
