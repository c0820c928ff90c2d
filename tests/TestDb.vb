''' <summary>
''' The two databases of a job's test, made from db/ by PROTNET's own Make_Databases in a new
''' temporary folder, and opened as PROTNET opens them.
''' </summary>
Public Class TestDb
    Implements IDisposable
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "protnet-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly connSERVER As New ADODB.Connection
    Public ReadOnly connPROTAS As New ADODB.Connection
    Public ReadOnly MdiParent As New Form With {.IsMdiContainer = True}

    Public Sub New(Optional ByVal ASFYSAE As String = "1163")
        Directory.CreateDirectory(Folder)
        PROTNET.PROTNET_SHELL.Make_Databases(Folder, ASFYSAE)
        connSERVER.Open("Data Source=" & Path.Combine(Folder, "SERVER.db"))
        connPROTAS.Open("Data Source=" & Path.Combine(Folder, ASFYSAE & ".PRT"))
        MdiParent.Show()
    End Sub

    ''' <summary>The first column of the first row that sql gives on conn, or Nothing.</summary>
    Public Function Scalar(ByVal conn As ADODB.Connection, ByVal sql As String) As Object
        Dim rs As New ADODB.Recordset
        rs.ActiveConnection = conn
        rs.Open(sql)
        Scalar = If(rs.EOF, Nothing, rs.Fields(0).Value)
        rs.Close()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In MdiParent.MdiChildren
            f.Close()
        Next
        MdiParent.Close()
        connSERVER.Close()
        connPROTAS.Close()
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
