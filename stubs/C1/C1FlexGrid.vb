' Stand-in for the ComponentOne C1FlexGrid library (C1.Win.C1FlexGrid): a plain grid control that keeps its
' cells, rows, columns, fixed rows, styles and cell images, paints them, lets the user select and edit
' cells, prints them through a PrintDocument and saves them as tab-separated text.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO

Namespace C1.Win.C1FlexGrid

    Public Enum SelectionModeEnum
        [Default] = 0
        Cell = 1
        Row = 3
    End Enum

    <Flags()> Public Enum PrintGridFlags
        None = 0
        ExtendLastCol = 1
        FitToPageWidth = 2
        ShowPreviewDialog = 8
        ShowPrintDialog = 16
    End Enum

    Public Enum FocusRectEnum
        None = 0
        Light = 1
    End Enum

    <Flags()> Public Enum SortFlags
        None = 0
        Ascending = 1
    End Enum

    <Flags()> Public Enum FileFlags
        None = 0
        IncludeFixedCells = 1
        VisibleOnly = 4
    End Enum

    Public Enum AllowMergingEnum
        None = 0
        FixedOnly = 5
    End Enum

    Public Enum ShowThemedHeadersEnum
        None = 0
        Columns = 2
    End Enum

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
    End Enum

    Public Enum TextAlignEnum
        GeneralCenter = 0
        CenterCenter = 4
    End Enum

    Public Delegate Sub RowColEventHandler(ByVal sender As Object, ByVal e As RowColEventArgs)
    Public Delegate Sub BeforeMouseDownEventHandler(ByVal sender As Object, ByVal e As BeforeMouseDownEventArgs)

    Public Class RowColEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Cancel As Boolean

        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
    End Class

    Public Class BeforeMouseDownEventArgs
        Inherits EventArgs

        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public Property Cancel As Boolean

        Public Sub New(ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
            Me.Button = button
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    Public Class HitTestInfo
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer

        Friend Sub New(ByVal row As Integer, ByVal col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
    End Class

    ' A named set of cell attributes; an attribute left empty falls back to the grid's defaults.
    Public Class CellStyle
        Private _textAlign As TextAlignEnum?

        Public ReadOnly Property Name As String
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Property TextAlign As TextAlignEnum
            Get
                Return If(_textAlign, TextAlignEnum.GeneralCenter)
            End Get
            Set(ByVal value As TextAlignEnum)
                _textAlign = value
            End Set
        End Property

        Friend ReadOnly Property TextAlignSet As Boolean
            Get
                Return _textAlign.HasValue
            End Get
        End Property

        Public Sub Clear()
            BackColor = Color.Empty
            ForeColor = Color.Empty
            Font = Nothing
            _textAlign = Nothing
        End Sub

        Friend Sub CopyFrom(ByVal other As CellStyle)
            BackColor = other.BackColor
            ForeColor = other.ForeColor
            Font = other.Font
            _textAlign = other._textAlign
        End Sub
    End Class

    Public Class CellStyleCollection
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Only Normal, Alternate and Fixed exist in this stub. The library's collection starts
        ''' with more built-in styles, such as Highlight, Focus and Editor, and this stub's indexer
        ''' returns Nothing for those names.
        ''' </summary>
        Friend Sub New()
            Add("Normal")
            Add("Alternate")
            Add("Fixed")
        End Sub

        ' The style of that name, or Nothing.
        Default Public ReadOnly Property Item(ByVal name As String) As CellStyle
            Get
                Dim style As CellStyle = Nothing
                _styles.TryGetValue(name, style)
                Return style
            End Get
        End Property

        ' Adds a style, or returns the one that already has the name.
        Public Function Add(ByVal name As String) As CellStyle
            Dim style As CellStyle = Item(name)
            If style Is Nothing Then
                style = New CellStyle(name)
                _styles.Add(name, style)
            End If
            Return style
        End Function

        Public Function Add(ByVal name As String, ByVal basedOn As CellStyle) As CellStyle
            Dim style As CellStyle = Add(name)
            If basedOn IsNot Nothing Then style.CopyFrom(basedOn)
            Return style
        End Function

        Public ReadOnly Property Normal As CellStyle
            Get
                Return Item("Normal")
            End Get
        End Property

        Public ReadOnly Property Alternate As CellStyle
            Get
                Return Item("Alternate")
            End Get
        End Property

        Public ReadOnly Property Fixed As CellStyle
            Get
                Return Item("Fixed")
            End Get
        End Property
    End Class

    ' A grid row: it carries its cells' data, styles and images, so they move with it when rows are sorted or removed.
    Public Class Row
        Private ReadOnly _owner As RowCollection
        Private _height As Integer = -1
        Friend ReadOnly Data As New Dictionary(Of Integer, Object)
        Friend ReadOnly CellStyles As New Dictionary(Of Integer, CellStyle)
        Friend ReadOnly Images As New Dictionary(Of Integer, Image)
        Friend _index As Integer

        Friend Sub New(ByVal owner As RowCollection)
            _owner = owner
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return _index
            End Get
        End Property

        Public Property Height As Integer
            Get
                Return Math.Max(If(_height < 0, _owner.DefaultSize, _height), _owner.MinSize)
            End Get
            Set(ByVal value As Integer)
                _height = value
                _owner.Grid.Invalidate()
            End Set
        End Property

        Public Property AllowMerging As Boolean
        Public Property Style As CellStyle
    End Class

    Public Class Column
        Private ReadOnly _owner As ColumnCollection
        Private _width As Integer = -1
        Friend _index As Integer

        Friend Sub New(ByVal owner As ColumnCollection)
            _owner = owner
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return _index
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return If(_width < 0, _owner.DefaultSize, _width)
            End Get
            Set(ByVal value As Integer)
                _width = value
                _owner.Grid.Invalidate()
            End Set
        End Property

        Public Property AllowMerging As Boolean
    End Class

    Public Class RowCollection
        Implements IEnumerable(Of Row)

        Friend ReadOnly Grid As C1FlexGrid
        Friend ReadOnly List As New List(Of Row)
        Private _fixed As Integer = 1

        Public Property DefaultSize As Integer = 18
        Public Property MinSize As Integer

        Friend Sub New(ByVal grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return List(index)
            End Get
        End Property

        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(ByVal value As Integer)
                While List.Count > value
                    List.RemoveAt(List.Count - 1)
                End While
                While List.Count < value
                    List.Add(New Row(Me))
                End While
                Renumber()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                _fixed = value
                If Count < value Then Count = value
                Grid.Invalidate()
            End Set
        End Property

        Friend Sub Renumber()
            For i As Integer = 0 To List.Count - 1
                List(i)._index = i
            Next
            Grid.RowsChanged()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Row) Implements IEnumerable(Of Row).GetEnumerator
            Return List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class ColumnCollection
        Friend ReadOnly Grid As C1FlexGrid
        Friend ReadOnly List As New List(Of Column)

        Public Property DefaultSize As Integer = 75
        Public Property Fixed As Integer = 1

        Friend Sub New(ByVal grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return List(index)
            End Get
        End Property

        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(ByVal value As Integer)
                While List.Count > value
                    List.RemoveAt(List.Count - 1)
                End While
                While List.Count < value
                    Dim c As New Column(Me)
                    c._index = List.Count
                    List.Add(c)
                End While
                Grid.Invalidate()
            End Set
        End Property
    End Class

    ' A block of cells; setting Data or Style sets it on every cell of the block.
    Public Class CellRange
        Private ReadOnly _grid As C1FlexGrid
        Public ReadOnly Property r1 As Integer
        Public ReadOnly Property c1 As Integer
        Public ReadOnly Property r2 As Integer
        Public ReadOnly Property c2 As Integer

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            _grid = grid
            r1 = Math.Min(row1, row2) : r2 = Math.Max(row1, row2)
            c1 = Math.Min(col1, col2) : c2 = Math.Max(col1, col2)
        End Sub

        Public Property Data As Object
            Get
                Return _grid(r1, c1)
            End Get
            Set(ByVal value As Object)
                For r As Integer = r1 To r2
                    For c As Integer = c1 To c2
                        _grid(r, c) = value
                    Next
                Next
            End Set
        End Property

        Public Property Style As CellStyle
            Get
                Return _grid.GetCellStyle(r1, c1)
            End Get
            Set(ByVal value As CellStyle)
                For r As Integer = r1 To r2
                    For c As Integer = c1 To c2
                        _grid.SetCellStyle(r, c, value)
                    Next
                Next
            End Set
        End Property
    End Class

    Public Class GridPrinter
        Public ReadOnly Property PrintDocument As New PrintDocument
        Public Property HeaderFont As Font
        Public Property FooterFont As Font
    End Class

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private ReadOnly _vScroll As New VScrollBar
        Private ReadOnly _hScroll As New HScrollBar
        Private _vScrollOn, _hScrollOn As Boolean
        Private _editor As TextBox
        Private _editRow, _editCol As Integer
        Private _row As Integer = -1
        Private _col As Integer = -1
        Private _rowSel As Integer = -1
        Private _topRow As Integer
        Private _leftCol As Integer
        Private _mouseRow As Integer = -1
        Private _redraw As Boolean = True
        Private _columnInfo As String
        Private _printHeader, _printFooter As String
        Private _printFlags As PrintGridFlags
        Private _printRow, _printPage As Integer

        Public Event SelChange As EventHandler
        Public Event BeforeEdit As RowColEventHandler
        Public Event StartEdit As RowColEventHandler
        Public Event AfterEdit As RowColEventHandler
        Public Event BeforeMouseDown As BeforeMouseDownEventHandler

        Public ReadOnly Property Styles As New CellStyleCollection
        Public ReadOnly Property PrintParameters As New GridPrinter
        Public Property AllowEditing As Boolean = True
        Public Property AllowMerging As AllowMergingEnum
        ''' <summary>
        ''' AutoClipboard, AutoResize, FocusRect, ShowCellLabels, ShowThemedHeaders, StyleInfo and
        ''' VisualStyle are only stored in this stub and read nowhere. In the library they change
        ''' clipboard keys, sizing, painting or the set of styles.
        ''' </summary>
        Public Property AutoClipboard As Boolean
        Public Property AutoResize As Boolean
        Public Property ExtendLastCol As Boolean
        Public Property FocusRect As FocusRectEnum
        Public Property ScrollBars As ScrollBars = ScrollBars.Both
        Public Property SelectionMode As SelectionModeEnum
        Public Property ShowCellLabels As Boolean
        Public Property ShowThemedHeaders As ShowThemedHeadersEnum
        Public Property StyleInfo As String
        Public Property VisualStyle As VisualStyle

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer _
                     Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            _vScroll.Dock = DockStyle.Right
            _hScroll.Dock = DockStyle.Bottom
            Controls.Add(_vScroll)
            Controls.Add(_hScroll)
            AddHandler _vScroll.Scroll, Sub(s, e) TopRow = _rows.Fixed + e.NewValue
            AddHandler _hScroll.Scroll, Sub(s, e) SetLeftCol(_cols.Fixed + e.NewValue)
            AddHandler PrintParameters.PrintDocument.BeginPrint, AddressOf OnBeginPrint
            AddHandler PrintParameters.PrintDocument.PrintPage, AddressOf OnPrintPage
            _cols.Count = 10
            _rows.Count = 50
        End Sub

        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property

        ' "count,fixed,..." at the start of the column layout sets the number of columns and fixed columns.
        Public Property ColumnInfo As String
            Get
                Return _columnInfo
            End Get
            Set(ByVal value As String)
                ' Only the column count, the fixed count and the captions are taken from the
                ' string here. The library's ColumnInfo also restores widths, formats and other
                ' column settings, which this stub keeps in the string but never applies.
                _columnInfo = value
                If value Is Nothing Then Return
                Dim parts As String() = value.Split(","c)
                Dim n As Integer
                If parts.Length > 1 AndAlso Integer.TryParse(parts(0), n) Then
                    _cols.Count = n
                    If Integer.TryParse(parts(1), n) Then _cols.Fixed = n
                End If
                ' A column's Caption ("Columns:1{Caption:""Name"";}") is the text of its cell in row 0.
                For Each m As Global.System.Text.RegularExpressions.Match In Global.System.Text.RegularExpressions.Regex.Matches(value, "(\d+)\{[^}]*?Caption:""([^""]*)""")
                    If _rows.Count > 0 Then Item(0, CInt(m.Groups(1).Value)) = m.Groups(2).Value
                Next
            End Set
        End Property

        ' Cell data; writing past the last column adds columns.
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Dim value As Object = Nothing
                _rows(row).Data.TryGetValue(col, value)
                Return value
            End Get
            Set(ByVal value As Object)
                ' Here, writing at or past Cols.Count grows the column count: setting column 12 on
                ' a 10-column grid leaves 13 columns. The library's indexer throws for a column
                ' out of range instead.
                If col >= _cols.Count Then _cols.Count = col + 1
                _rows(row).Data(col) = value
                Invalidate()
            End Set
        End Property

        Public Function GetData(ByVal row As Integer, ByVal col As Integer) As Object
            Return Item(row, col)
        End Function

        ''' <summary>
        ''' This stub always stores the value and returns True. The library's SetData can convert
        ''' the value to the column's data type and returns False when that fails, which cannot
        ''' happen here.
        ''' </summary>
        Public Function SetData(ByVal row As Integer, ByVal col As Integer, ByVal value As Object) As Boolean
            Item(row, col) = value
            Return True
        End Function

        Public Sub SetCellStyle(ByVal row As Integer, ByVal col As Integer, ByVal style As CellStyle)
            _rows(row).CellStyles(col) = style
            Invalidate()
        End Sub

        Friend Function GetCellStyle(ByVal row As Integer, ByVal col As Integer) As CellStyle
            Dim style As CellStyle = Nothing
            _rows(row).CellStyles.TryGetValue(col, style)
            Return style
        End Function

        Public Sub SetCellImage(ByVal row As Integer, ByVal col As Integer, ByVal image As Image)
            _rows(row).Images(col) = image
            Invalidate()
        End Sub

        Public Function GetCellImage(ByVal row As Integer, ByVal col As Integer) As Image
            Dim image As Image = Nothing
            _rows(row).Images.TryGetValue(col, image)
            Return image
        End Function

        Public Function GetCellRange(ByVal row As Integer, ByVal col As Integer) As CellRange
            Return New CellRange(Me, row, col, row, col)
        End Function

        Public Function GetCellRange(ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer) As CellRange
            Return New CellRange(Me, row1, col1, row2, col2)
        End Function

        ' Adds a row whose cells are the tab-separated parts of the text.
        Public Function AddItem(ByVal item As String) As Row
            Return AddItem(item, _rows.Count)
        End Function

        Public Function AddItem(ByVal item As String, ByVal index As Integer) As Row
            Dim r As New Row(_rows)
            Dim parts As String() = If(item, String.Empty).Split(ControlChars.Tab)
            If parts.Length > _cols.Count Then _cols.Count = parts.Length
            For c As Integer = 0 To parts.Length - 1
                r.Data(c) = parts(c)
            Next
            _rows.List.Insert(index, r)
            If index = _rows.Count - 1 Then
                r._index = index
                RowsChanged()
            Else
                _rows.Renumber()
            End If
            Return r
        End Function

        Public Sub RemoveItem(ByVal index As Integer)
            _rows.List.RemoveAt(index)
            _rows.Renumber()
        End Sub

        ''' <summary>
        ''' The flags argument is ignored in both Sort overloads, so rows always sort ascending by
        ''' CompareValues. The library's Sort reads SortFlags, which there also include Descending
        ''' and other options.
        ''' </summary>
        Public Sub Sort(ByVal flags As SortFlags, ByVal col As Integer)
            SortRows(_rows.Fixed, _rows.Count - 1, col, col)
        End Sub

        ' Sorts the rows of the range by the range's columns.
        Public Sub Sort(ByVal flags As SortFlags, ByVal range As CellRange)
            SortRows(range.r1, range.r2, range.c1, range.c2)
        End Sub

        Private Sub SortRows(ByVal r1 As Integer, ByVal r2 As Integer, ByVal c1 As Integer, ByVal c2 As Integer)
            If r2 <= r1 Then Return
            Dim part As List(Of Row) = _rows.List.GetRange(r1, r2 - r1 + 1)
            Dim sorted As List(Of Row) = part.OrderBy(Function(r) r, Comparer(Of Row).Create(
                Function(a, b)
                    For c As Integer = c1 To c2
                        Dim result As Integer = CompareValues(Item(a.Index, c), Item(b.Index, c))
                        If result <> 0 Then Return result
                    Next
                    Return 0
                End Function)).ToList()
            For i As Integer = 0 To sorted.Count - 1
                _rows.List(r1 + i) = sorted(i)
            Next
            _rows.Renumber()
        End Sub

        Private Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            If a Is Nothing OrElse IsDBNull(a) Then Return If(b Is Nothing OrElse IsDBNull(b), 0, -1)
            If b Is Nothing OrElse IsDBNull(b) Then Return 1
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(CStr(a), CStr(b), StringComparison.CurrentCulture)
        End Function

        Public Property Redraw As Boolean
            Get
                Return _redraw
            End Get
            Set(ByVal value As Boolean)
                _redraw = value
                Invalidate()
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(ByVal value As Integer)
                SelectCell(value, _col)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(ByVal value As Integer)
                SelectCell(_row, value)
            End Set
        End Property

        Public ReadOnly Property RowSel As Integer
            Get
                Return _rowSel
            End Get
        End Property

        Public ReadOnly Property MouseRow As Integer
            Get
                Return _mouseRow
            End Get
        End Property

        Public Property TopRow As Integer
            Get
                Return _topRow
            End Get
            Set(ByVal value As Integer)
                _topRow = Math.Max(_rows.Fixed, Math.Min(value, _rows.Count - 1))
                UpdateScrollBars()
                Invalidate()
            End Set
        End Property

        Private Sub SetLeftCol(ByVal value As Integer)
            _leftCol = Math.Max(_cols.Fixed, Math.Min(value, _cols.Count - 1))
            Invalidate()
        End Sub

        ' Moves the cursor to the cell, scrolls it into view and raises SelChange when it moved.
        Private Sub SelectCell(ByVal row As Integer, ByVal col As Integer, Optional ByVal always As Boolean = False)
            EndEdit()
            If row >= 0 AndAlso col < 0 Then col = Math.Min(_cols.Fixed, _cols.Count - 1)
            Dim changed As Boolean = row <> _row OrElse col <> _col OrElse row <> _rowSel
            _row = row : _col = col : _rowSel = row
            If row >= _rows.Fixed AndAlso row < _rows.Count Then
                If row < _topRow Then
                    _topRow = row
                Else
                    ' Walk up from the row while the rows still fit under the fixed rows.
                    Dim avail As Integer = DataHeight()
                    For r As Integer = 0 To Math.Min(_rows.Fixed, _rows.Count) - 1
                        avail -= _rows(r).Height
                    Next
                    Dim top As Integer = row, used As Integer = _rows(row).Height
                    While top > _topRow AndAlso used + _rows(top - 1).Height <= avail
                        top -= 1
                        used += _rows(top).Height
                    End While
                    _topRow = top
                End If
                UpdateScrollBars()
            End If
            Invalidate()
            If changed OrElse always Then RaiseEvent SelChange(Me, EventArgs.Empty)
        End Sub

        Friend Sub RowsChanged()
            If _topRow < _rows.Fixed OrElse _topRow >= _rows.Count Then _topRow = _rows.Fixed
            If _row >= _rows.Count Then
                _row = _rows.Count - 1
                _rowSel = _row
            End If
            UpdateScrollBars()
            Invalidate()
        End Sub

        Private Sub UpdateScrollBars()
            Dim scrollRows As Integer = Math.Max(0, _rows.Count - _rows.Fixed - 1)
            _vScrollOn = scrollRows > 0 AndAlso (ScrollBars And ScrollBars.Vertical) <> 0
            _vScroll.Visible = _vScrollOn
            _vScroll.Maximum = Math.Max(scrollRows, 0)
            _vScroll.LargeChange = 1
            _vScroll.Value = Math.Min(Math.Max(_topRow - _rows.Fixed, 0), _vScroll.Maximum)
            Dim total As Integer = 0
            For Each c As Column In _cols.List
                total += c.Width
            Next
            _hScrollOn = total > ClientSize.Width AndAlso (ScrollBars And ScrollBars.Horizontal) <> 0
            _hScroll.Visible = _hScrollOn
            _hScroll.Maximum = Math.Max(_cols.Count - _cols.Fixed - 1, 0)
            _hScroll.LargeChange = 1
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- layout ----

        Private Function DataHeight() As Integer
            Return ClientSize.Height - If(_hScrollOn, _hScroll.Height, 0)
        End Function

        Private Function DataWidth() As Integer
            Return ClientSize.Width - If(_vScrollOn, _vScroll.Width, 0)
        End Function

        ' Rows shown: the fixed rows, then the rows from TopRow down as far as the control reaches.
        Private Function VisibleRows() As List(Of Integer)
            Dim list As New List(Of Integer)
            Dim y As Integer = 0
            For r As Integer = 0 To Math.Min(_rows.Fixed, _rows.Count) - 1
                list.Add(r)
                y += _rows(r).Height
            Next
            For r As Integer = Math.Max(_topRow, _rows.Fixed) To _rows.Count - 1
                If y > DataHeight() Then Exit For
                list.Add(r)
                y += _rows(r).Height
            Next
            Return list
        End Function

        Private Function VisibleCols() As List(Of Integer)
            Dim list As New List(Of Integer)
            For c As Integer = 0 To Math.Min(_cols.Fixed, _cols.Count) - 1
                list.Add(c)
            Next
            For c As Integer = Math.Max(_leftCol, _cols.Fixed) To _cols.Count - 1
                list.Add(c)
            Next
            Return list
        End Function

        Private Function RowTop(ByVal row As Integer) As Integer
            Dim y As Integer = 0
            For Each r As Integer In VisibleRows()
                If r = row Then Return y
                y += _rows(r).Height
            Next
            Return -1
        End Function

        Private Function ColLeft(ByVal col As Integer) As Integer
            Dim x As Integer = 0
            For Each c As Integer In VisibleCols()
                If c = col Then Return x
                x += _cols(c).Width
            Next
            Return -1
        End Function

        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As HitTestInfo
            Dim row As Integer = -1, col As Integer = -1
            Dim top As Integer = 0
            For Each r As Integer In VisibleRows()
                If y >= top AndAlso y < top + _rows(r).Height Then row = r : Exit For
                top += _rows(r).Height
            Next
            Dim left As Integer = 0
            For Each c As Integer In VisibleCols()
                If x >= left AndAlso x < left + _cols(c).Width Then col = c : Exit For
                left += _cols(c).Width
            Next
            If x >= DataWidth() OrElse y >= DataHeight() Then row = -1 : col = -1
            Return New HitTestInfo(row, col)
        End Function

        ' ---- styles and painting ----

        Private Function CellText(ByVal row As Integer, ByVal col As Integer) As String
            Dim value As Object = Item(row, col)
            If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
            Return CStr(value)
        End Function

        ' The first attribute set among the cell's, the row's, the alternate/normal or fixed style's.
        Private Sub ResolveStyle(ByVal row As Integer, ByVal col As Integer, ByRef back As Color, ByRef fore As Color, ByRef font As Font, ByRef align As TextAlignEnum)
            Dim isFixed As Boolean = row < _rows.Fixed OrElse col < _cols.Fixed
            Dim chain As New List(Of CellStyle)
            chain.Add(GetCellStyle(row, col))
            If Not isFixed Then chain.Add(_rows(row).Style)
            If isFixed Then
                chain.Add(Styles.Fixed)
            ElseIf (row - _rows.Fixed) Mod 2 = 1 Then
                chain.Add(Styles.Alternate)
            End If
            chain.Add(Styles.Normal)
            back = If(isFixed, SystemColors.Control, BackColor)
            fore = ForeColor
            font = Me.Font
            align = TextAlignEnum.GeneralCenter
            Dim backSet, foreSet, fontSet, alignSet As Boolean
            For Each s As CellStyle In chain
                If s Is Nothing Then Continue For
                If Not backSet AndAlso Not s.BackColor.IsEmpty Then back = s.BackColor : backSet = True
                If Not foreSet AndAlso Not s.ForeColor.IsEmpty Then fore = s.ForeColor : foreSet = True
                If Not fontSet AndAlso s.Font IsNot Nothing Then font = s.Font : fontSet = True
                If Not alignSet AndAlso s.TextAlignSet Then align = s.TextAlign : alignSet = True
            Next
        End Sub

        Private Function IsSelected(ByVal row As Integer, ByVal col As Integer) As Boolean
            If row < _rows.Fixed OrElse col < _cols.Fixed OrElse row <> _row Then Return False
            Return SelectionMode = SelectionModeEnum.Row OrElse col = _col
        End Function

        ' The block of equal fixed cells merged with this one (merging is on for fixed cells only).
        Private Function MergedRange(ByVal row As Integer, ByVal col As Integer) As Rectangle
            Dim r1 As Integer = row, r2 As Integer = row, c1 As Integer = col, c2 As Integer = col
            ' In this stub, any AllowMerging other than None merges only cells of the fixed rows,
            ' and a Row's AllowMerging is checked before the Column's. In the library, FixedOnly
            ' also merges fixed columns, and other settings merge scrollable cells too.
            If AllowMerging <> AllowMergingEnum.None AndAlso row < _rows.Fixed Then
                Dim text As String = CellText(row, col)
                If text <> String.Empty Then
                    If _rows(row).AllowMerging Then
                        While c1 > 0 AndAlso CellText(row, c1 - 1) = text : c1 -= 1 : End While
                        While c2 < _cols.Count - 1 AndAlso CellText(row, c2 + 1) = text : c2 += 1 : End While
                    ElseIf _cols(col).AllowMerging Then
                        While r1 > 0 AndAlso CellText(r1 - 1, col) = text : r1 -= 1 : End While
                        While r2 < _rows.Fixed - 1 AndAlso CellText(r2 + 1, col) = text : r2 += 1 : End While
                    End If
                End If
            End If
            Return Rectangle.FromLTRB(c1, r1, c2, r2)
        End Function

        Private Sub DrawCell(ByVal g As Graphics, ByVal row As Integer, ByVal col As Integer, ByVal bounds As Rectangle, ByVal printing As Boolean)
            Dim back, fore As Color, font As Font = Nothing, align As TextAlignEnum
            ResolveStyle(row, col, back, fore, font, align)
            If Not printing AndAlso IsSelected(row, col) Then
                back = SystemColors.Highlight
                fore = SystemColors.HighlightText
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, bounds)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            Dim textBounds As Rectangle = Rectangle.Inflate(bounds, -2, 0)
            Dim image As Image = GetCellImage(row, col)
            If image IsNot Nothing Then
                Dim h As Integer = Math.Min(image.Height, bounds.Height)
                g.DrawImage(image, textBounds.X, bounds.Y + (bounds.Height - h) \ 2, CInt(image.Width * h / image.Height), h)
                textBounds = Rectangle.FromLTRB(textBounds.X + CInt(image.Width * h / image.Height) + 2, textBounds.Y, textBounds.Right, textBounds.Bottom)
            End If
            Dim value As Object = Item(row, col)
            Using format As New StringFormat(StringFormatFlags.NoWrap)
                format.LineAlignment = StringAlignment.Center
                format.Trimming = StringTrimming.EllipsisCharacter
                If align = TextAlignEnum.CenterCenter Then
                    format.Alignment = StringAlignment.Center
                ElseIf TypeOf value Is Date OrElse (value IsNot Nothing AndAlso IsNumeric(value) AndAlso Not TypeOf value Is String) Then
                    format.Alignment = StringAlignment.Far
                End If
                Using b As New SolidBrush(fore)
                    g.DrawString(CellText(row, col), font, b, textBounds, format)
                End Using
            End Using
        End Sub

        ' Draws the given rows and columns from the origin; returns the height used.
        Private Function DrawCells(ByVal g As Graphics, ByVal rowList As List(Of Integer), ByVal colList As List(Of Integer), ByVal maxHeight As Integer, ByVal lastColWidth As Integer, ByVal printing As Boolean) As Integer
            Dim y As Integer = 0
            For Each r As Integer In rowList
                If y >= maxHeight Then Exit For
                Dim x As Integer = 0
                For i As Integer = 0 To colList.Count - 1
                    Dim c As Integer = colList(i)
                    Dim w As Integer = If(i = colList.Count - 1 AndAlso lastColWidth > 0, lastColWidth, _cols(c).Width)
                    Dim merged As Rectangle = MergedRange(r, c)
                    If merged.Width = 0 AndAlso merged.Height = 0 Then
                        DrawCell(g, r, c, New Rectangle(x, y, w, _rows(r).Height), printing)
                    ElseIf merged.Left = c AndAlso merged.Top = r OrElse (merged.Left < c AndAlso i = 0) Then
                        Dim mw As Integer = 0, mh As Integer = 0
                        For k As Integer = c To merged.Right
                            If colList.Contains(k) Then mw += _cols(k).Width
                        Next
                        For k As Integer = r To merged.Bottom
                            mh += _rows(k).Height
                        Next
                        DrawCell(g, r, c, New Rectangle(x, y, mw, mh), printing)
                    End If
                    x += w
                Next
                y += _rows(r).Height
            Next
            Return y
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            Dim colList As List(Of Integer) = VisibleCols()
            Dim lastWidth As Integer = 0
            If ExtendLastCol AndAlso colList.Count > 0 Then
                Dim used As Integer = colList.Sum(Function(c) _cols(c).Width) - _cols(colList.Last()).Width
                lastWidth = Math.Max(_cols(colList.Last()).Width, DataWidth() - used)
            End If
            DrawCells(e.Graphics, VisibleRows(), colList, DataHeight(), lastWidth, False)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBars()
        End Sub

        ' ---- mouse and keys ----

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            Dim before As New BeforeMouseDownEventArgs(e.Button, e.X, e.Y)
            RaiseEvent BeforeMouseDown(Me, before)
            If Not before.Cancel Then
                Dim hit As HitTestInfo = HitTest(e.X, e.Y)
                _mouseRow = hit.Row
                If hit.Row >= _rows.Fixed AndAlso hit.Col >= 0 Then SelectCell(hit.Row, hit.Col, True)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        ' A user's click on a cell, as the real grid takes it: MouseDown (BeforeMouseDown and the selection
        ' with it), MouseUp and Click; with clicks = 2 the second press of a double click and DoubleClick.
        Public Sub ClickCell(ByVal row As Integer, ByVal col As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left, Optional ByVal clicks As Integer = 1)
            Dim e As New MouseEventArgs(button, 1, ColLeft(col) + 1, RowTop(row) + 1, 0)
            OnMouseDown(e) : OnMouseUp(e) : OnClick(e) : OnMouseClick(e)
            If clicks = 2 Then
                e = New MouseEventArgs(button, 2, e.X, e.Y, 0)
                OnMouseDown(e) : OnDoubleClick(e) : OnMouseDoubleClick(e) : OnMouseUp(e)
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            _mouseRow = HitTest(e.X, e.Y).Row
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            TopRow = _topRow - Math.Sign(e.Delta) * 3
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            ' Only the arrow keys and F2 act here. The library grid also moves the cursor with
            ' keys such as PageUp, PageDown, Home and End, which do nothing in this stub.
            Select Case e.KeyCode
                Case Keys.Up
                    If _row > _rows.Fixed Then SelectCell(_row - 1, _col)
                Case Keys.Down
                    If _row < _rows.Count - 1 Then SelectCell(Math.Max(_row + 1, _rows.Fixed), _col)
                Case Keys.Left
                    If _col > _cols.Fixed Then SelectCell(_row, _col - 1)
                Case Keys.Right
                    If _col < _cols.Count - 1 Then SelectCell(_row, _col + 1)
                Case Keys.F2
                    BeginEdit(String.Empty, False)
            End Select
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) Then BeginEdit(e.KeyChar.ToString(), True)
        End Sub

        ' ---- editing ----

        Private Sub BeginEdit(ByVal typed As String, ByVal replace As Boolean)
            If Not AllowEditing OrElse _editor IsNot Nothing OrElse _row < _rows.Fixed OrElse _row >= _rows.Count OrElse _col < _cols.Fixed OrElse _col >= _cols.Count Then Return
            Dim args As New RowColEventArgs(_row, _col)
            RaiseEvent BeforeEdit(Me, args)
            If args.Cancel Then Return
            args = New RowColEventArgs(_row, _col)
            RaiseEvent StartEdit(Me, args)
            If args.Cancel Then Return
            _editRow = _row : _editCol = _col
            _editor = New TextBox With {.BorderStyle = Windows.Forms.BorderStyle.None, .Font = Font}
            _editor.Bounds = New Rectangle(ColLeft(_col) + 1, RowTop(_row) + 1, _cols(_col).Width - 2, _rows(_row).Height - 2)
            _editor.Text = If(replace, typed, CellText(_row, _col))
            AddHandler _editor.KeyDown, AddressOf EditorKeyDown
            AddHandler _editor.LostFocus, Sub(s, ev) EndEdit()
            Controls.Add(_editor)
            _editor.Focus()
            _editor.SelectionStart = _editor.Text.Length
        End Sub

        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                EndEdit()
                Focus()
            ElseIf e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                CloseEditor()
                Focus()
            End If
        End Sub

        Private Sub EndEdit()
            If _editor Is Nothing Then Return
            Dim text As String = _editor.Text
            CloseEditor()
            If text = CellText(_editRow, _editCol) Then Return
            Item(_editRow, _editCol) = text
            RaiseEvent AfterEdit(Me, New RowColEventArgs(_editRow, _editCol))
        End Sub

        Private Sub CloseEditor()
            Dim editor As TextBox = _editor
            _editor = Nothing
            Controls.Remove(editor)
            editor.Dispose()
        End Sub

        ' ---- printing and saving ----

        ' Prints the cells through PrintParameters.PrintDocument; {0} in the header or footer is the page number,
        ' tabs split them into left, centre and right parts.
        Public Function PrintGrid(ByVal docName As String, ByVal flags As PrintGridFlags, ByVal header As String, ByVal footer As String) As Boolean
            Dim doc As PrintDocument = PrintParameters.PrintDocument
            doc.DocumentName = docName
            _printFlags = flags
            _printHeader = header
            _printFooter = footer
            If (flags And PrintGridFlags.ShowPrintDialog) <> 0 Then
                Using dialog As New PrintDialog
                    dialog.Document = doc
                    dialog.UseEXDialog = True
                    If dialog.ShowDialog() <> DialogResult.OK Then Return False
                End Using
            End If
            If (flags And PrintGridFlags.ShowPreviewDialog) <> 0 Then
                Using preview As New PrintPreviewDialog
                    preview.Document = doc
                    preview.ShowDialog()
                End Using
            Else
                doc.Print()
            End If
            Return True
        End Function

        Private Sub OnBeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
            _printRow = _rows.Fixed
            _printPage = 0
        End Sub

        Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            _printPage += 1
            Dim area As Rectangle = e.MarginBounds
            Dim g As Graphics = e.Graphics
            Dim headerFont As Font = If(PrintParameters.HeaderFont, Font)
            Dim footerFont As Font = If(PrintParameters.FooterFont, Font)
            Dim headerHeight As Integer = If(String.IsNullOrEmpty(_printHeader), 0, CInt(headerFont.GetHeight(g)) + 8)
            Dim footerHeight As Integer = If(String.IsNullOrEmpty(_printFooter), 0, CInt(footerFont.GetHeight(g)) + 8)
            DrawPageText(g, _printHeader, headerFont, New Rectangle(area.X, area.Y, area.Width, headerHeight))
            DrawPageText(g, _printFooter, footerFont, New Rectangle(area.X, area.Bottom - footerHeight, area.Width, footerHeight))

            Dim colList As New List(Of Integer)
            For c As Integer = 0 To _cols.Count - 1
                colList.Add(c)
            Next
            Dim total As Integer = Math.Max(1, colList.Sum(Function(c) _cols(c).Width))
            Dim scale As Single = 1
            If (_printFlags And PrintGridFlags.FitToPageWidth) <> 0 AndAlso total > area.Width Then scale = CSng(area.Width / total)
            Dim lastWidth As Integer = 0
            If (_printFlags And PrintGridFlags.ExtendLastCol) <> 0 AndAlso colList.Count > 0 AndAlso total < area.Width Then
                lastWidth = _cols(colList.Last()).Width + area.Width - total
            End If
            Dim bodyHeight As Integer = CInt((area.Height - headerHeight - footerHeight) / scale)

            ' The fixed rows head every page; then as many rows as fit.
            Dim rowList As New List(Of Integer)
            Dim used As Integer = 0
            For r As Integer = 0 To Math.Min(_rows.Fixed, _rows.Count) - 1
                rowList.Add(r)
                used += _rows(r).Height
            Next
            Dim first As Boolean = True
            While _printRow < _rows.Count AndAlso (first OrElse used + _rows(_printRow).Height <= bodyHeight)
                rowList.Add(_printRow)
                used += _rows(_printRow).Height
                _printRow += 1
                first = False
            End While

            Dim state As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(area.X, area.Y + headerHeight)
            g.ScaleTransform(scale, scale)
            DrawCells(g, rowList, colList, Integer.MaxValue, lastWidth, True)
            g.Restore(state)
            e.HasMorePages = _printRow < _rows.Count
        End Sub

        Private Sub DrawPageText(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal bounds As Rectangle)
            If String.IsNullOrEmpty(text) Then Return
            ' Only {0} is replaced, by the page number. The library also fills {1} with the page
            ' count, which this stub leaves as typed. Tabs split the text into at most three
            ' parts, aligned Near, Center and Far, and any fourth or later part is dropped.
            Dim parts As String() = text.Replace("{0}", _printPage.ToString()).Split(ControlChars.Tab)
            Dim aligns As StringAlignment() = If(parts.Length = 1, {StringAlignment.Near}, {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far})
            For i As Integer = 0 To Math.Min(parts.Length, aligns.Length) - 1
                Using format As New StringFormat With {.Alignment = aligns(i), .LineAlignment = StringAlignment.Center}
                    g.DrawString(parts(i), font, Brushes.Black, bounds, format)
                End Using
            Next
        End Sub

        ' Writes the cells as tab-separated lines; the fixed rows and columns only with IncludeFixedCells.
        Public Sub SaveExcel(ByVal fileName As String, ByVal flags As FileFlags)
            ' This stub writes plain tab-separated text whatever the file's extension, and it
            ' ignores FileFlags.VisibleOnly, while the library's SaveExcel writes an Excel
            ' workbook. Without IncludeFixedCells, the default 50-row, 10-column grid with one
            ' fixed row and one fixed column gives 49 lines of 9 cells.
            Dim first As Integer = If((flags And FileFlags.IncludeFixedCells) <> 0, 0, 1)
            Dim lines As New List(Of String)
            For r As Integer = If(first = 0, 0, _rows.Fixed) To _rows.Count - 1
                Dim cells As New List(Of String)
                For c As Integer = If(first = 0, 0, _cols.Fixed) To _cols.Count - 1
                    cells.Add(CellText(r, c).Replace(ControlChars.Tab, " "c).Replace(ControlChars.CrLf, " ").Replace(ControlChars.Lf, " "c))
                Next
                lines.Add(String.Join(ControlChars.Tab, cells))
            Next
            File.WriteAllLines(fileName, lines)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then PrintParameters.PrintDocument.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
