' Stands in for Microsoft ADO (ActiveX Data Objects): Recordset, Fields and Field. A recordset loads
' its rows client-side; edits are written back to the one table of its SELECT (a table, not a view),
' on its connection (so inside that connection's transaction), located by the table's rowid.
Imports Mono.Data.Sqlite

Namespace ADODB
    ''' <summary>
    ''' A Recordset reads all the rows of its query into memory on Open, whatever its cursor type,
    ''' so keyset and dynamic cursors act as static snapshots that never show later changes made by
    ''' others. Edits are written at once, keyed by rowid, except under adLockBatchOptimistic.
    ''' </summary>
    Friend Enum Kind
        Any
        Int
        Dbl
        Dec
        Bool
        Str
        Dat
    End Enum

    Friend Class Column
        Public Name As String
        Public Kind As Kind
        Public Type As DataTypeEnum
        Public Field As Field
    End Class

    Friend Class Row
        Public Values() As Object
        Public Saved() As Object        ' the values before the edit in progress
        Public Changed() As Boolean
        Public RowId As Object          ' the table's rowid
        Public IsNew As Boolean
        Public Id As Integer            ' the bookmark
    End Class

    Public Class Field
        Implements IConvertible
        Private ReadOnly _rs As Recordset
        Private ReadOnly _index As Integer
        Private ReadOnly _column As Column

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer, ByVal column As Column)
            _rs = rs : _index = index : _column = column
        End Sub

        Public Property Value As Object
            Get
                Return _rs.CurrentRow().Values(_index)
            End Get
            Set(ByVal v As Object)
                _rs.SetValue(_index, v)
            End Set
        End Property

        Public ReadOnly Property Name As String
            Get
                Return _column.Name
            End Get
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Return _column.Type
            End Get
        End Property

        ' rs!NAME is used as the value itself.
        Public Overrides Function ToString() As String
            Try
                Return If(IsDBNull(Value), "", CStr(Value))
            Catch ex As Runtime.InteropServices.COMException
                Return ""       ' no current row
            End Try
        End Function
        Public Shared Narrowing Operator CType(ByVal f As Field) As String
            Return CStr(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(ByVal f As Field) As Short
            Return CShort(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(ByVal f As Field) As Integer
            Return CInt(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(ByVal f As Field) As Long
            Return CLng(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(ByVal f As Field) As Decimal
            Return CDec(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(ByVal f As Field) As Double
            Return CDbl(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(ByVal f As Field) As Boolean
            Return CBool(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(ByVal f As Field) As Date
            Return CDate(f.Value)
        End Operator

        ' A Field held as Object (Str(rs!X), CDec(obj) ...) converts through its Value, a NULL as DBNull does.
        Private Function Conv() As IConvertible
            Dim c As IConvertible = TryCast(Value, IConvertible)
            If c Is Nothing Then Throw New InvalidCastException("The field's value can't be converted.")
            Return c
        End Function
        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convert.GetTypeCode(Value)
        End Function
        Private Function ToBooleanIC(ByVal p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Conv().ToBoolean(p)
        End Function
        Private Function ToCharIC(ByVal p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Conv().ToChar(p)
        End Function
        Private Function ToSByteIC(ByVal p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Conv().ToSByte(p)
        End Function
        Private Function ToByteIC(ByVal p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Conv().ToByte(p)
        End Function
        Private Function ToInt16IC(ByVal p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Conv().ToInt16(p)
        End Function
        Private Function ToUInt16IC(ByVal p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Conv().ToUInt16(p)
        End Function
        Private Function ToInt32IC(ByVal p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Conv().ToInt32(p)
        End Function
        Private Function ToUInt32IC(ByVal p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Conv().ToUInt32(p)
        End Function
        Private Function ToInt64IC(ByVal p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Conv().ToInt64(p)
        End Function
        Private Function ToUInt64IC(ByVal p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Conv().ToUInt64(p)
        End Function
        Private Function ToSingleIC(ByVal p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Conv().ToSingle(p)
        End Function
        Private Function ToDoubleIC(ByVal p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Conv().ToDouble(p)
        End Function
        Private Function ToDecimalIC(ByVal p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Conv().ToDecimal(p)
        End Function
        Private Function ToDateTimeIC(ByVal p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Conv().ToDateTime(p)
        End Function
        Private Function ToStringIC(ByVal p As IFormatProvider) As String Implements IConvertible.ToString
            Return Conv().ToString(p)
        End Function
        Private Function ToTypeIC(ByVal t As Type, ByVal p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Conv().ToType(t, p)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly _columns As List(Of Column)

        Friend Sub New(ByVal columns As List(Of Column))
            _columns = columns
        End Sub

        ' By name (any case) or by ordinal.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    For Each c As Column In _columns
                        If String.Equals(c.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return c.Field
                    Next
                ElseIf IsNumeric(Index) AndAlso CInt(Index) >= 0 AndAlso CInt(Index) < _columns.Count Then
                    Return _columns(CInt(Index)).Field
                End If
                Throw Raise(3265, "Item cannot be found in the collection corresponding to the requested name or ordinal.")
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _columns.Count
            End Get
        End Property
    End Class

    Public Class Recordset
        Private Const RowIdName As String = "ADO_ROWID__"
        Private _open As Boolean
        Private _conn As Connection
        Private _table As String                ' where edits are written; Nothing when read-only
        Private _serverForwardOnly As Boolean
        Private _columns As New List(Of Column)
        Private _rows As New List(Of Row)       ' every row, in the order read
        Private _view As New List(Of Row)       ' the rows that Filter and Sort leave, in order
        Private _pos As Integer
        Private _deleted As Boolean             ' the current row was deleted and is gone from _view
        Private _edit As Row
        Private _beforeAdd As Integer
        Private _lastId As Integer
        Private _filter As Object = ""
        Private _sort As String = ""
        Private _fields As New Fields(_columns)

        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Public Property CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly
        Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly
        Public Property ActiveConnection As Connection
        ''' <summary>
        ''' CacheSize and PageSize are only stored; nothing here reads them, and ADO's paging
        ''' through AbsolutePage and PageCount is not offered.
        ''' </summary>
        Public Property CacheSize As Integer = 1
        Public Property PageSize As Integer = 10

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return _fields(Index)
            End Get
        End Property

        Public ReadOnly Property State As Integer
            Get
                Return If(_open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        ' Whether the current row is being added, edited or neither.
        Public ReadOnly Property EditMode As EditModeEnum
            Get
                If _edit Is Nothing Then Return EditModeEnum.adEditNone
                Return If(_edit.IsNew, EditModeEnum.adEditAdd, EditModeEnum.adEditInProgress)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                CheckOpen()
                Return _pos >= _view.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                CheckOpen()
                Return _pos < 0 OrElse _view.Count = 0
            End Get
        End Property

        ' ADO's rule: a server-side forward-only cursor does not know its count (-1).
        Public ReadOnly Property RecordCount As Integer
            Get
                CheckOpen()
                Return If(_serverForwardOnly, -1, _view.Count)
            End Get
        End Property

        ' 1-based; -1 unknown (server forward-only), -2 before the first row, -3 after the last.
        Public ReadOnly Property AbsolutePosition As Integer
            Get
                CheckOpen()
                If _serverForwardOnly Then Return -1
                If BOF Then Return -2
                If EOF Then Return -3
                Return _pos + 1
            End Get
        End Property

        Public Property Bookmark As Object
            Get
                Return CDbl(CurrentRow().Id)
            End Get
            Set(ByVal value As Object)
                CheckOpen()
                Dim i As Integer = _view.FindIndex(Function(r) r.Id = CInt(value))
                If i < 0 Then Throw Raise(3001, "Arguments are of the wrong type, are out of acceptable range, or are in conflict with one another.")
                MoveTo(i)
            End Set
        End Property

        ' "" (or 0) shows every row; otherwise "COL = value AND COL <> value …".
        Public Property Filter As Object
            Get
                Return _filter
            End Get
            Set(ByVal value As Object)
                CheckOpen()
                FinishEdit()
                ' A filter is split only at AND, and each part must be column, operator, literal.
                ' LIKE raises 3001, and an OR is not split out but becomes part of the compared
                ' literal. A #...# literal is compared as text. A value that is not a string, such
                ' as a FilterGroupEnum constant or a bookmark array, shows every row.
                _filter = If(value, "")
                Rebuild()
            End Set
        End Property

        ' "COL [ASC|DESC], …"
        Public Property Sort As String
            Get
                Return _sort
            End Get
            Set(ByVal value As String)
                CheckOpen()
                FinishEdit()
                ' Sort works with any cursor here, where ADO supports it only with a client-side
                ' cursor.
                _sort = If(value, "")
                Rebuild()
            End Set
        End Property

        ''' <summary>
        ''' Options is ignored, so Source is always run as SQL text or a Command and is never opened
        ''' as a bare table name, as ADO does with adCmdTable; Command.CommandType is ignored too.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            If _open Then Throw Raise(3705, "Operation is not allowed when the object is open.")
            Dim sql As String
            Dim values As List(Of Object) = Nothing
            If TypeOf Source Is Command Then
                Dim cmd As Command = CType(Source, Command)
                sql = cmd.CommandText
                values = cmd.Parameters.Items.ConvertAll(Function(p) p.Value)
                If cmd.ActiveConnection IsNot Nothing Then Me.ActiveConnection = cmd.ActiveConnection
            Else
                sql = CStr(Source)
            End If
            If ActiveConnection IsNot Nothing Then Me.ActiveConnection = CType(ActiveConnection, Connection)
            If CursorType <> CursorTypeEnum.adOpenUnspecified Then Me.CursorType = CursorType
            If LockType <> LockTypeEnum.adLockUnspecified Then Me.LockType = LockType
            _conn = Me.ActiveConnection
            If _conn Is Nothing Then Throw Raise(3709, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            sql = JetSql.Rewrite(sql)
            If Not JetSql.IsQuery(sql) Then
                ' An action statement runs and leaves the recordset closed.
                _conn.Run(sql, values)
                Return
            End If

            Dim tableRef As String = Nothing
            Dim table As String = JetSql.SingleTable(sql, tableRef)
            _table = Nothing
            If table IsNot Nothing Then
                Dim isTable As Boolean
                Dim cols As HashSet(Of String) = _conn.Columns(table, isTable)
                sql = JetSql.OrderByColumns(sql, tableRef, cols)
                ' Only a plain SELECT over one table, not a view, is written back. For a join,
                ' DISTINCT, GROUP BY or UNION, Update and Delete raise the base-table error even
                ' under an updatable LockType, though Jet can update many joined queries.
                If Me.LockType <> LockTypeEnum.adLockReadOnly AndAlso isTable Then
                    _table = table
                    sql = JetSql.WithRowId(sql, RowIdName)
                End If
            End If
            Load(sql, values)
            _serverForwardOnly = (CursorLocation = CursorLocationEnum.adUseServer AndAlso Me.CursorType = CursorTypeEnum.adOpenForwardOnly)
            If CursorLocation = CursorLocationEnum.adUseClient Then Me.CursorType = CursorTypeEnum.adOpenStatic
            _filter = ""
            _sort = ""
            _edit = Nothing
            _open = True
            Rebuild()
        End Sub

        Private Sub Load(ByVal sql As String, ByVal values As List(Of Object))
            _columns.Clear()
            _rows.Clear()
            _lastId = 0
            Dim first As Integer = If(_table Is Nothing, 0, 1)
            Using cmd As SqliteCommand = _conn.NewCommand(sql, values)
                Try
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        For i As Integer = first To r.FieldCount - 1
                            Dim c As New Column With {.Name = r.GetName(i)}
                            KindOf(r.GetDataTypeName(i), c)
                            c.Field = New Field(Me, i - first, c)
                            _columns.Add(c)
                        Next
                        ' As Jet does, a column that the result holds twice is named by its table (PELCIF.PEL_CIF).
                        Dim twice As List(Of String) = _columns.GroupBy(Function(c) c.Name, StringComparer.OrdinalIgnoreCase).Where(Function(g) g.Count() > 1).Select(Function(g) g.Key).ToList()
                        If twice.Count > 0 Then
                            Dim schema As DataTable = r.GetSchemaTable()
                            For i As Integer = 0 To _columns.Count - 1
                                Dim table As Object = schema.Rows(i + first)("BaseTableName")
                                If twice.Contains(_columns(i).Name, StringComparer.OrdinalIgnoreCase) AndAlso Not IsDBNull(table) AndAlso CStr(table) <> "" Then
                                    _columns(i).Name = CStr(table) & "." & _columns(i).Name
                                End If
                            Next
                        End If
                        While r.Read()
                            _lastId += 1
                            Dim row As New Row With {.Id = _lastId}
                            ReDim row.Values(_columns.Count - 1)
                            If _table IsNot Nothing Then row.RowId = r.GetInt64(0)
                            For i As Integer = 0 To _columns.Count - 1
                                row.Values(i) = Read(r, i + first, _columns(i).Kind)
                            Next
                            _rows.Add(row)
                        End While
                    End Using
                Catch ex As SqliteException
                    Throw Provider(ex)
                End Try
            End Using
            ' A computed column takes its type from its first value.
            For i As Integer = 0 To _columns.Count - 1
                If _columns(i).Kind <> Kind.Any Then Continue For
                Dim n As Integer = i
                Dim v As Object = _rows.Select(Function(r) r.Values(n)).FirstOrDefault(Function(x) Not TypeOf x Is DBNull)
                _columns(i).Type = If(TypeOf v Is Integer, DataTypeEnum.adInteger, If(TypeOf v Is Long, DataTypeEnum.adBigInt,
                    If(TypeOf v Is Double, DataTypeEnum.adDouble, If(TypeOf v Is Byte(), DataTypeEnum.adLongVarBinary, DataTypeEnum.adVarWChar))))
            Next
        End Sub

        ' The declared column type gives the value's type, as Jet's column types do.
        Private Shared Sub KindOf(ByVal declared As String, ByVal c As Column)
            Dim d As String = If(declared, "").ToUpperInvariant()
            Dim has As Func(Of String, Boolean) = Function(s) d.Contains(s)
            If d = "" Then
                c.Kind = Kind.Any
            ElseIf has("BOOL") OrElse has("BIT") OrElse has("YESNO") Then
                c.Kind = Kind.Bool : c.Type = DataTypeEnum.adBoolean
            ElseIf has("CHAR") OrElse has("TEXT") OrElse has("CLOB") OrElse has("MEMO") Then
                c.Kind = Kind.Str : c.Type = If(has("MEMO") OrElse has("CLOB") OrElse has("LONG"), DataTypeEnum.adLongVarWChar, DataTypeEnum.adVarWChar)
            ElseIf has("BIGINT") Then
                c.Kind = Kind.Int : c.Type = DataTypeEnum.adBigInt
            ElseIf has("SMALLINT") OrElse has("TINYINT") OrElse has("BYTE") Then
                c.Kind = Kind.Int : c.Type = DataTypeEnum.adSmallInt
            ElseIf has("INT") OrElse has("LONG") OrElse has("COUNTER") Then
                c.Kind = Kind.Int : c.Type = DataTypeEnum.adInteger
            ElseIf has("MONEY") OrElse has("CURRENCY") Then
                c.Kind = Kind.Dec : c.Type = DataTypeEnum.adCurrency
            ElseIf has("NUMERIC") OrElse has("DECIMAL") Then
                c.Kind = Kind.Dec : c.Type = DataTypeEnum.adNumeric
            ElseIf has("REAL") OrElse has("DOUBLE") OrElse has("FLOAT") OrElse has("SINGLE") OrElse has("NUMBER") Then
                c.Kind = Kind.Dbl : c.Type = DataTypeEnum.adDouble
            ElseIf has("DATE") OrElse has("TIME") Then
                c.Kind = Kind.Dat : c.Type = DataTypeEnum.adDate
            ElseIf has("BLOB") OrElse has("BINARY") Then
                c.Kind = Kind.Any : c.Type = DataTypeEnum.adLongVarBinary
            Else
                c.Kind = Kind.Any
            End If
        End Sub

        ' Reads the stored value itself (the reader's getters follow the stored type), then gives it
        ' the column's type.
        Private Shared Function Read(ByVal r As SqliteDataReader, ByVal i As Integer, ByVal k As Kind) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            Dim raw As Object = Nothing
            Dim tries As Func(Of Object)() = {Function() r.GetInt64(i), Function() r.GetDouble(i), Function() r.GetString(i), Function() r.GetValue(i)}
            Dim order As Integer() = If(k = Kind.Str OrElse k = Kind.Dat, {2, 0, 1, 3}, If(k = Kind.Dbl OrElse k = Kind.Dec, {1, 0, 2, 3}, If(k = Kind.Any, {3}, {0, 1, 2, 3})))
            For Each n As Integer In order
                Try
                    raw = tries(n)()
                    Exit For
                Catch ex As Exception
                End Try
            Next
            Try
                Return Coerce(raw, k)
            Catch ex As Exception
                Return raw
            End Try
        End Function

        ' VB's conversions, as ADO converts a value to the field's type (True is -1).
        Friend Shared Function Coerce(ByVal v As Object, ByVal k As Kind) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Field Then v = CType(v, Field).Value
            If TypeOf v Is DBNull Then Return v
            Select Case k
                Case Kind.Int
                    Dim n As Long = If(TypeOf v Is Boolean, If(CBool(v), -1L, 0L), CLng(v))
                    If n >= Integer.MinValue AndAlso n <= Integer.MaxValue Then Return CInt(n)
                    Return n
                Case Kind.Dbl : Return CDbl(v)
                Case Kind.Dec : Return If(TypeOf v Is Double OrElse TypeOf v Is Single, CDec(CDbl(v)), CDec(v))
                Case Kind.Bool : Return CBool(v)
                Case Kind.Str : Return CStr(v)
                Case Kind.Dat
                    If TypeOf v Is Date OrElse IsDate(v) Then Return CDate(v)
                    Return v
                Case Else
                    If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
                    Return v
            End Select
        End Function

        Public Sub Close()
            CheckOpen()
            If _edit IsNot Nothing Then Throw Raise(3219, "Operation is not allowed in this context.")
            _open = False
            _columns.Clear()
            _rows.Clear()
            _view.Clear()
        End Sub

        Private Sub CheckOpen()
            If Not _open Then Throw Closed()
        End Sub

        Friend Function CurrentRow() As Row
            CheckOpen()
            If _deleted OrElse _pos < 0 OrElse _pos >= _view.Count Then Throw NoCurrent()
            Return _view(_pos)
        End Function

        Private Sub MoveTo(ByVal i As Integer)
            _pos = i
            _deleted = False
        End Sub

        ' Moving away from an edited row saves it first, as ADO does.
        Private Sub FinishEdit()
            If _edit IsNot Nothing Then Update()
        End Sub

        Public Sub MoveNext()
            CheckOpen()
            If EOF Then Throw NoCurrent()
            FinishEdit()
            MoveTo(If(_deleted, _pos, _pos + 1))
        End Sub

        ''' <summary>
        ''' A forward-only cursor is not checked here, so moving back works, where ADO raises an
        ''' error on MovePrevious for a forward-only cursor.
        ''' </summary>
        Public Sub MovePrevious()
            CheckOpen()
            If BOF Then Throw NoCurrent()
            FinishEdit()
            MoveTo(_pos - 1)
        End Sub

        Public Sub MoveFirst()
            CheckOpen()
            If _view.Count = 0 Then Throw NoCurrent()
            FinishEdit()
            MoveTo(0)
        End Sub

        Public Sub MoveLast()
            CheckOpen()
            If _view.Count = 0 Then Throw NoCurrent()
            FinishEdit()
            MoveTo(_view.Count - 1)
        End Sub

        Private Sub CheckUpdatable()
            CheckOpen()
            If LockType = LockTypeEnum.adLockReadOnly Then Throw Raise(3251, "Current Recordset does not support updating. This may be a limitation of the provider, or of the selected locktype.")
        End Sub

        Friend Sub SetValue(ByVal i As Integer, ByVal v As Object)
            CheckUpdatable()
            Dim row As Row = CurrentRow()
            If _edit IsNot row Then
                FinishEdit()
                row.Saved = CType(row.Values.Clone(), Object())
                row.Changed = New Boolean(_columns.Count - 1) {}
                _edit = row
            End If
            Try
                row.Values(i) = Coerce(v, _columns(i).Kind)
            Catch ex As Exception
                Throw New Runtime.InteropServices.COMException("Multiple-step operation generated errors. Check each status value.", MultipleStep)
            End Try
            row.Changed(i) = True
        End Sub

        Public Sub AddNew()
            CheckUpdatable()
            FinishEdit()
            _lastId += 1
            Dim row As New Row With {.IsNew = True, .Id = _lastId}
            row.Values = Enumerable.Repeat(CObj(DBNull.Value), _columns.Count).ToArray()
            row.Changed = New Boolean(_columns.Count - 1) {}
            _rows.Add(row)
            _view.Add(row)
            _beforeAdd = _pos
            MoveTo(_view.Count - 1)
            _edit = row
        End Sub

        ' Writes the row being added or edited to its table. On an error the edit stays pending,
        ' so that CancelUpdate can drop it.
        Public Sub Update()
            CheckOpen()
            Dim row As Row = _edit
            If row Is Nothing Then Return
            ' Under adLockBatchOptimistic nothing reaches the table: the change stays only in the
            ' loaded rows, and there is no UpdateBatch here to send it. Delete behaves the same
            ' way.
            If LockType <> LockTypeEnum.adLockBatchOptimistic Then
                If _table Is Nothing Then Throw New Runtime.InteropServices.COMException("Insufficient base table information for updating or refreshing.", E_FAIL)
                Dim names As New List(Of String)
                Dim values As New List(Of Object)
                For i As Integer = 0 To _columns.Count - 1
                    If row.Changed(i) Then names.Add(Quote(_columns(i).Name)) : values.Add(row.Values(i))
                Next
                If row.IsNew Then
                    _conn.Run(If(names.Count = 0, "INSERT INTO " & Quote(_table) & " DEFAULT VALUES",
                        "INSERT INTO " & Quote(_table) & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", names.Select(Function(n) "?")) & ")"), values)
                    Using cmd As SqliteCommand = _conn.NewCommand("SELECT last_insert_rowid()", Nothing)
                        row.RowId = cmd.ExecuteScalar()
                    End Using
                ElseIf names.Count > 0 Then
                    If _conn.Run("UPDATE " & Quote(_table) & " SET " & String.Join(", ", names.Select(Function(n) n & " = ?")) & Where(row, values), values) = 0 Then
                        Throw New Runtime.InteropServices.COMException("Row cannot be located for updating. Some values may have been changed since it was last read.", E_FAIL)
                    End If
                End If
            End If
            row.IsNew = False
            row.Saved = Nothing
            _edit = Nothing
        End Sub

        ' Where the row stands in its table: its rowid.
        Private Function Where(ByVal row As Row, ByVal values As List(Of Object)) As String
            values.Add(row.RowId)
            Return " WHERE rowid = ?"
        End Function

        Private Shared Function Quote(ByVal name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        Public Sub CancelUpdate()
            CheckOpen()
            Dim row As Row = _edit
            If row Is Nothing Then Return
            _edit = Nothing
            If row.IsNew Then
                _rows.Remove(row)
                _view.Remove(row)
                MoveTo(_beforeAdd)
            Else
                row.Values = row.Saved
                row.Saved = Nothing
            End If
        End Sub

        ''' <summary>
        ''' AffectRecords is ignored, and only the current row is deleted; ADO's adAffectGroup and
        ''' adAffectAll are not offered.
        ''' </summary>
        Public Sub Delete(Optional ByVal AffectRecords As AffectEnum = AffectEnum.adAffectCurrent)
            CheckUpdatable()
            Dim row As Row = CurrentRow()
            If row.IsNew Then
                CancelUpdate()
                Return
            End If
            If _edit Is row Then row.Values = row.Saved : _edit = Nothing
            If LockType <> LockTypeEnum.adLockBatchOptimistic Then
                If _table Is Nothing Then Throw New Runtime.InteropServices.COMException("Insufficient base table information for updating or refreshing.", E_FAIL)
                Dim values As New List(Of Object)
                _conn.Run("DELETE FROM " & Quote(_table) & Where(row, values), values)
            End If
            _rows.Remove(row)
            _view.RemoveAt(_pos)
            _deleted = True
        End Sub

        ' The rows that Filter leaves, in Sort's order; the first becomes current.
        Private Sub Rebuild()
            Dim rows As IEnumerable(Of Row) = _rows
            Dim f As String = If(TypeOf _filter Is String, CStr(_filter), "").Trim()
            If f <> "" Then
                For Each cond As String In Text.RegularExpressions.Regex.Split(f, "\s+AND\s+", Text.RegularExpressions.RegexOptions.IgnoreCase)
                    Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(cond.Trim(), "^\[?(\w+)\]?\s*(<>|<=|>=|=|<|>)\s*(.*)$")
                    If Not m.Success Then Throw Raise(3001, "Arguments are of the wrong type, are out of acceptable range, or are in conflict with one another.")
                    Dim i As Integer = ColumnIndex(m.Groups(1).Value)
                    Dim op As String = m.Groups(2).Value
                    Dim lit As String = m.Groups(3).Value.Trim()
                    Dim value As Object = lit
                    If lit.StartsWith("'") OrElse lit.StartsWith("#") Then
                        value = lit.Substring(1, lit.Length - 2).Replace("''", "'")
                    ElseIf Text.RegularExpressions.Regex.IsMatch(lit, "^-?\d+(\.\d+)?$") Then
                        value = Val(lit)
                    End If
                    rows = rows.Where(Function(r) Test(Compare(r.Values(i), value), op)).ToList()
                Next
            End If
            Dim ordered As IOrderedEnumerable(Of Row) = Nothing
            For Each part As String In _sort.Split(","c)
                Dim words() As String = part.Trim().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                If words.Length = 0 Then Continue For
                Dim i As Integer = ColumnIndex(words(0))
                Dim cmp As New RowComparer(i)
                Dim desc As Boolean = words.Length > 1 AndAlso words(1).ToUpperInvariant() = "DESC"
                If ordered Is Nothing Then
                    ordered = If(desc, rows.OrderByDescending(Function(r) r, cmp), rows.OrderBy(Function(r) r, cmp))
                Else
                    ordered = If(desc, ordered.ThenByDescending(Function(r) r, cmp), ordered.ThenBy(Function(r) r, cmp))
                End If
            Next
            _view = If(ordered, rows).ToList()
            MoveTo(0)
        End Sub

        Private Function ColumnIndex(ByVal name As String) As Integer
            Dim i As Integer = _columns.FindIndex(Function(c) String.Equals(c.Name, name.Trim("["c, "]"c), StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw Raise(3265, "Item cannot be found in the collection corresponding to the requested name or ordinal.")
            Return i
        End Function

        Private Shared Function Test(ByVal c As Integer, ByVal op As String) As Boolean
            Select Case op
                Case "=" : Return c = 0
                Case "<>" : Return c <> 0
                Case "<" : Return c < 0
                Case ">" : Return c > 0
                Case "<=" : Return c <= 0
                Case Else : Return c >= 0
            End Select
        End Function

        ' Numbers compare as numbers, anything else as text without regard to case; Null first.
        Friend Shared Function Compare(ByVal a As Object, ByVal b As Object) As Integer
            If TypeOf a Is DBNull Then Return If(TypeOf b Is DBNull, 0, -1)
            If TypeOf b Is DBNull Then Return 1
            If TypeOf a Is Boolean Then a = If(CBool(a), -1, 0)
            If TypeOf b Is Boolean Then b = If(CBool(b), -1, 0)
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
            Return String.Compare(CStr(a), CStr(b), StringComparison.OrdinalIgnoreCase)
        End Function

        Private Class RowComparer
            Implements IComparer(Of Row)
            Private ReadOnly _i As Integer
            Public Sub New(ByVal i As Integer)
                _i = i
            End Sub
            Public Function Compare(ByVal x As Row, ByVal y As Row) As Integer Implements IComparer(Of Row).Compare
                Return Recordset.Compare(x.Values(_i), y.Values(_i))
            End Function
        End Class

        ' For the DataSet fill: the columns and the rows from the current one to the last.
        Friend Function Table(ByVal name As String) As DataTable
            CheckOpen()
            Dim dt As New DataTable(name)
            For Each c As Column In _columns
                Dim t As Type = GetType(Object)
                Select Case c.Kind
                    Case Kind.Int : t = If(c.Type = DataTypeEnum.adBigInt, GetType(Long), GetType(Integer))
                    Case Kind.Dbl : t = GetType(Double)
                    Case Kind.Dec : t = GetType(Decimal)
                    Case Kind.Bool : t = GetType(Boolean)
                    Case Kind.Str : t = GetType(String)
                End Select
                dt.Columns.Add(c.Name, t)
            Next
            While Not EOF
                dt.Rows.Add(CurrentRow().Values)
                MoveNext()
            End While
            Return dt
        End Function
    End Class
End Namespace
