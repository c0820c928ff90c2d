' Stands in for Microsoft ADO (ActiveX Data Objects): Connection, Command and Parameters, on SQLite
' through Mono.Data.Sqlite. The connection string names the database file: "Data Source=/path/file".
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace ADODB
    ''' <summary>
    ''' Connection opens the SQLite file named by Data Source, and any engine error comes back as
    ''' E_FAIL with SQLite's own message, where ADO over Jet reports Jet's error number and text;
    ''' ADO's own errors keep ADO's numbers and wording.
    ''' </summary>
    Friend Module AdoError
        Friend Const E_FAIL As Integer = &H80004005
        Friend Const MultipleStep As Integer = &H80040E21

        ' ADO's own errors carry the facility code 0x800A and ADO's error number.
        Friend Function Raise(ByVal number As Integer, ByVal text As String) As COMException
            Return New COMException(text, &H800A0000 Or number)
        End Function

        Friend Function Closed() As COMException
            Return Raise(3704, "Operation is not allowed when the object is closed.")
        End Function

        Friend Function NoCurrent() As COMException
            Return Raise(3021, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
        End Function

        ' An error of the database engine, as the provider reports it.
        Friend Function Provider(ByVal ex As Exception) As COMException
            Return New COMException(ex.Message, E_FAIL)
        End Function
    End Module

    Public Class Connection
        Private _connectionString As String = ""
        Private _level As Integer
        Friend Db As SqliteConnection
        Public Property CommandTimeout As Integer = 30

        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                If Db IsNot Nothing Then Throw Raise(3705, "Operation is not allowed when the object is open.")
                _connectionString = value
            End Set
        End Property

        Public ReadOnly Property State As Integer
            Get
                Return If(Db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public Sub Open(Optional ByVal ConnectionString As String = "")
            If Db IsNot Nothing Then Throw Raise(3705, "Operation is not allowed when the object is open.")
            If ConnectionString <> "" Then _connectionString = ConnectionString
            Dim file As String = ""
            ' Only the Data Source key is read; Provider, password and any other keys are ignored,
            ' where ADO passes them on to the provider.
            For Each part As String In _connectionString.Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 AndAlso part.Substring(0, eq).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then file = part.Substring(eq + 1).Trim()
            Next
            If file = "" Then Throw New COMException("The connection string names no Data Source.", E_FAIL)
            Dim cn As New SqliteConnection("Data Source=" & file)
            Try
                cn.Open()
            Catch ex As Exception
                Throw Provider(ex)
            End Try
            Db = cn
        End Sub

        Public Sub Close()
            If Db Is Nothing Then Throw Closed()
            ' A transaction that is still open is rolled back without complaint, where ADO raises
            ' an error when a connection is closed inside a transaction.
            If _level > 0 Then Run("ROLLBACK", Nothing)
            _level = 0
            Db.Close()
            Db = Nothing
        End Sub

        ' Runs each statement of CommandText; a row-returning one comes back as an open Recordset.
        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            If Db Is Nothing Then Throw Closed()
            Dim affected As Integer = 0
            ' Options is read only for adExecuteNoRecords; ADO's command-type flags, such as
            ' adCmdTable, are ignored, and the text is always run as SQL.
            Dim noRecords As Boolean = Options <> -1 AndAlso (Options And ExecuteOptionEnum.adExecuteNoRecords) <> 0
            Dim result As New Recordset
            For Each statement As String In JetSql.Statements(CommandText)
                If JetSql.IsQuery(statement) AndAlso Not noRecords Then
                    result = New Recordset
                    result.Open(statement, Me)
                Else
                    affected += Run(JetSql.Rewrite(statement), Nothing)
                End If
            Next
            RecordsAffected = affected
            Return If(noRecords, Nothing, result)
        End Function

        ' Transactions nest as ADO's do: the outer level is the database's, inner ones are savepoints.
        Public Function BeginTrans() As Integer
            If Db Is Nothing Then Throw Closed()
            Run(If(_level = 0, "BEGIN", "SAVEPOINT ado" & _level), Nothing)
            _level += 1
            Return _level
        End Function

        Public Sub CommitTrans()
            If _level = 0 Then Throw New COMException("No transaction is active.", E_FAIL)
            _level -= 1
            Run(If(_level = 0, "COMMIT", "RELEASE ado" & _level), Nothing)
        End Sub

        Public Sub RollbackTrans()
            If _level = 0 Then Throw New COMException("No transaction is active.", E_FAIL)
            _level -= 1
            Run(If(_level = 0, "ROLLBACK", "ROLLBACK TO ado" & _level & "; RELEASE ado" & _level), Nothing)
        End Sub

        Friend Function NewCommand(ByVal sql As String, ByVal values As IEnumerable(Of Object)) As SqliteCommand
            If Db Is Nothing Then Throw Raise(3709, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            Dim cmd As SqliteCommand = Db.CreateCommand()
            cmd.CommandText = sql
            If CommandTimeout > 0 Then cmd.CommandTimeout = CommandTimeout
            If values IsNot Nothing Then
                For Each v As Object In values
                    Dim p As SqliteParameter = cmd.CreateParameter()
                    If v Is Nothing OrElse TypeOf v Is DBNull Then
                        p.Value = DBNull.Value
                    ElseIf TypeOf v Is Boolean Then
                        p.Value = If(CBool(v), -1L, 0L)
                    ElseIf TypeOf v Is Decimal OrElse TypeOf v Is Single Then
                        p.Value = CDbl(v)
                    ElseIf TypeOf v Is Short OrElse TypeOf v Is Integer OrElse TypeOf v Is Byte Then
                        p.Value = CLng(v)
                    Else
                        p.Value = v
                    End If
                    cmd.Parameters.Add(p)
                Next
            End If
            Return cmd
        End Function

        Friend Function Run(ByVal sql As String, ByVal values As IEnumerable(Of Object)) As Integer
            Using cmd As SqliteCommand = NewCommand(sql, values)
                Try
                    Return cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw Provider(ex)
                End Try
            End Using
        End Function

        ' Column names of a table or view (empty when there is none), and whether it is a table.
        Friend Function Columns(ByVal table As String, ByRef isTable As Boolean) As HashSet(Of String)
            Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using cmd As SqliteCommand = NewCommand("SELECT type FROM sqlite_master WHERE name = ? COLLATE NOCASE", {CObj(table)})
                isTable = "table".Equals(cmd.ExecuteScalar())
            End Using
            Using cmd As SqliteCommand = NewCommand("PRAGMA table_info(""" & table.Replace("""", """""") & """)", Nothing)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        names.Add(r.GetString(1))
                    End While
                End Using
            End Using
            Return names
        End Function
    End Class

    Public Class Parameter
        Friend Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)
        Public Sub Append(ByVal [Object] As Parameter)
            Items.Add([Object])
        End Sub
    End Class

    ' A `?` statement; it runs through Recordset.Open(command), its parameters bound in order.
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters

        ''' <summary>
        ''' Name, Direction and Size are ignored, and only Value is kept; parameters are bound to
        ''' the ? marks by position alone.
        ''' </summary>
        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Dim p As New Parameter
            Select Case Type
                Case DataTypeEnum.adVarWChar, DataTypeEnum.adVarChar, DataTypeEnum.adChar, DataTypeEnum.adBSTR, DataTypeEnum.adLongVarChar, DataTypeEnum.adLongVarWChar
                    p.Value = If(Value Is Nothing OrElse TypeOf Value Is DBNull, DBNull.Value, CObj(CStr(Value)))
                Case Else
                    p.Value = Value
            End Select
            Return p
        End Function
    End Class
End Namespace
