' Adapts an ADO recordset so a C1Report report can read it through the IC1ReportRecordset
' interface. Field names, types and values come from the wrapped recordset. Filter, sort, bookmark
' and Move calls change that same recordset's cursor, so every read follows the position the
' report last set. Bookmarks are passed as Integers, with -1 standing for a position past the last
' record.
Imports C1.Win.C1Report

Public Class ADOReportSource
    Implements IC1ReportRecordset

    ''' <summary>
    ''' The caller's recordset reference, kept as is: every member reads or moves its current
    ''' position, so the report's navigation moves the caller's cursor too.
    ''' </summary>
    Private rsADO As ADODB.Recordset

    Public Sub New(ByVal rs As ADODB.Recordset)
        rsADO = rs
    End Sub

    Public Function GetFieldNames() As String() Implements IC1ReportRecordset.GetFieldNames
        ' The array is declared with an upper bound of Count - 1, so a recordset with no fields
        ' yields an empty array; names keep field order, matching the indexes GetFieldValue takes.
        Dim fieldNames(rsADO.Fields.Count - 1) As String
        Dim i As Integer
        For i = 0 To fieldNames.Length - 1
            fieldNames(i) = rsADO.Fields(i).Name
        Next
        Return fieldNames
    End Function

    Public Function GetFieldTypes() As System.Type() Implements IC1ReportRecordset.GetFieldTypes
        Dim fieldTypes(rsADO.Fields.Count - 1) As System.Type
        Dim i As Integer
        For i = 0 To fieldTypes.Length - 1
            ' Each ADO data type maps to a .NET type, e.g. adNumeric to Decimal and adTinyInt to
            ' Byte; a type not listed, such as adGUID, leaves t as Nothing and that array slot
            ' stays Nothing.
            Dim t As Object = Nothing
            Select Case rsADO.Fields(i).Type
                Case ADODB.DataTypeEnum.adBigInt
                    t = GetType(Long)
                Case ADODB.DataTypeEnum.adBoolean
                    t = GetType(Boolean)
                Case ADODB.DataTypeEnum.adBSTR, _
                     ADODB.DataTypeEnum.adLongVarChar, _
                     ADODB.DataTypeEnum.adLongVarWChar, _
                     ADODB.DataTypeEnum.adVarChar, _
                     ADODB.DataTypeEnum.adVarWChar, _
                     ADODB.DataTypeEnum.adWChar
                    t = GetType(String)
                Case ADODB.DataTypeEnum.adChar
                    t = GetType(Char)
                Case ADODB.DataTypeEnum.adCurrency, _
                     ADODB.DataTypeEnum.adDecimal, _
                     ADODB.DataTypeEnum.adNumeric
                    t = GetType(Decimal)
                Case ADODB.DataTypeEnum.adDate, _
                     ADODB.DataTypeEnum.adDBDate, _
                     ADODB.DataTypeEnum.adDBTime, _
                     ADODB.DataTypeEnum.adDBTimeStamp, _
                     ADODB.DataTypeEnum.adFileTime
                    t = GetType(DateTime)
                Case ADODB.DataTypeEnum.adDouble
                    t = GetType(Double)
                Case ADODB.DataTypeEnum.adInteger
                    t = GetType(Integer)
                Case ADODB.DataTypeEnum.adLongVarBinary
                    t = GetType(Byte())
                Case ADODB.DataTypeEnum.adSingle
                    t = GetType(Single)
                Case ADODB.DataTypeEnum.adSmallInt
                    t = GetType(Short)
                Case ADODB.DataTypeEnum.adUnsignedTinyInt, _
                     ADODB.DataTypeEnum.adTinyInt
                    t = GetType(Byte)
                Case ADODB.DataTypeEnum.adUnsignedBigInt
                    t = GetType(ULong)
                Case ADODB.DataTypeEnum.adUnsignedInt
                    t = GetType(UInteger)
                Case ADODB.DataTypeEnum.adUnsignedSmallInt
                    t = GetType(UShort)
            End Select
            fieldTypes(i) = t
        Next
        Return fieldTypes
    End Function

    Public Function GetFieldValue(ByVal fieldIndex As Integer) As Object Implements IC1ReportRecordset.GetFieldValue
        ' Reads from whatever record the cursor is on, so the caller must have the cursor on a
        ' record, not at BOF or EOF.
        Return rsADO.Fields(fieldIndex).Value
    End Function

    Public Sub ApplyFilter(ByVal filter As String) Implements IC1ReportRecordset.ApplyFilter
        rsADO.Filter = filter
    End Sub

    Public Sub ApplySort(ByVal sort As String) Implements IC1ReportRecordset.ApplySort
        rsADO.Sort = sort
    End Sub

    Public Function BOF() As Boolean Implements IC1ReportRecordset.BOF
        Return rsADO.BOF
    End Function

    Public Function EOF() As Boolean Implements IC1ReportRecordset.EOF
        Return rsADO.EOF
    End Function

    Public Function GetBookmark() As Integer Implements IC1ReportRecordset.GetBookmark
        ' -1 marks a position off either end, where ADO has no bookmark to read; otherwise the ADO
        ' bookmark variant is narrowed with CInt.
        If rsADO.BOF Or rsADO.EOF Then
            Return -1
        Else
            Return CInt(rsADO.Bookmark)
        End If
    End Function

    Public Sub SetBookmark(ByVal bkmk As Integer) Implements IC1ReportRecordset.SetBookmark
        ' -1 from GetBookmark is restored by moving to the last record and one past it, leaving
        ' EOF true; when BOF and EOF are both true the recordset is empty and no move is made.
        If bkmk = -1 Then
            If Not (rsADO.BOF And rsADO.EOF) Then
                rsADO.MoveLast()
                rsADO.MoveNext()
            End If
        Else
            ' The Integer from GetBookmark is widened back to Double before being assigned as the
            ' ADO bookmark.
            rsADO.Bookmark = CDbl(bkmk)
        End If
    End Sub

    Public Sub MoveFirst() Implements IC1ReportRecordset.MoveFirst
        ' A RecordCount of zero or less skips the move; the other three Move methods keep the same
        ' guard.
        If rsADO.RecordCount > 0 Then
            rsADO.MoveFirst()
        End If
    End Sub

    Public Sub MoveLast() Implements IC1ReportRecordset.MoveLast
        If rsADO.RecordCount > 0 Then
            rsADO.MoveLast()
        End If
    End Sub

    Public Sub MovePrevious() Implements IC1ReportRecordset.MovePrevious
        If rsADO.RecordCount > 0 Then
            rsADO.MovePrevious()
        End If
    End Sub

    Public Sub MoveNext() Implements IC1ReportRecordset.MoveNext
        If rsADO.RecordCount > 0 Then
            rsADO.MoveNext()
        End If
    End Sub

End Class
