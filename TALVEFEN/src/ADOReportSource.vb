' Exposes an ADO recordset to a C1Report report as its data source through the IC1ReportRecordset
' interface. Every member forwards to the one wrapped recordset, so field names, types, values,
' filter, sort and cursor position all come from that shared recordset. The report reads a
' position with GetBookmark and returns to it with SetBookmark, and -1 stands for a position
' outside the records.
Option Strict Off
Option Explicit On
Public Class ADOReportSource
	Implements C1.Win.C1Report.IC1ReportRecordset
	''' <summary>
	''' Set once in the constructor and never replaced, so all calls share its cursor, filter and
	''' sort.
	''' </summary>
	Private rsADO As ADODB.Recordset
	
	
	Public Sub New(ByVal rs As ADODB.Recordset)
        MyBase.New()
		rsADO = rs
	End Sub
	
	Public Function GetFieldNames() As String() Implements C1.Win.C1Report.IC1ReportRecordset.GetFieldNames
		' Sized to the field count, so a recordset with no fields gives an empty array; index i
		' matches ADO field index i, which GetFieldValue relies on.
		Dim s(rsADO.Fields.Count - 1) As String
		Dim i As Integer
		
		For i = 0 To s.Length - 1
			s(i) = rsADO.Fields(i).Name
		Next i
		GetFieldNames = s
	End Function
	
	Public Function GetFieldTypes() As System.Type() Implements C1.Win.C1Report.IC1ReportRecordset.GetFieldTypes
        Dim strType As Object
		Dim t(rsADO.Fields.Count - 1) As System.Type
		Dim i As Integer
		
		For i = 0 To t.Length - 1
			' Reset for each field so an ADO type with no Case below yields Nothing in that slot
			' rather than the previous field's type.
			strType = Nothing
			Select Case rsADO.Fields(i).Type
                Case ADODB.DataTypeEnum.adBigInt
                    strType = GetType(Long)
                Case ADODB.DataTypeEnum.adBoolean
                    strType = GetType(Boolean)
                Case ADODB.DataTypeEnum.adBSTR, ADODB.DataTypeEnum.adLongVarChar, _
                     ADODB.DataTypeEnum.adLongVarWChar, ADODB.DataTypeEnum.adChar, _
                     ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adVarWChar, _
                     ADODB.DataTypeEnum.adWChar
                    strType = GetType(String)
                Case ADODB.DataTypeEnum.adCurrency, ADODB.DataTypeEnum.adDecimal, _
                     ADODB.DataTypeEnum.adNumeric
                    strType = GetType(Decimal)
                Case ADODB.DataTypeEnum.adDate, ADODB.DataTypeEnum.adDBDate, _
                     ADODB.DataTypeEnum.adDBTime, ADODB.DataTypeEnum.adDBTimeStamp, _
                     ADODB.DataTypeEnum.adFileTime
                    strType = GetType(DateTime)
                Case ADODB.DataTypeEnum.adDouble
                    strType = GetType(Double)
                Case ADODB.DataTypeEnum.adInteger
                    strType = GetType(Integer)
                Case ADODB.DataTypeEnum.adLongVarBinary
                    strType = GetType(Byte())
                Case ADODB.DataTypeEnum.adSingle
                    strType = GetType(Single)
                Case ADODB.DataTypeEnum.adSmallInt
                    strType = GetType(Short)
                Case ADODB.DataTypeEnum.adUnsignedTinyInt, ADODB.DataTypeEnum.adTinyInt
                    strType = GetType(Byte)
                Case ADODB.DataTypeEnum.adUnsignedBigInt
                    strType = GetType(ULong)
                Case ADODB.DataTypeEnum.adUnsignedInt
                    strType = GetType(UInteger)
                Case ADODB.DataTypeEnum.adUnsignedSmallInt
                    strType = GetType(UShort)
            End Select
            t(i) = strType
        Next
		GetFieldTypes = t
	End Function
	
	Public Function GetFieldValue(ByVal fieldIndex As Integer) As Object Implements C1.Win.C1Report.IC1ReportRecordset.GetFieldValue
        Dim myObject As Object
        ' Reads from the current row, so the value depends on where the Move and SetBookmark calls
        ' left the cursor.
        myObject = rsADO.Fields.Item(fieldIndex).Value
        GetFieldValue = myObject
    End Function
	
	Public Sub ApplyFilter(ByVal filter As String) Implements C1.Win.C1Report.IC1ReportRecordset.ApplyFilter
		rsADO.Filter = filter
	End Sub
	
	Public Sub ApplySort(ByVal sort As String) Implements C1.Win.C1Report.IC1ReportRecordset.ApplySort
		rsADO.Sort = sort
	End Sub
	
	Public Function BOF() As Boolean Implements C1.Win.C1Report.IC1ReportRecordset.BOF
        BOF = rsADO.BOF
    End Function
	
	Public Function EOF() As Boolean Implements C1.Win.C1Report.IC1ReportRecordset.EOF
        EOF = rsADO.EOF
    End Function
	
	Public Function GetBookmark() As Integer Implements C1.Win.C1Report.IC1ReportRecordset.GetBookmark
		' Outside the records there is no bookmark to read, so -1 marks that position; SetBookmark
		' accepts the same value.
		If (rsADO.BOF Or rsADO.EOF) Then
			GetBookmark = -1
		Else
            GetBookmark = rsADO.Bookmark
        End If
	End Function
	
	
	Public Sub SetBookmark(ByVal bkmk As Integer) Implements C1.Win.C1Report.IC1ReportRecordset.SetBookmark
		If (bkmk = -1) Then
			' BOF and EOF both true means there are no records, so nothing moves; otherwise
			' MoveLast then MoveNext leaves the cursor just past the last row, for example after
			' row 3 of 3, with EOF true.
			If Not (rsADO.BOF And rsADO.EOF) Then
				rsADO.MoveLast()
				rsADO.MoveNext()
			End If
		Else
			rsADO.Bookmark = CDbl(bkmk)
		End If
	End Sub
	
	Public Sub MoveFirst() Implements C1.Win.C1Report.IC1ReportRecordset.MoveFirst
		' The move is skipped when RecordCount is zero or below; the other three moves use the
		' same test.
		If rsADO.RecordCount > 0 Then
			rsADO.MoveFirst()
		End If
    End Sub
	
	Public Sub MoveLast() Implements C1.Win.C1Report.IC1ReportRecordset.MoveLast
		If rsADO.RecordCount > 0 Then
			rsADO.MoveLast()
		End If
    End Sub
	
	Public Sub MovePrevious() Implements C1.Win.C1Report.IC1ReportRecordset.MovePrevious
		If rsADO.RecordCount > 0 Then
			rsADO.MovePrevious()
		End If
    End Sub
	
	Public Sub MoveNext() Implements C1.Win.C1Report.IC1ReportRecordset.MoveNext
		If rsADO.RecordCount > 0 Then
            rsADO.MoveNext()
        End If
    End Sub
End Class
