' Exports every customer row of PELCIF and every vehicle row of PELCIFB to two fixed-width text
' files in My_License_Dir, one line per row. It also fills the colour array CarXroma and the
' pipe-separated string XromaEpilog from XROMA. It also replaces all PELCIF rows with records read
' from PELEXPORT.DAT. The export writes both files through file number 1, closing the first before
' opening the second, and reuses one recordset for both queries. The import runs the delete and
' every insert in one transaction on connSELTEVIO, and reloads the form through read_first and
' load_details only after a commit.
Imports ZENDEVIK.PROT_COMMON
Imports ZENDEVIK.ZENDEVIK_MODULE
Imports ADODB
Imports ZENDEVIK.STRING_FUNCTIONS
Imports ZENDEVIK.NUMERIC_FUNCTIONS
Imports ZENDEVIK.COLLATING_SEQUENCE
Imports System.Drawing.Printing
Imports ZENDEVIK.PRINTER_ROUTINES
Imports System.Runtime.InteropServices

Partial Public Class frm_PELCIF_NEW
    Inherits System.Windows.Forms.Form

    Private Sub cmdExportList_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdExportList.Click
        Dim rs As New ADODB.Recordset
        Dim Ascii_Record As String
        Ascii_Record = ""

        lblStatus.Text = "Παρακαλώ περιμένετε...."
        Refresh()

        With rs
            ' A client-side cursor lets RecordCount report the real row count, which the
            ' empty-table check below relies on.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSELTEVIO
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM PELCIF ORDER  BY PEL_CIF ASC ")
        End With
        ' With no customers, nothing is written and any existing customer file is left as it was.
        If rs.RecordCount = 0 Then
            MessageBox.Show("Δεν υπάρχουν Στοιχεία για Εξαγωγή!", "ΕΞΑΓΩΓΗ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            lblStatus.Text = ""
            rs.Close()
            Refresh()
            Exit Sub
        End If
        ' Resets the attributes of an existing output file so that opening it for Output can
        ' overwrite it.
        If UCase(Dir$(My_License_Dir & Pelates_Ascii_Filename)) = UCase(Pelates_Ascii_Filename) Then
            SetAttr(My_License_Dir & Pelates_Ascii_Filename, vbNormal)
        End If
        FileOpen(1, My_License_Dir & Pelates_Ascii_Filename, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

        While Not rs.EOF
            Ascii_Record = ""
            ' Each line concatenates 25 fields with the widths given to str_size, which add up to
            ' 549 characters. The order here sets the column positions of the file, so any reader
            ' of it depends on this order.
            Ascii_Record = Ascii_Record & str_size(Trim(rs.Fields("PEL_CIF").Value), 8) & _
                str_size(Trim(rs.Fields("PEL_KEYON").Value), 30) & _
                str_size(Trim(rs.Fields("PEL_EPON").Value), 32) & _
                str_size(Trim(rs.Fields("PEL_ONOM").Value), 15) & _
                str_size(Trim(rs.Fields("PEL_PATRON").Value), 5) & _
                str_size(Trim(rs.Fields("PEL_ODOS").Value), 30) & _
                str_size(Trim(rs.Fields("PEL_ODARI").Value), 4) & _
                str_size(Trim(rs.Fields("PEL_POLIS").Value), 20) & _
                str_size(Trim(rs.Fields("PEL_PERIOX").Value), 25) & _
                str_size(Trim(rs.Fields("PEL_TAXKO").Value), 5) & _
                str_size(Trim(rs.Fields("PEL_AFM").Value), 9) & _
                str_size(Trim(rs.Fields("PEL_ADT").Value), 12) & _
                str_size(Trim(rs.Fields("PEL_DOY_ONOM").Value), 20) & _
                str_size(Trim(rs.Fields("PEL_CODEPAG").Value), 5) & _
                str_size(Trim(rs.Fields("PEL_THLEF").Value), 25) & _
                str_size(Trim(rs.Fields("PEL_FAX").Value), 25) & _
                str_size(Trim(rs.Fields("PEL_MOBILE").Value), 25) & _
                str_size(Trim(rs.Fields("PEL_SYSTINON").Value), 25) & _
                str_size(Trim(rs.Fields("PEL_SXOLIA").Value), 200) & _
                str_size(Trim(rs.Fields("PEL_HMGEN").Value), 8) & _
                str_size(Trim(rs.Fields("PEL_OIK_KATAST").Value), 1) & _
                str_size(Trim(rs.Fields("PEL_CODE_TEKN").Value), 1) & _
                str_size(Trim(rs.Fields("PEL_FYLO").Value), 1) & _
                str_size(Trim(rs.Fields("PEL_HM_ADEIAS").Value), 8) & _
                str_size(Trim(rs.Fields("PEL_ARI_DIPLOM").Value), 10)
            ' Commas become spaces, so a line read back with Input, which stops at commas, comes
            ' back as one value.
            Ascii_Record = Replace(Ascii_Record, ",", " ")
            PrintLine(1, Ascii_Record)
            rs.MoveNext()
        End While
        FileClose(1)

        rs.Close()

        ' Reopens the closed recordset with the same connection, cursor and lock settings set
        ' above.
        With rs
            .Open("SELECT * FROM PELCIFB ORDER  BY PEL_CIF ASC ")
        End With
        ' An empty PELCIFB still counts as a successful export. The vehicle file is not written,
        ' so an existing one keeps its old contents.
        If rs.RecordCount = 0 Then
            MessageBox.Show("Η εξαγωγή στοιχείων Πελατών ολοκληρώθηκε επιτυχώς!", "ΕΞΑΓΩΓΗ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            lblStatus.Text = ""
            rs.Close()
            Refresh()
            Exit Sub
        End If
        If UCase(Dir$(My_License_Dir & PelatesB_Ascii_Filename)) = UCase(PelatesB_Ascii_Filename) Then
            SetAttr(My_License_Dir & PelatesB_Ascii_Filename, vbNormal)
        End If
        FileOpen(1, My_License_Dir & PelatesB_Ascii_Filename, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

        While Not rs.EOF
            Ascii_Record = ""
            ' Vehicle lines use 8 fields whose widths add up to 72 characters. The first field
            ' holds the customer key, so each line can be matched to a customer line.
            Ascii_Record = Ascii_Record & str_size(Trim(rs.Fields("PEL_CIF").Value), 8) & _
                str_size(Trim(rs.Fields("PEL_ARITH_KYKL").Value), 12) & _
                str_size(Trim(rs.Fields("PEL_KYB").Value), 5) & _
                str_size(Trim(rs.Fields("PEL_IPPOI").Value), 5) & _
                str_size(Trim(rs.Fields("PEL_THESEIS").Value), 3) & _
                str_size(Trim(rs.Fields("PEL_MARKA").Value), 18) & _
                str_size(Trim(rs.Fields("PEL_MODEL").Value), 18) & _
                str_size(Trim(rs.Fields("PEL_XROMA").Value), 3)
            Ascii_Record = Replace(Ascii_Record, ",", " ")
            PrintLine(1, Ascii_Record)
            rs.MoveNext()
        End While
        FileClose(1)
        rs.Close()
        rs = Nothing
        MessageBox.Show("Η εξαγωγή στοιχείων Πελατών και Οχημάτων ολοκληρώθηκε επιτυχώς!", "ΕΞΑΓΩΓΗ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        lblStatus.Text = ""
        txt_PEL_CIF.Focus()
    End Sub

    ''' <summary>
    ''' Builds two parallel views of the colour list in the same order: array CarXroma and the
    ''' string XromaEpilog. Index k of the array matches the k-th entry of the string, and entry 0
    ''' is always the fixed "000"/ΑΛΛΟ choice. Rows with ADRAN = 1 are excluded.
    ''' </summary>
    Private Sub Load_Xroma()
        Dim rs As New ADODB.Recordset
        Dim i As Short
        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            ' Forward-only and read-only are enough because the rows are read once in CODE order.
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM XROMA " & _
                  " WHERE    ADRAN <> 1 " & _
                  " ORDER BY CODE ASC ")
        End With

        i = 0
        XromaEpilog = ""
        ReDim CarXroma(i)
        CarXroma(i).XromaCode = "000"
        CarXroma(i).XromaPerig = "ΑΛΛΟ"
        i = i + 1
        XromaEpilog = "000.ΑΛΛΟ|"
        While Not rs.EOF
            ' Each entry is the code passed through STRZERO with width 3, then a dot, then the
            ' description and a closing pipe. The string thus reads "000.ΑΛΛΟ|" followed by one
            ' such entry per row.
            XromaEpilog = XromaEpilog & STRZERO(CLng(rs.Fields("CODE").Value), 3, "") & "." & rs.Fields("PERIGR").Value & "|"
            ' ReDim Preserve grows the array by one element per row, keeping the entries already
            ' filled.
            ReDim Preserve CarXroma(i)
            CarXroma(i).XromaCode = CType(rs.Fields("CODE").Value, Short)
            CarXroma(i).XromaPerig = rs.Fields("PERIGR").Value
            i = i + 1
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing

        ' Drops the final pipe. The seeded first entry always ends with one, so this runs even
        ' when XROMA returns no rows, leaving "000.ΑΛΛΟ".
        If Trim(Mid(XromaEpilog, Len(XromaEpilog), 1)) = "|" Then
            XromaEpilog = Trim(Mid(XromaEpilog, 1, Len(XromaEpilog) - 1))
        End If
    End Sub
    ''' <summary>
    ''' Empties PELCIF and refills it from fixed-width lines in PELEXPORT.DAT. It reads its own
    ''' column layout, not the 549-character layout written by the export above.
    ''' </summary>
    Private Sub OldImportList()
        Dim rs As New ADODB.Recordset
        Dim Ascii_Record As String

        lblStatus.Text = "Παρακαλώ περιμένετε...."
        Refresh()


        ' The transaction covers the delete and all inserts, so a failure part-way restores the
        ' original customer rows.
        connSELTEVIO.BeginTrans()
        Try

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSELTEVIO
            .CacheSize = 1
            .PageSize = 1
            ' Opening a DELETE statement runs it against connSELTEVIO inside the open transaction.
            .Open("DELETE * FROM PELCIF ")
        End With
        With rs
            ' Reopening PELCIF gives an updatable recordset for AddNew.
            .Open("SELECT * FROM PELCIF " & _
                   "ORDER  BY PEL_CIF ASC")
        End With
        If UCase(Dir$(My_License_Dir & "PELEXPORT.DAT")) = UCase("PELEXPORT.DAT") Then
            SetAttr(My_License_Dir & "PELEXPORT.DAT", vbNormal)
        End If
        FileOpen(1, My_License_Dir & "PELEXPORT.DAT", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)


        While Not EOF(1)
            If Not EOF(1) Then
                Input(1, Ascii_Record)
            End If
            ' Blank lines are skipped and do not create empty customer rows.
            If Trim(Ascii_Record) <> "" Then
                rs.AddNew()
                ' Fields are cut by 1-based position and length. For example, PEL_ONOM takes
                ' characters 69 to 83 and PEL_PATRON characters 84 to 88.
                rs.Fields("PEL_CIF").Value = Trim(Mid(Ascii_Record, 1, 8))
                rs.Fields("PEL_KEYON").Value = COLLATING_SEQUENCE_STRING(Trim(Mid(Ascii_Record, 9, 30)))
                rs.Fields("PEL_EPON").Value = Trim(Mid(Ascii_Record, 9, 30))
                rs.Fields("PEL_ONOM").Value = Trim(Mid(Ascii_Record, 69, 15))
                rs.Fields("PEL_PATRON").Value = Trim(Mid(Ascii_Record, 84, 5))
                rs.Fields("PEL_HMGEN").Value = Trim(Mid(Ascii_Record, 89, 10))
                rs.Fields("PEL_FYLO").Value = Trim(Mid(Ascii_Record, 99, 1))
                rs.Fields("PEL_CODEPAG").Value = Trim(Mid(Ascii_Record, 100, 5))
                rs.Fields("PEL_AFM").Value = Trim(Mid(Ascii_Record, 105, 9))
                rs.Fields("PEL_ADT").Value = Trim(Mid(Ascii_Record, 114, 10))
                rs.Fields("PEL_ARI_DIPLOM").Value = Trim(Mid(Ascii_Record, 124, 10))
                rs.Fields("PEL_HM_ADEIAS").Value = Trim(Mid(Ascii_Record, 134, 10))
                rs.Fields("PEL_DOY_ONOM").Value = Trim(Mid(Ascii_Record, 144, 14))
                rs.Fields("PEL_OIK_KATAST").Value = Trim(Mid(Ascii_Record, 158, 1))
                rs.Fields("PEL_CODE_TEKN").Value = Trim(Mid(Ascii_Record, 159, 1))
                rs.Fields("PEL_ODOS").Value = Trim(Mid(Ascii_Record, 160, 27))
                rs.Fields("PEL_ODARI").Value = Trim(Mid(Ascii_Record, 187, 4))
                ' The postcode field is 6 characters wide in the file and is passed through
                ' MAZEMA_STRING before it is stored.
                rs.Fields("PEL_TAXKO").Value = MAZEMA_STRING(Trim(Mid(Ascii_Record, 191, 6)))
                rs.Fields("PEL_POLIS").Value = Trim(Mid(Ascii_Record, 197, 20))
                rs.Fields("PEL_THLEF").Value = Trim(Mid(Ascii_Record, 217, 10))
                rs.Fields("PEL_FAX").Value = Trim(Mid(Ascii_Record, 227, 25))
                rs.Fields("PEL_MOBILE").Value = Trim(Mid(Ascii_Record, 252, 25))
                rs.Fields("PEL_PERIOX").Value = Trim(Mid(Ascii_Record, 277, 25))
                ' These two columns are not in the file layout and are stored as empty strings.
                rs.Fields("PEL_SYSTINON").Value = ""
                rs.Fields("PEL_SXOLIA").Value = ""
                rs.Update()
            End If
        End While
        FileClose(1)
        rs.Close()
        rs = Nothing


        Catch
            ' On any error, file number 1 is closed and the transaction is rolled back. The
            ' exception is then rethrown, so the code after the Try block never runs: the input
            ' file stays in place and no success message appears.
            FileClose(1)
            connSELTEVIO.RollbackTrans()
            Throw
        End Try
        connSELTEVIO.CommitTrans()
        ' The input file is deleted only after the commit succeeds.
        If UCase(Dir$(My_License_Dir & "PELEXPORT.DAT")) = UCase("PELEXPORT.DAT") Then
            Kill(My_License_Dir & "PELEXPORT.DAT")
        End If
        MessageBox.Show("Η εισαγωγή στοιχείων Πελατών ολοκληρώθηκε επιτυχώς!", "ΕΙΣΑΓΩΓΗ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        lblStatus.Text = ""
        ' The form reloads its displayed record because the table contents have been replaced.
        read_first()
        load_details()
        txt_PEL_CIF.Focus()
    End Sub

End Class
