' Stand-in for the ComponentOne C1List library (C1.Win.C1List): C1Combo in AddItem mode, a drop-down list
' whose items are rows of columns split by AddItemSeparator; the first column is shown.
Imports System.ComponentModel

Namespace C1.Win.C1List

    Public Enum ComboStyleEnum
        DropdownCombo = 0
        SimpleCombo = 1
        DropdownList = 2
    End Enum

    Public Enum DataModeEnum
        Normal = 0
        AddItem = 1
    End Enum

    Public Enum LineStyleEnum
        None = 0
        [Single] = 1
    End Enum

    Public Enum SortDirEnum
        Ascending = 0
        Descending = 1
    End Enum

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
    End Enum

    Public Class GridLines
        Public Property Color As Color
        Public Property Style As LineStyleEnum
    End Class

    Public Class C1Combo
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly _rows As New List(Of String())

        Public Property AddItemSeparator As Char = ";"c
        Public Property DataMode As DataModeEnum
        Public Property BorderStyle As BorderStyle
        Public Property Caption As String
        Public Property CaptionHeight As Integer
        Public Property CaptionVisible As Boolean
        Public Property CharacterCasing As CharacterCasing
        Public Property ColumnCaptionHeight As Integer
        Public Property ColumnFooterHeight As Integer
        Public Property ColumnWidth As Integer
        Public Property DefColWidth As Integer
        Public Property ContentHeight As Integer
        Public Property DeadAreaBackColor As Color
        Public Property EditorBackColor As Color
        Public Property EditorFont As Font
        Public Property EditorForeColor As Color
        Public Property EditorHeight As Integer
        Public Property MatchEntryTimeout As Long
        Public Property MouseCursor As Cursor
        Public Property RowSubDividerColor As Color
        Public Property VisualStyle As VisualStyle
        Public Property PropBag As String
        Public ReadOnly Property RowDivider As New GridLines
        Public ReadOnly Property Images As New List(Of Image)

        Public Property ComboStyle As ComboStyleEnum
            Get
                Return If(DropDownStyle = ComboBoxStyle.DropDownList, ComboStyleEnum.DropdownList, If(DropDownStyle = ComboBoxStyle.Simple, ComboStyleEnum.SimpleCombo, ComboStyleEnum.DropdownCombo))
            End Get
            Set(ByVal value As ComboStyleEnum)
                DropDownStyle = If(value = ComboStyleEnum.DropdownList, ComboBoxStyle.DropDownList, If(value = ComboStyleEnum.SimpleCombo, ComboBoxStyle.Simple, ComboBoxStyle.DropDown))
            End Set
        End Property

        ' Adds a row; its columns are split by AddItemSeparator.
        Public Sub AddItem(ByVal item As String)
            Dim cols As String() = item.Split(AddItemSeparator)
            _rows.Add(cols)
            Items.Add(cols(0))
        End Sub

        Public Sub RemoveItem(ByVal index As Integer)
            _rows.RemoveAt(index)
            Items.RemoveAt(index)
        End Sub

        Public Sub ClearItems()
            _rows.Clear()
            Items.Clear()
        End Sub

        Public Overloads Function GetItemText(ByVal row As Integer, ByVal col As Integer) As String
            If row < 0 OrElse row >= _rows.Count OrElse col >= _rows(row).Length Then Return String.Empty
            Return _rows(row)(col)
        End Function

        Public ReadOnly Property ListCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        ' The current row of the list.
        Public Property Row As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property

        ' Sorts the rows by the given column.
        Public Sub Sort(ByVal col As Integer, ByVal direction As SortDirEnum)
            Dim sorted As List(Of String()) = _rows.OrderBy(Function(r) If(col < r.Length, r(col), String.Empty), StringComparer.CurrentCulture).ToList()
            If direction = SortDirEnum.Descending Then sorted.Reverse()
            ClearItems()
            For Each r As String() In sorted
                _rows.Add(r)
                Items.Add(r(0))
            Next
        End Sub

        Public Property AutoDropDown As Boolean

        ' Raised before the list drops down, as the real control's BeforeOpen; Cancel keeps it closed.
        Public Event BeforeOpen As CancelEventHandler

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            Dim args As New CancelEventArgs()
            RaiseEvent BeforeOpen(Me, args)
            If args.Cancel Then DroppedDown = False
            MyBase.OnDropDown(e)
        End Sub

        Public Sub SuspendBinding()
            BeginUpdate()
        End Sub

        Public Sub ResumeBinding()
            EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
