' Stand-in for ComponentOne's C1FlexGrid, which no registry here serves. It hands on to the
' Windows Forms DataGridView: grid row 0 is the header row with the column captions and grid
' column 0 the row-header column, so grid row r and column c are the DataGridView's r - 1, c - 1.
Namespace C1FlexGrid

    Public Enum SelectionModeEnum
        [Default]
        Row
    End Enum

    Public Class Row
        Private ReadOnly _grid As DataGridView
        Private ReadOnly _index As Integer

        Friend Sub New(grid As DataGridView, index As Integer)
            _grid = grid
            _index = index
        End Sub

        Public Property UserData As Object
            Get
                Return _grid.Rows(_index - 1).Tag
            End Get
            Set(value As Object)
                _grid.Rows(_index - 1).Tag = value
            End Set
        End Property

        ' Top of the row in unscrolled grid coordinates.
        Public ReadOnly Property Top As Integer
            Get
                If _index = 0 Then Return 0
                Return _grid.ColumnHeadersHeight + Enumerable.Range(0, _index - 1).Sum(Function(r) _grid.Rows(r).Height)
            End Get
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly _grid As DataGridView

        Friend Sub New(grid As DataGridView)
            _grid = grid
        End Sub

        ''' <summary>
        ''' The fixed row count is always 1 in this stub, while the real grid lets Rows.Fixed be
        ''' set.
        ''' </summary>
        Public ReadOnly Property Fixed As Integer = 1

        Public Property Count As Integer
            Get
                Return _grid.Rows.Count + 1
            End Get
            Set(value As Integer)
                If value <= 1 Then _grid.Rows.Clear() Else _grid.RowCount = value - 1
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return _grid.RowTemplate.Height
            End Get
            Set(value As Integer)
                _grid.RowTemplate.Height = value
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(_grid, index)
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly _grid As DataGridView

        Friend Sub New(grid As DataGridView, index As Integer)
            _grid = grid
            Me.Index = index
        End Sub

        Public ReadOnly Property Index As Integer

        Private ReadOnly Property Columna As DataGridViewColumn
            Get
                Return _grid.Columns(Index - 1)
            End Get
        End Property

        Public Property Name As String
            Get
                Return Columna.Name
            End Get
            Set(value As String)
                Columna.Name = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Columna.HeaderText
            End Get
            Set(value As String)
                Columna.HeaderText = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return If(Index = 0, _grid.RowHeadersWidth, Columna.Width)
            End Get
            Set(value As Integer)
                If Index = 0 Then
                    _grid.RowHeadersWidth = value
                Else
                    Columna.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    Columna.Width = value
                End If
            End Set
        End Property

        ' Left of the column in unscrolled grid coordinates.
        Public ReadOnly Property Left As Integer
            Get
                If Index = 0 Then Return 0
                Return _grid.RowHeadersWidth + Enumerable.Range(0, Index - 1).Sum(Function(c) _grid.Columns(c).Width)
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly _grid As C1FlexGrid

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        ''' <summary>
        ''' Likewise, the fixed column count is always 1 here, while the real grid lets Cols.Fixed
        ''' be set.
        ''' </summary>
        Public ReadOnly Property Fixed As Integer = 1

        Public Property Count As Integer
            Get
                Return _grid.ColumnCount + 1
            End Get
            Set(value As Integer)
                _grid.ColumnCount = value - 1
            End Set
        End Property

        Public Function Add() As Column
            Dim nueva As New DataGridViewTextBoxColumn()
            ' ExtendLastCol takes effect only for columns created through Add. Setting it later,
            ' or growing Count, does not stretch the last column, unlike the real grid.
            If _grid.ExtendLastCol Then
                For Each anterior As DataGridViewColumn In _grid.Columns
                    anterior.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                Next
                nueva.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
            Return New Column(_grid, _grid.Columns.Add(nueva) + 1)
        End Function

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(_grid, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Return New Column(_grid, _grid.Columns(name).Index + 1)
            End Get
        End Property
    End Class

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Row, Col As Integer
        Public Cancel As Boolean

        Public Sub New(row As Integer, col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits DataGridView

        Public Event RowColChange As EventHandler
        ' Raised before a cell's own editor starts; Cancel keeps it from starting.
        Public Event BeforeEdit As EventHandler(Of RowColEventArgs)
        Public Event AfterScroll As EventHandler

        Public Shadows ReadOnly Property Rows As New RowCollection(Me)
        Public ReadOnly Property Cols As New ColumnCollection(Me)
        Public Property ExtendLastCol As Boolean
        ''' <summary>
        ''' ColumnInfo and StyleInfo are stored but never read in this stub, so they lay out no
        ''' columns and set no styles, unlike the real grid.
        ''' </summary>
        Public Property ColumnInfo As String
        Public Property StyleInfo As String

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
        End Sub

        Public Property AllowEditing As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Shadows WriteOnly Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Set(value As Util.BaseControls.BorderStyleEnum)
                MyBase.BorderStyle = CType(value, Windows.Forms.BorderStyle)
            End Set
        End Property

        Public Shadows WriteOnly Property SelectionMode As SelectionModeEnum
            Set(value As SelectionModeEnum)
                MyBase.SelectionMode = If(value = SelectionModeEnum.Row, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
            End Set
        End Property

        ' The selected row, -1 when there is none.
        Public Property Row As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex + 1)
            End Get
            Set(value As Integer)
                If value < Rows.Fixed Then
                    CurrentCell = Nothing
                Else
                    CurrentCell = MyBase.Rows(value - 1).Cells(If(CurrentCell Is Nothing, 0, CurrentCell.ColumnIndex))
                End If
            End Set
        End Property

        Default Public Shadows Property Item(row As Integer, col As Integer) As Object
            Get
                If row = 0 Then Return Cols(col).Caption
                Return MyBase.Rows(row - 1).Cells(col - 1).Value
            End Get
            Set(value As Object)
                If row = 0 Then
                    Cols(col).Caption = CStr(value)
                Else
                    MyBase.Rows(row - 1).Cells(col - 1).Value = value
                End If
            End Set
        End Property

        Default Public Shadows Property Item(row As Integer, colName As String) As Object
            Get
                Return Me(row, Cols(colName).Index)
            End Get
            Set(value As Object)
                Me(row, Cols(colName).Index) = value
            End Set
        End Property

        ' Adds a row; the tab-separated text fills its cells from the fixed column on.
        Public Sub AddItem(item As String)
            MyBase.Rows.Add(item.Split(ControlChars.Tab).Skip(Cols.Fixed).ToArray())
        End Sub

        Public Sub RemoveItem(row As Integer)
            MyBase.Rows.RemoveAt(row - 1)
        End Sub

        ' The first row from startRow whose cell in col equals text, or -1.
        Public Function FindRow(text As String, startRow As Integer, col As Integer, caseSensitive As Boolean) As Integer
            For fila As Integer = Math.Max(startRow, Rows.Fixed) To Rows.Count - 1
                If String.Compare(CStr(Me(fila, col)), text, Not caseSensitive) = 0 Then Return fila
            Next
            Return -1
        End Function

        ' The cell's bounds in client coordinates; show scrolls it into view first.
        Public Function GetCellRect(row As Integer, col As Integer, show As Boolean) As Rectangle
            ' Show scrolls only vertically in this stub, so a column out of view is not brought
            ' in, and GetCellDisplayRectangle then returns an empty rectangle. The real grid
            ' scrolls the whole cell into view.
            If show AndAlso Not MyBase.Rows(row - 1).Displayed Then FirstDisplayedScrollingRowIndex = row - 1
            Return GetCellDisplayRectangle(col - 1, row - 1, False)
        End Function

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            RaiseEvent RowColChange(Me, e)
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            Dim args As New RowColEventArgs(e.RowIndex + 1, e.ColumnIndex + 1)
            RaiseEvent BeforeEdit(Me, args)
            e.Cancel = args.Cancel
            MyBase.OnCellBeginEdit(e)
        End Sub

        ' Enter is left to the KeyDown handlers, and keys typed in a control hosted in the grid,
        ' such as a cell editor, to that control.
        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            Return Focused AndAlso keyData <> Keys.Enter AndAlso MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            Return e.KeyCode <> Keys.Enter AndAlso MyBase.ProcessDataGridViewKey(e)
        End Function

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            MyBase.OnScroll(e)
            RaiseEvent AfterScroll(Me, e)
        End Sub
    End Class

    Namespace Util.BaseControls
        Public Enum BorderStyleEnum
            None
            FixedSingle
            Fixed3D
        End Enum
    End Namespace

End Namespace
