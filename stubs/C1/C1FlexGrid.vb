' Stand-in for ComponentOne's grid (C1.Win.C1FlexGrid): a DataGridView bound to a DataTable, addressed in
' the C1 way. Index model: row 0 is the fixed header row and column 0 the fixed row-header column, so data
' row r is grid row r (1 .. Rows.Count - 1) and data column c is grid column c (1 .. Cols.Count - 1);
' Rows.Count = 1 means no data rows; Row is -1 when no row is current. A NULL cell reads as Nothing.
' Own code, written from its callers.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

    ' Same numbering as C1.Win.C1Command.VisualStyle and C1.Win.C1Input.VisualStyle.
    Public Enum VisualStyle
        Custom = 0
        [System] = 1
        Office2007Blue = 2
        Office2007Silver = 3
        Office2007Black = 4
        Office2010Blue = 5
        Office2010Silver = 6
        Office2010Black = 7
        Windows7 = 8
        Office2003 = 9
        Office2003Blue = 10
        Office2003Silver = 11
        Office2003Olive = 12
        OfficeXP = 13
        WindowsXP = 14
        Classic = 15
    End Enum

    Public Enum AllowSortingEnum
        None = 0
        Free = 1
        SingleColumn = 2
        MultiColumn = 3
    End Enum

    Public Enum AllowResizingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum AllowDraggingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum FocusRectEnum
        None = 0
        Light = 1
        Heavy = 2
        Solid = 3
    End Enum

    Public Enum HighLightEnum
        Never = 0
        Always = 1
        WithFocus = 2
    End Enum

    Public Enum KeyActionEnum
        None = 0
        MoveDown = 1
        MoveAcross = 2
    End Enum

    Public Enum SelectionModeEnum
        [Default] = 0
        Cell = 1
        CellRange = 2
        Row = 3
        RowRange = 4
        Column = 5
        ColumnRange = 6
        ListBox = 7
    End Enum

    Public Enum SubtotalPositionEnum
        AboveData = 0
        BelowData = 1
    End Enum

    Public Enum TextAlignEnum
        LeftTop = 0
        LeftCenter = 1
        LeftBottom = 2
        CenterTop = 3
        CenterCenter = 4
        CenterBottom = 5
        RightTop = 6
        RightCenter = 7
        RightBottom = 8
        GeneralTop = 9
        GeneralCenter = 10
        GeneralBottom = 11
    End Enum

    <Flags()> Public Enum TreeStyleFlags
        None = 0
        Lines = 1
        Symbols = 2
        ButtonBar = 4
        Leaf = 8
        Simple = 3
        Complete = 7
        SimpleLeaf = 11
        CompleteLeaf = 15
    End Enum

    Public Class ValidateEditEventArgs
        Inherits CancelEventArgs
        Private ReadOnly _row, _col As Integer
        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            _row = row : _col = col
        End Sub
        Public ReadOnly Property Row As Integer
            Get
                Return _row
            End Get
        End Property
        Public ReadOnly Property Col As Integer
            Get
                Return _col
            End Get
        End Property
    End Class

    Public Delegate Sub ValidateEditEventHandler(ByVal sender As Object, ByVal e As ValidateEditEventArgs)

    ''' <summary>Named styles in the form "Name{BackColor:X;ForeColor:Y;}" separated by tabs.</summary>
    Public Class CellStyleCollection
        Private ReadOnly _definition As String
        Public Sub New()
            Me.New("")
        End Sub
        Public Sub New(ByVal definition As String)
            _definition = If(definition, "")
        End Sub
        Public Overrides Function ToString() As String
            Return _definition
        End Function
    End Class

    Public Class GridTree
        Public Property Style As TreeStyleFlags = TreeStyleFlags.SimpleLeaf
        Public Property Column As Integer = -1
    End Class

    ' What the code set on a column, by name: applied again when the grid makes its columns anew (Mono's
    ' grid does when it is first shown), dropped when a new DataSource is set.
    Friend Class ColumnSettings
        Public Caption As String
        Public Width As Integer = -1
        Public Visible As Boolean = True
        Public VisibleSet As Boolean
        Public EditMask As String = ""
        Public ComboList As String = ""
        Public Align As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet
    End Class

    ''' <summary>One column, by C1 index; column 0 is the fixed row-header column.</summary>
    Public Class Column
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _name As String

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal name As String)
            _grid = grid : _name = name
        End Sub

        Private ReadOnly Property Col As DataGridViewColumn
            Get
                Return If(_name Is Nothing, Nothing, _grid.FindColumn(_name))
            End Get
        End Property

        Private Sub Change(ByVal setting As Action(Of ColumnSettings))
            setting(_grid.SettingsFor(_name))
            _grid.ApplySettings(Col)
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return If(_name Is Nothing, 0, Col.Index + 1)
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(_name, "")
            End Get
        End Property

        Public Property Caption As String
            Get
                Return If(_name Is Nothing, "", Col.HeaderText)
            End Get
            Set(ByVal value As String)
                If _name IsNot Nothing Then Change(Sub(c) c.Caption = value)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return If(_name Is Nothing, _grid.RowHeadersWidth, Col.Width)
            End Get
            Set(ByVal value As Integer)
                If _name Is Nothing Then
                    _grid.RowHeadersWidth = Math.Max(4, value)
                Else
                    Change(Sub(c) c.Width = Math.Max(2, value))
                End If
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return If(_name Is Nothing, _grid.RowHeadersVisible, Col.Visible)
            End Get
            Set(ByVal value As Boolean)
                If _name Is Nothing Then
                    _grid.RowHeadersVisible = value
                Else
                    Change(Sub(c)
                               c.Visible = value : c.VisibleSet = True
                           End Sub)
                    _grid.ApplyExtendLastCol()
                End If
            End Set
        End Property

        ''' <summary>'#' takes a digit, any other mask character any character; the mask's length is the
        ''' longest text the cell's editor takes.</summary>
        Public Property EditMask As String
            Get
                Return If(_name Is Nothing, "", _grid.SettingsFor(_name).EditMask)
            End Get
            Set(ByVal value As String)
                If _name IsNot Nothing Then _grid.SettingsFor(_name).EditMask = If(value, "")
            End Set
        End Property

        ''' <summary>Items separated by '|': the cell is edited with a drop-down list of them.</summary>
        Public Property ComboList As String
            Get
                Return If(_name Is Nothing, "", _grid.SettingsFor(_name).ComboList)
            End Get
            Set(ByVal value As String)
                If _name Is Nothing Then Exit Property
                _grid.SettingsFor(_name).ComboList = If(value, "")
                _grid.MakeComboColumn(Col)
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return TextAlignEnum.GeneralCenter
            End Get
            Set(ByVal value As TextAlignEnum)
                If _name Is Nothing Then Exit Property
                Dim a As DataGridViewContentAlignment
                Select Case value
                    Case TextAlignEnum.LeftTop : a = DataGridViewContentAlignment.TopLeft
                    Case TextAlignEnum.LeftBottom : a = DataGridViewContentAlignment.BottomLeft
                    Case TextAlignEnum.CenterTop : a = DataGridViewContentAlignment.TopCenter
                    Case TextAlignEnum.CenterCenter : a = DataGridViewContentAlignment.MiddleCenter
                    Case TextAlignEnum.CenterBottom : a = DataGridViewContentAlignment.BottomCenter
                    Case TextAlignEnum.RightTop : a = DataGridViewContentAlignment.TopRight
                    Case TextAlignEnum.RightCenter : a = DataGridViewContentAlignment.MiddleRight
                    Case TextAlignEnum.RightBottom : a = DataGridViewContentAlignment.BottomRight
                    Case Else : a = DataGridViewContentAlignment.MiddleLeft
                End Select
                Change(Sub(c) c.Align = a)
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly _grid As C1FlexGrid
        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Fixed As Integer
            Get
                Return 1
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _grid.GridColumns.Count + 1
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                If index = 0 Then Return New Column(_grid, Nothing)
                Return New Column(_grid, _grid.GridColumns(index - 1).Name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Column
            Get
                Dim c As DataGridViewColumn = _grid.FindColumn(name)
                If c Is Nothing Then Throw New ArgumentException("The grid has no column '" & name & "'.")
                Return New Column(_grid, c.Name)
            End Get
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly _grid As C1FlexGrid
        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Fixed As Integer
            Get
                Return 1
            End Get
        End Property

        ''' <summary>Data rows plus the fixed header row.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return _grid.GridRows.Count + 1
            End Get
        End Property

        Public Property DefaultSize As Integer
            Get
                Return _grid.RowTemplate.Height
            End Get
            Set(ByVal value As Integer)
                _grid.RowSize = Math.Max(2, value)
                _grid.ApplyRowSize()
            End Set
        End Property

        ''' <summary>Adds an empty row at the end (to the bound table, if any) and makes it the current row.
        ''' Returns its index.</summary>
        Public Function Add() As Integer
            Return _grid.AddRow()
        End Function

        ''' <summary>Removes data row 'index' (deletes it from the bound table, if any).</summary>
        Public Sub Remove(ByVal index As Integer)
            _grid.RemoveRow(index)
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits DataGridView
        Implements ISupportInitialize

        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private _borderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.Fixed3D
        Private _selMode As SelectionModeEnum = SelectionModeEnum.Default
        Private _extendLast As Boolean
        Private _sorting As AllowSortingEnum = AllowSortingEnum.Free
        Private _styles As CellStyleCollection = New CellStyleCollection()
        Private _styleInfo As String = ""
        Private ReadOnly _tree As New GridTree
        Private _maskedEditor As Control
        Private _validatedText As String ' the editor's text when a ValidateEdit handler changed it
        Private ReadOnly _settings As New Dictionary(Of String, ColumnSettings)(StringComparer.OrdinalIgnoreCase)
        Private Const ComboTag As String = "C1.ComboList"

        Public Event ValidateEdit As ValidateEditEventHandler

        Public Sub New()
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            MultiSelect = False
            RowHeadersWidth = 20
            MyBase.SelectionMode = DataGridViewSelectionMode.CellSelect
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            AddHandler ColumnAdded, AddressOf GridColumnAdded
            AddHandler DataBindingComplete, AddressOf GridDataBindingComplete
            AddHandler CellValidating, AddressOf GridCellValidating
            AddHandler EditingControlShowing, AddressOf GridEditingControlShowing
            AddHandler DataError, Sub(s As Object, e As DataGridViewDataErrorEventArgs) e.ThrowException = False
        End Sub

        ' Rows.DefaultSize as the code set it (-1: not set).
        Friend RowSize As Integer = -1

        ' Mono's grid draws a cell's text only when its whole line fits inside the cell (less the border and
        ' 3 pixels): a row is never lower than the font's line needs.
        Friend Sub ApplyRowSize()
            If RowSize < 0 Then Exit Sub
            Dim line As Integer = TextRenderer.MeasureText("Ag", If(DefaultCellStyle.Font, Font)).Height
            RowTemplate.Height = Math.Max(RowSize, line + 4 + DefaultCellStyle.Padding.Vertical)
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            ApplyRowSize()
        End Sub

        Friend ReadOnly Property GridRows As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property

        Friend ReadOnly Property GridColumns As DataGridViewColumnCollection
            Get
                Return MyBase.Columns
            End Get
        End Property

        Friend Function FindColumn(ByVal name As String) As DataGridViewColumn
            For Each c As DataGridViewColumn In MyBase.Columns
                If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) OrElse
                   String.Equals(c.DataPropertyName, name, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Shadows ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property

        ''' <summary>A new data source drops the list columns made for the old one.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(ByVal value As Object)
                _settings.Clear()
                For i As Integer = MyBase.Columns.Count - 1 To 0 Step -1
                    If Equals(MyBase.Columns(i).Tag, ComboTag) Then MyBase.Columns.RemoveAt(i)
                Next
                MyBase.DataSource = value
            End Set
        End Property

        ''' <summary>The current data row (1-based; -1 when there is none).</summary>
        Public Property Row As Integer
            Get
                If CurrentCell Is Nothing Then Return -1
                Return CurrentCell.RowIndex + 1
            End Get
            Set(ByVal value As Integer)
                If value < 1 OrElse value > MyBase.Rows.Count Then
                    CurrentCell = Nothing
                Else
                    Dim c As Integer = If(CurrentCell Is Nothing, FirstVisibleColumn(), CurrentCell.ColumnIndex)
                    If c >= 0 Then CurrentCell = MyBase.Rows(value - 1).Cells(c)
                End If
            End Set
        End Property

        ''' <summary>The current column (1-based; -1 when there is none).</summary>
        Public Property Col As Integer
            Get
                If CurrentCell Is Nothing Then Return -1
                Return CurrentCell.ColumnIndex + 1
            End Get
            Set(ByVal value As Integer)
                If CurrentCell IsNot Nothing AndAlso value >= 1 AndAlso value <= MyBase.Columns.Count Then
                    CurrentCell = MyBase.Rows(CurrentCell.RowIndex).Cells(value - 1)
                End If
            End Set
        End Property

        Private Function FirstVisibleColumn() As Integer
            For Each c As DataGridViewColumn In MyBase.Columns
                If c.Visible Then Return c.Index
            Next
            Return -1
        End Function

        ''' <summary>Cell (row, col) in C1 indices; row 0 gives the column captions.</summary>
        Default Public Shadows Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                If row = 0 Then Return _cols(col).Caption
                If col = 0 Then Return Nothing
                Dim v As Object = MyBase.Rows(row - 1).Cells(col - 1).Value
                Return If(TypeOf v Is DBNull, Nothing, v)
            End Get
            Set(ByVal value As Object)
                If row = 0 Then
                    _cols(col).Caption = CStr(value)
                ElseIf col > 0 Then
                    SetCell(row - 1, MyBase.Columns(col - 1), value)
                End If
            End Set
        End Property

        Default Public Shadows Property Item(ByVal row As Integer, ByVal colName As String) As Object
            Get
                Return Item(row, _cols(colName).Index)
            End Get
            Set(ByVal value As Object)
                Item(row, _cols(colName).Index) = value
            End Set
        End Property

        Private Sub SetCell(ByVal r As Integer, ByVal c As DataGridViewColumn, ByVal value As Object)
            Dim drv As DataRowView = TryCast(MyBase.Rows(r).DataBoundItem, DataRowView)
            If drv Is Nothing OrElse c.DataPropertyName = "" Then
                MyBase.Rows(r).Cells(c.Index).Value = value
                Exit Sub
            End If
            If value Is Nothing Then value = DBNull.Value
            Try
                drv(c.DataPropertyName) = value
            Catch ex As ArgumentException
                ' A value the column's type can't hold (e.g. "" in a number column) stores NULL.
                drv(c.DataPropertyName) = DBNull.Value
            End Try
            InvalidateRow(r)
        End Sub

        Private Function BoundTable() As DataTable
            Dim ds As Object = MyBase.DataSource
            If TypeOf ds Is DataTable Then Return CType(ds, DataTable)
            If TypeOf ds Is DataView Then Return CType(ds, DataView).Table
            If TypeOf ds Is DataSet Then
                Dim s As DataSet = CType(ds, DataSet)
                If DataMember <> "" Then Return s.Tables(DataMember)
                If s.Tables.Count > 0 Then Return s.Tables(0)
            End If
            Return Nothing
        End Function

        Friend Function AddRow() As Integer
            Dim t As DataTable = BoundTable()
            If t IsNot Nothing Then
                t.Rows.Add(t.NewRow())
            Else
                MyBase.Rows.Add()
            End If
            Dim last As Integer = MyBase.Rows.Count
            Row = last
            Return last
        End Function

        Friend Sub RemoveRow(ByVal index As Integer)
            If index < 1 OrElse index > MyBase.Rows.Count Then Throw New ArgumentOutOfRangeException("index")
            Dim drv As DataRowView = TryCast(MyBase.Rows(index - 1).DataBoundItem, DataRowView)
            If drv IsNot Nothing Then
                drv.Delete()
            Else
                MyBase.Rows.RemoveAt(index - 1)
            End If
        End Sub

        ''' <summary>Puts cell (row, col) into edit mode.</summary>
        Public Function StartEditing(ByVal row As Integer, ByVal col As Integer) As Boolean
            If row < 1 OrElse row > MyBase.Rows.Count OrElse col < 1 OrElse col > MyBase.Columns.Count Then Return False
            CurrentCell = MyBase.Rows(row - 1).Cells(col - 1)
            Return BeginEdit(True)
        End Function

        ''' <summary>The control editing the current cell, or Nothing when no cell is being edited.</summary>
        Public ReadOnly Property Editor As Control
            Get
                Return EditingControl
            End Get
        End Property

        Private Sub GridCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
            _validatedText = Nothing
            If Not IsCurrentCellInEditMode Then Exit Sub
            Dim typed As String = EditingControl.Text
            Dim args As New ValidateEditEventArgs(e.RowIndex + 1, e.ColumnIndex + 1)
            RaiseEvent ValidateEdit(Me, args)
            If args.Cancel Then
                e.Cancel = True
            ElseIf EditingControl IsNot Nothing AndAlso EditingControl.Text <> typed Then
                _validatedText = EditingControl.Text
            End If
        End Sub

        ' Mono's grid commits the text it read before CellValidating: the editor's text as ValidateEdit
        ' left it is stored once the edit has ended.
        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            If _validatedText IsNot Nothing AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim text As String = _validatedText
                _validatedText = Nothing
                SetCell(e.RowIndex, MyBase.Columns(e.ColumnIndex), text)
            End If
            MyBase.OnCellEndEdit(e)
        End Sub

        Private Sub GridEditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
            Dim tb As TextBox = TryCast(e.Control, TextBox)
            If tb Is Nothing Then Exit Sub
            Dim mask As String = MaskOf(CurrentCell.ColumnIndex)
            tb.MaxLength = If(mask = "", 32767, mask.Length)
            If _maskedEditor IsNot tb Then
                _maskedEditor = tb
                AddHandler tb.KeyPress, AddressOf EditorKeyPress
            End If
        End Sub

        Private Sub EditorKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If CurrentCell Is Nothing OrElse Char.IsControl(e.KeyChar) Then Exit Sub
            Dim mask As String = MaskOf(CurrentCell.ColumnIndex)
            Dim pos As Integer = CType(sender, TextBox).SelectionStart
            If pos < mask.Length AndAlso mask(pos) = "#"c AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
        End Sub

        Friend Function SettingsFor(ByVal name As String) As ColumnSettings
            Dim c As ColumnSettings = Nothing
            If Not _settings.TryGetValue(name, c) Then
                c = New ColumnSettings
                _settings(name) = c
            End If
            Return c
        End Function

        Private Function MaskOf(ByVal index As Integer) As String
            Dim c As ColumnSettings = Nothing
            If _settings.TryGetValue(MyBase.Columns(index).Name, c) Then Return c.EditMask
            Return ""
        End Function

        ' Puts the code's settings on a grid column (all but the drop-down list).
        Friend Sub ApplySettings(ByVal col As DataGridViewColumn)
            If col Is Nothing Then Exit Sub
            If _sorting = AllowSortingEnum.None Then col.SortMode = DataGridViewColumnSortMode.NotSortable
            Dim c As ColumnSettings = Nothing
            If Not _settings.TryGetValue(col.Name, c) Then Exit Sub
            If c.Caption IsNot Nothing Then col.HeaderText = c.Caption
            If c.Width >= 0 Then col.Width = c.Width
            If c.VisibleSet Then col.Visible = c.Visible
            If c.Align <> DataGridViewContentAlignment.NotSet Then col.DefaultCellStyle.Alignment = c.Align
        End Sub

        ' Edits the column with a drop-down list of its ComboList items (and of the values it holds).
        Friend Sub MakeComboColumn(ByVal col As DataGridViewColumn)
            If col Is Nothing Then Exit Sub
            Dim c As ColumnSettings = SettingsFor(col.Name)
            Dim cb As DataGridViewComboBoxColumn = TryCast(col, DataGridViewComboBoxColumn)
            If cb Is Nothing Then
                cb = New DataGridViewComboBoxColumn()
                cb.Name = col.Name : cb.DataPropertyName = col.DataPropertyName : cb.HeaderText = col.HeaderText
                cb.Width = col.Width : cb.Visible = col.Visible : cb.ReadOnly = col.ReadOnly
                cb.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                cb.Tag = ComboTag
                Dim at As Integer = col.Index
                MyBase.Columns.RemoveAt(at)
                MyBase.Columns.Insert(at, cb)
            End If
            cb.Items.Clear()
            For Each s As String In c.ComboList.Split("|"c)
                If s <> "" AndAlso Not cb.Items.Contains(s) Then cb.Items.Add(s)
            Next
            Dim t As DataTable = BoundTable()
            If t IsNot Nothing AndAlso t.Columns.Contains(cb.DataPropertyName) Then
                For Each dr As DataRow In t.Rows
                    If dr.RowState = DataRowState.Deleted Then Continue For
                    Dim v As Object = dr(cb.DataPropertyName)
                    If Not TypeOf v Is DBNull AndAlso Not cb.Items.Contains(v) Then cb.Items.Add(v)
                Next
            End If
            ApplySettings(cb)
        End Sub

        Private Sub GridColumnAdded(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs)
            ApplySettings(e.Column)
        End Sub

        ' After the grid has (re)made its columns: drop list columns that a new column of the same name
        ' replaced, make the lists again, stretch the last column.
        Private Sub GridDataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs)
            For i As Integer = MyBase.Columns.Count - 1 To 0 Step -1
                Dim col As DataGridViewColumn = MyBase.Columns(i)
                If Not Equals(col.Tag, ComboTag) Then Continue For
                For Each other As DataGridViewColumn In MyBase.Columns
                    If other IsNot col AndAlso String.Equals(other.Name, col.Name, StringComparison.OrdinalIgnoreCase) Then
                        Dim at As Integer = col.Index
                        MyBase.Columns.Remove(other)
                        MyBase.Columns.Remove(col)
                        MyBase.Columns.Insert(Math.Min(at, MyBase.Columns.Count), other)
                        Exit For
                    End If
                Next
            Next
            ' Columns keep the order of the table's columns: C1 indices address them by position.
            Dim t As DataTable = BoundTable()
            If t IsNot Nothing Then
                Dim at As Integer = 0
                For Each dc As DataColumn In t.Columns
                    Dim col As DataGridViewColumn = FindColumn(dc.ColumnName)
                    If col Is Nothing Then Continue For
                    If col.Index <> at Then
                        MyBase.Columns.Remove(col)
                        MyBase.Columns.Insert(at, col)
                    End If
                    at += 1
                Next
            End If
            For Each kv As KeyValuePair(Of String, ColumnSettings) In _settings
                If kv.Value.ComboList <> "" Then
                    Dim col As DataGridViewColumn = FindColumn(kv.Key)
                    If col IsNot Nothing AndAlso Not TypeOf col Is DataGridViewComboBoxColumn Then MakeComboColumn(col)
                End If
            Next
            ApplyExtendLastCol()
        End Sub

        Friend Sub ApplyExtendLastCol()
            Dim last As DataGridViewColumn = Nothing
            For Each c As DataGridViewColumn In MyBase.Columns
                If c.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill Then c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                If c.Visible Then last = c
            Next
            If _extendLast AndAlso last IsNot Nothing Then last.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End Sub

        ' Enter: None keeps the current cell, MoveAcross goes to the next cell of the row (then the next row).
        Private Function EnterAction() As Boolean
            If KeyActionEnter = KeyActionEnum.MoveDown OrElse CurrentCell Is Nothing Then Return False
            If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return True
            If KeyActionEnter = KeyActionEnum.MoveAcross Then
                Dim r As Integer = CurrentCell.RowIndex, c As Integer = CurrentCell.ColumnIndex
                Do
                    c += 1
                    If c >= MyBase.Columns.Count Then c = 0 : r += 1
                    If r >= MyBase.Rows.Count Then Return True
                Loop Until MyBase.Columns(c).Visible
                CurrentCell = MyBase.Rows(r).Cells(c)
            End If
            Return True
        End Function

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso EnterAction() Then Return True
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyData = Keys.Enter AndAlso KeyActionEnter <> KeyActionEnum.MoveDown Then
                e.Handled = True
                MyBase.OnKeyDown(e)
                EnterAction()
            Else
                MyBase.OnKeyDown(e)
            End If
        End Sub

        Public Property AllowEditing As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Property AllowSorting As AllowSortingEnum
            Get
                Return _sorting
            End Get
            Set(ByVal value As AllowSortingEnum)
                _sorting = value
                For Each c As DataGridViewColumn In MyBase.Columns
                    c.SortMode = If(value = AllowSortingEnum.None, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
                Next
            End Set
        End Property

        Public Property AllowResizing As AllowResizingEnum
            Get
                Return If(AllowUserToResizeColumns, AllowResizingEnum.Columns, AllowResizingEnum.None) Or If(AllowUserToResizeRows, AllowResizingEnum.Rows, AllowResizingEnum.None)
            End Get
            Set(ByVal value As AllowResizingEnum)
                AllowUserToResizeColumns = (value And AllowResizingEnum.Columns) <> 0
                AllowUserToResizeRows = (value And AllowResizingEnum.Rows) <> 0
            End Set
        End Property

        Public Property AllowDragging As AllowDraggingEnum
            Get
                Return If(AllowUserToOrderColumns, AllowDraggingEnum.Columns, AllowDraggingEnum.None)
            End Get
            Set(ByVal value As AllowDraggingEnum)
                AllowUserToOrderColumns = (value And AllowDraggingEnum.Columns) <> 0
            End Set
        End Property

        Public Shadows Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As Util.BaseControls.BorderStyleEnum)
                _borderStyle = value
                Select Case value
                    Case Util.BaseControls.BorderStyleEnum.None : MyBase.BorderStyle = Windows.Forms.BorderStyle.None
                    Case Util.BaseControls.BorderStyleEnum.Fixed3D : MyBase.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
                    Case Else : MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                End Select
            End Set
        End Property

        Public Shadows Property SelectionMode As SelectionModeEnum
            Get
                Return _selMode
            End Get
            Set(ByVal value As SelectionModeEnum)
                _selMode = value
                Select Case value
                    Case SelectionModeEnum.Row, SelectionModeEnum.RowRange, SelectionModeEnum.ListBox
                        MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    Case Else
                        MyBase.SelectionMode = DataGridViewSelectionMode.CellSelect
                End Select
                MultiSelect = (value = SelectionModeEnum.RowRange OrElse value = SelectionModeEnum.ListBox OrElse value = SelectionModeEnum.CellRange)
            End Set
        End Property

        Public Property ExtendLastCol As Boolean
            Get
                Return _extendLast
            End Get
            Set(ByVal value As Boolean)
                _extendLast = value : ApplyExtendLastCol()
            End Set
        End Property

        Public Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
            Set(ByVal value As CellStyleCollection)
                _styles = If(value, New CellStyleCollection())
                ApplyStyles(_styles.ToString())
            End Set
        End Property

        Public Property StyleInfo As String
            Get
                Return _styleInfo
            End Get
            Set(ByVal value As String)
                _styleInfo = If(value, "")
                ApplyStyles(_styleInfo)
            End Set
        End Property

        ' Reads "Name{Key:Value;...}" entries; Normal, Alternate, Highlight and Fixed colours are applied.
        Private Sub ApplyStyles(ByVal text As String)
            Dim pos As Integer = 0
            Do
                Dim open As Integer = text.IndexOf("{"c, pos)
                If open < 0 Then Exit Do
                Dim close As Integer = text.IndexOf("}"c, open)
                If close < 0 Then Exit Do
                Dim name As String = text.Substring(pos, open - pos).Trim()
                For Each pair As String In text.Substring(open + 1, close - open - 1).Split(";"c)
                    Dim kv() As String = pair.Split(":"c)
                    If kv.Length <> 2 Then Continue For
                    Dim key As String = kv(0).Trim()
                    If key <> "BackColor" AndAlso key <> "ForeColor" Then Continue For
                    Dim col As Color = Color.FromName(kv(1).Trim())
                    If Not col.IsKnownColor Then Continue For
                    Dim back As Boolean = (key = "BackColor")
                    Select Case name
                        Case "Normal"
                            If back Then DefaultCellStyle.BackColor = col Else DefaultCellStyle.ForeColor = col
                        Case "Alternate"
                            If back Then AlternatingRowsDefaultCellStyle.BackColor = col Else AlternatingRowsDefaultCellStyle.ForeColor = col
                        Case "Highlight"
                            If back Then DefaultCellStyle.SelectionBackColor = col Else DefaultCellStyle.SelectionForeColor = col
                        Case "Fixed"
                            If back Then ColumnHeadersDefaultCellStyle.BackColor = col : RowHeadersDefaultCellStyle.BackColor = col
                    End Select
                Next
                pos = close + 1
            Loop
        End Sub

        Public ReadOnly Property Tree As GridTree
            Get
                Return _tree
            End Get
        End Property

        Public Property ColumnInfo As String = ""
        Public Property FocusRect As FocusRectEnum = FocusRectEnum.Light
        Public Property HighLight As HighLightEnum = HighLightEnum.Always
        Public Property KeyActionEnter As KeyActionEnum = KeyActionEnum.MoveDown
        Public Property KeyActionTab As KeyActionEnum = KeyActionEnum.MoveAcross
        Public Property ShowCursor As Boolean
        Public Property SubtotalPosition As SubtotalPositionEnum = SubtotalPositionEnum.AboveData
        Public Property VisualStyle As VisualStyle = VisualStyle.Custom

        Private Sub BeginInitC1() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInitC1() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Namespace Util.BaseControls
        Public Enum BorderStyleEnum
            None = 0
            FixedSingle = 1
            Fixed3D = 2
            Flat = 3
            XpThemes = 4
        End Enum
    End Namespace

    Namespace Classic
        ''' <summary>The older grid's name for the same grid.</summary>
        Public Class C1FlexGridClassic
            Inherits C1FlexGrid
        End Class
    End Namespace

End Namespace
