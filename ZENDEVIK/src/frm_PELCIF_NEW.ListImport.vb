' Imports customer records from fixed-width text files in the license directory into the PELCIF
' table, then optionally imports vehicle records into PELCIFB. If a legacy export file is present,
' the work is handed to OldImportList instead. Otherwise each table is emptied and refilled inside
' its own transaction on connSELTEVIO, using one recordset for both stages. Each source file is
' deleted only after its transaction commits. The form then reloads the first record.
Partial Public Class frm_PELCIF_NEW
    Inherits System.Windows.Forms.Form


    Private Sub cmdImportList_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdImportList.Click
        Dim input_text As String
        Dim rs_PELCIF As New ADODB.Recordset

        input_text = ""

        ' The legacy file wins even when new-format files also exist, and no other import runs in
        ' that case.
        If UCase(Dir$(My_License_Dir & "PELEXPORT.DAT")) = UCase("PELEXPORT.DAT") Then
            'old format
            OldImportList()
            Exit Sub
        End If
        ' Dir$ returns the file name only when the file exists; UCase makes the comparison ignore
        ' case.
        If UCase(Dir$(My_License_Dir & Pelates_Ascii_Filename)) <> UCase(Pelates_Ascii_Filename) Then
            MessageBox.Show("Ανύπαρκτο αρχείο Πελατών για Εισαγωγή!", "ΕΙΣΑΓΩΓΗ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        lblStatus.Text = "Παρακαλώ περιμένετε...."
        ' Refresh lets the status label paint before the import loop blocks the UI thread.
        Me.Refresh()

        ' The transaction starts before the delete, so a failure while reading restores the old
        ' rows.
        connSELTEVIO.BeginTrans()
        Try
        With rs_PELCIF
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSELTEVIO
            .CacheSize = 1
            .PageSize = 1
            ' A DELETE returns no rows, so the recordset is left closed and can be opened again
            ' for the SELECT.
            .Open("DELETE * FROM PELCIF ")
            .Open("SELECT * FROM PELCIF ORDER  BY PEL_CIF ASC")
        End With

        If UCase(Dir$(My_License_Dir & Pelates_Ascii_Filename)) = UCase(Pelates_Ascii_Filename) Then
            ' Resetting the attributes keeps a read-only flag from blocking the later Kill.
            SetAttr(My_License_Dir & Pelates_Ascii_Filename, vbNormal)
        End If
        ' File number 1 is fixed, and the Catch block closes the same number.
        FileOpen(1, My_License_Dir & Pelates_Ascii_Filename, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do Until EOF(1)
            If Not EOF(1) Then
                ' Input reads the next comma- or line-delimited field, so each record line is
                ' expected to arrive as one field.
                Input(1, input_text)
            End If
            ' Blank lines add no row.
            If Trim(input_text) <> "" Then
                rs_PELCIF.AddNew()
                ' The fields are 1-based fixed-width columns, and each start is the previous start
                ' plus its length: KEYON starts at 1+8=9 and EPON at 9+30=39. Mid returns an empty
                ' string when a line is shorter than a field's start.
                rs_PELCIF.Fields("PEL_CIF").Value = Trim(Mid(input_text, 1, 8))
                rs_PELCIF.Fields("PEL_KEYON").Value = Trim(Mid(input_text, 9, 30))
                rs_PELCIF.Fields("PEL_EPON").Value = Trim(Mid(input_text, 39, 32))
                rs_PELCIF.Fields("PEL_ONOM").Value = Trim(Mid(input_text, 71, 15))
                rs_PELCIF.Fields("PEL_PATRON").Value = Trim(Mid(input_text, 86, 5))
                rs_PELCIF.Fields("PEL_ODOS").Value = Trim(Mid(input_text, 91, 30))
                rs_PELCIF.Fields("PEL_ODARI").Value = Trim(Mid(input_text, 121, 4))
                rs_PELCIF.Fields("PEL_POLIS").Value = Trim(Mid(input_text, 125, 20))
                rs_PELCIF.Fields("PEL_PERIOX").Value = Trim(Mid(input_text, 145, 25))
                rs_PELCIF.Fields("PEL_TAXKO").Value = Trim(Mid(input_text, 170, 5))
                rs_PELCIF.Fields("PEL_AFM").Value = Trim(Mid(input_text, 175, 9))
                rs_PELCIF.Fields("PEL_ADT").Value = Trim(Mid(input_text, 184, 12))
                rs_PELCIF.Fields("PEL_DOY_ONOM").Value = Trim(Mid(input_text, 196, 20))
                rs_PELCIF.Fields("PEL_CODEPAG").Value = Trim(Mid(input_text, 216, 5))
                rs_PELCIF.Fields("PEL_THLEF").Value = Trim(Mid(input_text, 221, 25))
                rs_PELCIF.Fields("PEL_FAX").Value = Trim(Mid(input_text, 246, 25))
                rs_PELCIF.Fields("PEL_MOBILE").Value = Trim(Mid(input_text, 271, 25))
                rs_PELCIF.Fields("PEL_SYSTINON").Value = Trim(Mid(input_text, 296, 25))
                rs_PELCIF.Fields("PEL_SXOLIA").Value = Trim(Mid(input_text, 321, 200))


                ' After the 200-character comment block at 321, fields resume at 521; the last
                ' field ends at column 549.
                rs_PELCIF.Fields("PEL_HMGEN").Value = Trim(Mid(input_text, 521, 8))
                rs_PELCIF.Fields("PEL_OIK_KATAST").Value = Trim(Mid(input_text, 529, 1))
                rs_PELCIF.Fields("PEL_CODE_TEKN").Value = Trim(Mid(input_text, 530, 1))
                rs_PELCIF.Fields("PEL_FYLO").Value = Trim(Mid(input_text, 531, 1))
                rs_PELCIF.Fields("PEL_HM_ADEIAS").Value = Trim(Mid(input_text, 532, 8))
                rs_PELCIF.Fields("PEL_ARI_DIPLOM").Value = Trim(Mid(input_text, 540, 10))

                rs_PELCIF.Update()
            End If
        Loop
        FileClose(1)

        rs_PELCIF.Close()

        Catch
            FileClose(1)
            connSELTEVIO.RollbackTrans()
            Throw
        End Try
        connSELTEVIO.CommitTrans()

        If UCase(Dir$(My_License_Dir & Pelates_Ascii_Filename)) = UCase(Pelates_Ascii_Filename) Then
            ' The file is deleted only after the commit.
            Kill(My_License_Dir & Pelates_Ascii_Filename)
        End If

        'Here we process the file that needs to be processed
        If UCase(Dir$(My_License_Dir & PelatesB_Ascii_Filename)) <> UCase(PelatesB_Ascii_Filename) Then
            ' Without a vehicle file, only the customer stage has run and the method ends here.
            MessageBox.Show("Η εισαγωγή στοιχείων Πελατών ολοκληρώθηκε επιτυχώς!", "ΕΙΣΑΓΩΓΗ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            lblStatus.Text = ""
            Exit Sub
        End If

        ' A failure in this stage rolls back only PELCIFB, because the customer import has already
        ' been committed.
        connSELTEVIO.BeginTrans()
        Try
        With rs_PELCIF
            ' The recordset keeps the cursor and lock settings from the first stage.
            .Open("DELETE * FROM PELCIFB ")
            .Open("SELECT * FROM PELCIFB ORDER  BY PEL_CIF ASC")
        End With

        If UCase(Dir$(My_License_Dir & PelatesB_Ascii_Filename)) = UCase(PelatesB_Ascii_Filename) Then
            SetAttr(My_License_Dir & PelatesB_Ascii_Filename, vbNormal)
        End If
        FileOpen(1, My_License_Dir & PelatesB_Ascii_Filename, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do Until EOF(1)
            If Not EOF(1) Then
                Input(1, input_text)
            End If
            If Trim(input_text) <> "" Then
                rs_PELCIF.AddNew()

                ' The vehicle layout uses the same column scheme: the plate field starts at 9
                ' after the 8-character code, KYB at 9+12=21, and the last field ends at column
                ' 72.
                rs_PELCIF.Fields("PEL_CIF").Value = Trim(Mid(input_text, 1, 8))
                rs_PELCIF.Fields("PEL_ARITH_KYKL").Value = MAZEMA_STRING(Trim(Mid(input_text, 9, 12)))
                rs_PELCIF.Fields("PEL_KYB").Value = Trim(Mid(input_text, 21, 5))
                rs_PELCIF.Fields("PEL_IPPOI").Value = Trim(Mid(input_text, 26, 5))
                rs_PELCIF.Fields("PEL_THESEIS").Value = Trim(Mid(input_text, 31, 3))
                rs_PELCIF.Fields("PEL_MARKA").Value = Trim(Mid(input_text, 34, 18))
                rs_PELCIF.Fields("PEL_MODEL").Value = Trim(Mid(input_text, 52, 18))
                rs_PELCIF.Fields("PEL_XROMA").Value = Trim(Mid(input_text, 70, 3))
                rs_PELCIF.Update()
            End If
        Loop
        FileClose(1)

        rs_PELCIF.Close()

        Catch
            FileClose(1)
            connSELTEVIO.RollbackTrans()
            Throw
        End Try
        connSELTEVIO.CommitTrans()

        If UCase(Dir$(My_License_Dir & PelatesB_Ascii_Filename)) = UCase(PelatesB_Ascii_Filename) Then
            Kill(My_License_Dir & PelatesB_Ascii_Filename)
        End If

        MessageBox.Show("Η εισαγωγή στοιχείων Πελατών και Οχημάτων ολοκληρώθηκε επιτυχώς!", "ΕΙΣΑΓΩΓΗ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        lblStatus.Text = ""

        ' The form is reloaded from the refreshed tables only after both stages succeed.
        read_first()
        load_details()
        txt_PEL_CIF.Focus()
    End Sub


End Class
