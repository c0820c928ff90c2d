' Stands in for Microsoft ADO (ActiveX Data Objects): Connection, Recordset, Fields, Command on SQLite.
Namespace ADODB
    Public Class Connection
        Public Property ConnectionString As String = ""
        Public Property CommandTimeout As Integer = 30
        Public ReadOnly Property State As Integer
            Get
                Return 0
            End Get
        End Property
        Public Sub Open(Optional ByVal ConnectionString As String = "")
        End Sub
        Public Sub Close()
        End Sub
        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            Return Nothing
        End Function
        Public Function BeginTrans() As Integer
            Return 1
        End Function
        Public Sub CommitTrans()
        End Sub
        Public Sub RollbackTrans()
        End Sub
    End Class

    Public Class Field
        Public Property Value As Object
        Public ReadOnly Property Name As String
        Public ReadOnly Property Type As DataTypeEnum
        Public Overrides Function ToString() As String
            Return CStr(Value)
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
    End Class

    Public Class Fields
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property Count As Integer
    End Class

    Public Class Recordset
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Public Property CursorType As CursorTypeEnum
        Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly
        Public Property ActiveConnection As Connection
        Public Property CacheSize As Integer = 1
        Public Property PageSize As Integer = 10
        Public Property Filter As Object = ""
        Public Property Sort As String = ""
        Public Property Bookmark As Object
        Public ReadOnly Property Fields As Fields
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property
        Public ReadOnly Property State As Integer
        Public ReadOnly Property EOF As Boolean
        Public ReadOnly Property BOF As Boolean
        Public ReadOnly Property RecordCount As Integer
        Public ReadOnly Property AbsolutePosition As Integer
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
        End Sub
        Public Sub Close()
        End Sub
        Public Sub MoveFirst()
        End Sub
        Public Sub MoveLast()
        End Sub
        Public Sub MoveNext()
        End Sub
        Public Sub MovePrevious()
        End Sub
        Public Sub AddNew()
        End Sub
        Public Sub Update()
        End Sub
        Public Sub CancelUpdate()
        End Sub
        Public Sub Delete(Optional ByVal AffectRecords As AffectEnum = AffectEnum.adAffectCurrent)
        End Sub
    End Class

    Public Class Parameter
    End Class

    Public Class Parameters
        Public Sub Append(ByVal Item As Object)
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters
        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Return New Parameter
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Function Fill(ByVal dataSet As DataSet, ByVal ADODBRecordSet As Object, ByVal srcTable As String) As Integer
            Return 0
        End Function
    End Class
End Namespace
