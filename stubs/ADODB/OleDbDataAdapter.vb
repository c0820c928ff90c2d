' Stands in for Microsoft ADO (ActiveX Data Objects) where System.Data.OleDb.OleDbDataAdapter took an ADO
' recordset (Mono has no OleDb): Fill copies the recordset's columns and its rows, from the current
' one to the last, into a DataSet table.
Namespace ADODB
    Public Class OleDbDataAdapter
        Public Function Fill(ByVal dataSet As DataSet, ByVal ADODBRecordSet As Object, ByVal srcTable As String) As Integer
            Dim rows As DataTable = CType(ADODBRecordSet, Recordset).Table(srcTable)
            If Not dataSet.Tables.Contains(srcTable) Then
                dataSet.Tables.Add(rows)
                Return rows.Rows.Count
            End If
            dataSet.Tables(srcTable).Merge(rows, False, MissingSchemaAction.Add)
            Return rows.Rows.Count
        End Function
    End Class
End Namespace
