Imports C1.Win.C1Report

''' <summary>
''' Adapts an ADO recordset to the C1Report recordset interface. Every call acts on the caller's
''' recordset, so its position, filter and sort change while the report runs.
''' </summary>
Public Class ADOReportSource
    Implements IC1ReportRecordset

    Private rsADO As ADODB.Recordset

    Public Sub New(ByVal rs As ADODB.Recordset)
        rsADO = rs
    End Sub

    Public Function GetFieldNames() As String() Implements IC1ReportRecordset.GetFieldNames
        ' With no fields the upper bound is -1, which gives an empty array.
        Dim fieldNames(rsADO.Fields.Count - 1) As String
        Dim i As Integer
        For i = 0 To fieldNames.Length - 1
            fieldNames(i) = rsADO.Fields(i).Name
        Next
        Return fieldNames
    End Function

    Public Function GetFieldTypes() As System.Type() Implements IC1ReportRecordset.GetFieldTypes
        ' One entry per field, in the same order as GetFieldNames.
        Dim fieldTypes(rsADO.Fields.Count - 1) As System.Type
        Dim i As Integer
        For i = 0 To fieldTypes.Length - 1
            Dim t As Object
            Select Case rsADO.Fields(i).Type
                Case ADODB.DataTypeEnum.adBigInt
                    t = System.Type.GetType("Long")
                Case ADODB.DataTypeEnum.adBoolean
                    t = System.Type.GetType("Boolean")
                Case ADODB.DataTypeEnum.adBSTR
                Case ADODB.DataTypeEnum.adLongVarChar
                Case ADODB.DataTypeEnum.adLongVarWChar
                    t = System.Type.GetType("String")
                Case ADODB.DataTypeEnum.adChar
                    t = System.Type.GetType("Char")
                Case ADODB.DataTypeEnum.adCurrency
                Case ADODB.DataTypeEnum.adDecimal
                Case ADODB.DataTypeEnum.adNumeric
                    t = System.Type.GetType("Decimal")
                Case ADODB.DataTypeEnum.adDate
                Case ADODB.DataTypeEnum.adDBDate
                Case ADODB.DataTypeEnum.adDBTime
                Case ADODB.DataTypeEnum.adDBTimeStamp
                Case ADODB.DataTypeEnum.adFileTime
                    t = System.Type.GetType("DateTime")
                Case ADODB.DataTypeEnum.adDouble
                    t = System.Type.GetType("Double")
                Case ADODB.DataTypeEnum.adInteger
                    t = System.Type.GetType("Integer")
                Case ADODB.DataTypeEnum.adLongVarBinary
                    t = System.Type.GetType("Byte[]")
                Case ADODB.DataTypeEnum.adSingle
                    t = System.Type.GetType("Float")
                Case ADODB.DataTypeEnum.adSmallInt
                    t = System.Type.GetType("Short")
                Case ADODB.DataTypeEnum.adUnsignedTinyInt
                Case ADODB.DataTypeEnum.adTinyInt
                    t = System.Type.GetType("Byte")
                Case ADODB.DataTypeEnum.adUnsignedBigInt
                    t = System.Type.GetType("ULong")
                Case ADODB.DataTypeEnum.adUnsignedInt
                    t = System.Type.GetType("UInt32")
                Case ADODB.DataTypeEnum.adUnsignedSmallInt
                    t = System.Type.GetType("UShort")
            End Select
            fieldTypes(i) = t
        Next
        Return fieldTypes
    End Function

    Public Function GetFieldValue(ByVal fieldIndex As Integer) As Object Implements IC1ReportRecordset.GetFieldValue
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

    ''' <summary>
    ''' -1 marks "no current record", whether at BOF or EOF. CInt raises an overflow error if a
    ''' bookmark falls outside Integer range.
    ''' </summary>
    Public Function GetBookmark() As Integer Implements IC1ReportRecordset.GetBookmark
        If rsADO.BOF Or rsADO.EOF Then
            Return -1
        Else
            Return CInt(rsADO.Bookmark)
        End If
    End Function

    Public Sub SetBookmark(ByVal bkmk As Integer) Implements IC1ReportRecordset.SetBookmark
        ' Moving past the last record positions at EOF, so a -1 saved at BOF comes back as EOF.
        If bkmk = -1 Then
            rsADO.MoveLast()
            rsADO.MoveNext()
        Else
            rsADO.Bookmark = CDbl(bkmk)
        End If
    End Sub

    ''' <summary>
    ''' Skip the move on an empty recordset, where ADO raises an error instead of moving.
    ''' </summary>
    Public Sub MoveFirst() Implements IC1ReportRecordset.MoveFirst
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
