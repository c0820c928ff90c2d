' Reloads a saved record into this form once a picker dialog closes. It reads two numeric keys
' from the shared varClipboard string and runs four queries in a fixed order on one reused
' recordset: the header row from PROTMAS, then coverages from PROTKAL, then discounts and then
' surcharges from PROTEKPEPI. Their values go into the vehicle fields, the combo boxes and the
' coverage, discount and surcharge list views. Each matched coverage also adds a detail row to
' lvw_CAR_ASF_ANAL, which ends with seven red summary rows built from the tmpTOTAL_ values taken
' from the header. EventWasRaisedByLoadDetails stays True from the first read of the keys until
' either the not-found exit or the normal end.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Opens the picker modally, then fills every section of the form from the record whose keys
    ''' the picker left in varClipboard, running each query only after the previous one is closed.
    ''' </summary>
    Private Sub cmdOPEN_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdOPEN.Click

        Dim frm_TSYNTOMH_NEW_INST As New frm_TSYNTOMH_NEW
        Dim j As Short
        Dim rsLocked As New ADODB.Recordset
        Dim SQLstring As String

        ' The dialog is modal, so varClipboard is read only after it has closed and been disposed;
        ' the load depends only on the value left there at that point.
        frm_TSYNTOMH_NEW_INST.ShowDialog()
        frm_TSYNTOMH_NEW_INST.Dispose()

        ' Focus moves off the coverage list before its rows are reset and rewritten further down.
        If Me.ActiveControl.Name = Me.lvw_CAR_ASF_KALYPS.Name Then
            Me.cmb_CAR_ASF_BM_BATH.Focus()
        End If


        ' UPWRSI VARIABLE

        Dim IDclipboardN As Integer
        ' Both keys are filled from varClipboard and then joined into every WHERE clause below.
        Dim IDclipboardS As Integer

        ' A blank or all-space clipboard means there is nothing to load, so the method exits
        ' before the flag is set and before any control changes.
        If VB.Trim(varClipboard) = "" Then Exit Sub

        ' Marks that the control changes which follow come from this load; both later exits set it
        ' back to False.
        EventWasRaisedByLoadDetails = True
        ' ALLIWS TA PANTA TA SERNIS ME OTI XREIAZOMAI
        ' *********

        IDclipboardN = CInt(CDec(VB.Trim(VB.Mid(varClipboard, 1, 8))))
        ' The clipboard holds two fixed-width fields: characters 1-8 give IDclipboardN (compared
        ' with PROT_ID) and characters 9-16 give IDclipboardS (compared with PROSF_ID). For
        ' example "      12      34" gives N = 12 and S = 34. Each field is trimmed, read as
        ' Decimal and rounded by CInt, so a non-numeric field throws.
        IDclipboardS = CInt(CDec(VB.Trim(VB.Mid(varClipboard, 9, 8))))

        lblPROSFID.Text = IDclipboardS.ToString.Trim

        ' A client-side cursor lets RecordCount be read right after Open, which the coverage count
        ' needs; this one recordset is reused for all four queries, with Close before each new
        ' Open.
        With rsLocked
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' TOP 1 with both keys fetches the single header row; the queries that follow filter
            ' on the same pair.
            SQLstring = "SELECT TOP 1 * FROM PROTMAS               " & _
                        "WHERE  PROSF_ID= " & IDclipboardS & "  " & _
                        "AND    PROT_ID = " & IDclipboardN & "  "

            .Open(SQLstring)
            ' With no header row the recordset is closed and both the flag and the clipboard are
            ' cleared, leaving every control as it was.
            If .EOF Then
                .Close()
                EventWasRaisedByLoadDetails = False
                varClipboard = ""
                Exit Sub
            End If
            ' DILOSI ΠΕΔΙΑ ΟΧΗΜΑΤΟΣ
            ' ***************************************
            rdb_CAR_ASF_ETHS.Checked = CBool(.Fields("CAR_MAS_ETHS").Value)
            rdb_CAR_ASF_EKSAM.Checked = CBool(.Fields("CAR_MAS_EKSAM").Value)

            txt_CAR_ASF_HM_ADEIAS.MyText = STOC(.Fields("PEL_HM_ADEIAS").Value)
            txt_CAR_ASF_HM_GENN.MyText = STOC(.Fields("PEL_HMGEN").Value)


            ' Selects the first item whose whole trimmed text equals the stored value as a number.
            ' Every item must parse as a Decimal. If no item matches, SelectedIndex keeps its
            ' earlier value.
            For j = 0 To cmb_CAR_ASF_BM_BATH.Items.Count - 1
                If CDec(VB.Trim(cmb_CAR_ASF_BM_BATH.Items(j))) = .Fields("CAR_MAS_BM_BATH").Value Then
                    cmb_CAR_ASF_BM_BATH.SelectedIndex = j
                    Exit For
                End If
            Next j

            txt_CAR_ASF_HM_ENARKS.MyText = STOC(.Fields("CAR_MAS_HM_ENARKS").Value)
            txt_CAR_ASF_HM_LHKS.MyText = STOC(.Fields("CAR_MAS_HM_LHKS").Value)


            ' Items are fixed-width text with the numeric code in characters 41-50; the first item
            ' whose code equals CAR_MAS_EDRA is selected.
            For j = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                If CDec(VB.Trim(VB.Mid(cmb_CAR_ASF_EDRA.Items(j), 41, 10))) = .Fields("CAR_MAS_EDRA").Value Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = j
                    Exit For
                End If
            Next j

            txt_CAR_ASF_PROTO_ETOS.MyText = .Fields("CAR_MAS_PROTO_ETOS").Value

            For j = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                ' Here the code sits further along the item text, in characters 101-110.
                If CDec(VB.Trim(VB.Mid(cmb_CAR_ASF_XRH_KEY.Items(j), 101, 10))) = .Fields("CAR_MAS_XRH_KEY").Value Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = j
                    Exit For
                End If
            Next j

            txt_CAR_ASF_IPPOI.MyText = .Fields("CAR_MAS_IPPOI").Value
            txt_CAR_ASF_KYB.MyText = .Fields("CAR_MAS_KYB").Value
            txt_CAR_ASF_THESEIS.MyText = .Fields("CAR_MAS_THESEIS").Value
            txt_CAR_ASF_COMM_VALUE.MyValue = .Fields("CAR_MAS_COMM_VALUE").Value
            txt_CAR_ASF_ARITH_KYKL.MyText = .Fields("CAR_MAS_ARITH_KYKL").Value
            txt_CAR_ASF_MARKA.MyText = .Fields("CAR_MAS_MARKA").Value
            txt_CAR_ASF_MODEL.MyText = .Fields("CAR_MAS_MODEL").Value
            ' Same fixed-width match as the other combos, with the code in characters 41-50.
            For j = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
                If CDec(VB.Trim(VB.Mid(cmb_CAR_ASF_XROMA.Items(j), 41, 10))) = .Fields("CAR_MAS_XROMA").Value Then
                    cmb_CAR_ASF_XROMA.SelectedIndex = j
                    Exit For
                End If
            Next j

            chk_CAR_ASF_ADASM.Checked = CBool(.Fields("CAR_MAS_ADASM").Value)
            chk_CAR_ASF_PAKET.Checked = CBool(.Fields("CAR_MAS_PAKET").Value)

            ' The package combo is shown and matched only when the package box is ticked;
            ' otherwise it is hidden and its selection is left as it was.
            If chk_CAR_ASF_PAKET.Checked = True Then

                cmb_CAR_ASF_PAKET_KEY.Visible = True

                For j = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    ' Package keys take only five characters, 76-80 of the item text.
                    If CDec(VB.Trim(VB.Mid(cmb_CAR_ASF_PAKET_KEY.Items(j), 76, 5))) = .Fields("CAR_MAS_PAKET_KEY").Value Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = j
                        Exit For
                    End If
                Next j

            Else

                cmb_CAR_ASF_PAKET_KEY.Visible = False

            End If

            ' Only the net and overall totals appear as labels here; the other totals appear only
            ' in the summary rows further down.
            lbl_CAR_ASF_OXHM_KATHARA.Text = number_format(.Fields("CAR_MAS_TOTAL_KATH").Value, 2, 11, 1)
            lbl_CAR_ASF_OXHM_OLIKA.Text = number_format(.Fields("CAR_MAS_TOTAL_OLIKA").Value, 2, 11, 1)

            ' The totals must be copied now, because the recordset is closed and reopened for the
            ' coverage query before the summary rows are built from these values.
            tmpTOTAL_KATH = .Fields("CAR_MAS_TOTAL_KATH").Value
            tmpTOTAL_DIKEO = .Fields("CAR_MAS_TOTAL_DIKEO").Value
            tmpTOTAL_FKE_DEKA = .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value
            tmpTOTAL_FKE_EIKOSI = .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value
            tmpTOTAL_TEOAY = .Fields("CAR_MAS_TOTAL_TEO").Value
            tmpTOTAL_EPIKU = .Fields("CAR_MAS_TOTAL_EPIKU").Value
            tmpTOTAL_XARTO = .Fields("CAR_MAS_TOTAL_XARTO").Value
            tmpTOTAL_OLIKA = .Fields("CAR_MAS_TOTAL_OLIKA").Value

            txt_TODAYS_DATE.MyText = STOC(.Fields("TODAYS_DATE").Value)

            ' END DILOSI ΠΕΔΙΑ ΟΧΗΜΑΤΟΣ
            ' ***************************************


            ' DILOSI ΠΕΔΙΑ ΚΑΛΥΨΕΩΝ
            ' ***************************************

            .Close()
            ' Rows come ordered by CAR_MASC_YPKAL and then CAR_MASC_KALYPS, so the detail rows of
            ' lvw_CAR_ASF_ANAL are added in that order.
            SQLstring = "SELECT  * FROM PROTKAL                           " & _
                        "WHERE  PROSF_ID= " & IDclipboardS & _
                        "         AND    PROT_ID = " & IDclipboardN & _
                        "         ORDER  BY CAR_MASC_YPKAL ASC,CAR_MASC_KALYPS ASC "

            .Open(SQLstring)

            ' Every coverage row is first reset to blank cells 2-4, unchecked, red and Tag "2", so
            ' rows the record lacks show as not chosen.
            For j = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                ' pernei ta colums 3 kai 4 krataei ta 1 kai 2 kai balei aristera sto 1 ta stoixeia
                lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems.Item(2).Text = ""
                lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems.Item(3).Text = ""
                lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems.Item(4).Text = ""

                lvw_CAR_ASF_KALYPS.Items.Item(j).Checked = False
                lvw_CAR_ASF_KALYPS.Items.Item(j).ForeColor = System.Drawing.Color.Red
                ' Matched rows later replace this Tag with their CAR_MASC_YPKAL value, so a Tag of
                ' "2" remains only on rows the record did not match.
                lvw_CAR_ASF_KALYPS.Items.Item(j).Tag = "2"
            Next j


            ' RecordCount counts every PROTKAL row fetched, including any whose code matches no
            ' row in the list.
            lbl_CAR_ASF_PLHTH_KALYPS.Text = .RecordCount

            ' The detail list is rebuilt from nothing on each load; its summary rows are added
            ' again after the loop.
            lvw_CAR_ASF_ANAL.Items.Clear()

            While Not .EOF

                For j = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    ' Each row's Text must parse as a Decimal. There is no Exit For, so every list
                    ' row carrying the code is marked and each one adds its own detail row.
                    If CDec(lvw_CAR_ASF_KALYPS.Items.Item(j).Text) = .Fields("CAR_MASC_KALYPS").Value Then

                        lvw_CAR_ASF_KALYPS.Items.Item(j).Checked = True
                        lvw_CAR_ASF_KALYPS.Items.Item(j).ForeColor = System.Drawing.Color.Green

                        ' Each detail row has eight columns: 0 code, 1 name taken from the
                        ' coverage row, 2 KEFAL, 3 APALAG, 4 EKPTOS, 5 EPIVAR, 6 KATH_ASF and 7
                        ' PAKET.
                        lvw_CAR_ASF_ANAL.Items.Add(.Fields("CAR_MASC_KALYPS").Value)
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems.Item(1).Text)
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_KEFAL").Value, 0, 10, 1))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_APALAG").Value, 0, 10, 1))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_EKPTOS").Value, 2, 7, 1))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_EPIVAR").Value, 2, 7, 1))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_KATH_ASF").Value, 2, 11, 1))


                        ' Αποτύπωση πεδίων στις στήλες 3 & 4
                        ' Αποθηκεύω και το χιλιοστό , για να έχω τιμή «κατάλληλη» για υπολογισμούς , αλλά εμφανίζω μέχρι το εκατοστό.
                        lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems.Item(2).Text = number_format(.Fields("CAR_MASC_KEFAL").Value, 0, 10, 1)
                        ' Cells 2 and 3 of the coverage row repeat the detail row's KEFAL and
                        ' KATH_ASF text, formatted the same way.
                        lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems.Item(3).Text = number_format(.Fields("CAR_MASC_KATH_ASF").Value, 2, 11, 1)


                        ' Εάν υπάρχει καλυψη με τσέκ 2 & 12 , αποτυπώνω " " στην τροποποίηση υποστήριξης
                        'Εάν δεν υπάρχει καλυψη με τσέκ 2 & 12 , αποτυπώνω το « περιεχόμενο του πεδίου CAR_MASC_PAKET » στην τροποποίηση υποστήριξης
                        ' Συμπέρασμα :Αποτελεί άμεση συνέπεια της επιλογής των 2 & 12 στο αρχείο ΚΑΛΥΨΗ για την παθητική / αδρανοποίηση της λειτουργίας που αποτυπώνει από 
                        ' MODELA 2013 στο MODELO2014 το περιεχόμενο του πεδίου CAR_MASC_PAKET στην τροποποίηση υποστήριξης

                        If .Fields("CAR_MASC_PAKET").Value = 0 Then
                            ' A PAKET value of 0 writes a single space into the coverage cell but
                            ' an empty string into the detail column.
                            lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems.Item(4).Text = " "
                            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")

                        Else
                            lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems.Item(4).Text = .Fields("CAR_MASC_PAKET").Value
                            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.Fields("CAR_MASC_PAKET").Value)

                        End If
                        '------------------------------------------------------------------------------------------------------------

                        lvw_CAR_ASF_KALYPS.Items.Item(j).Tag = .Fields("CAR_MASC_YPKAL").Value
                        ' Both rows get the same Tag from CAR_MASC_YPKAL, which links the coverage
                        ' row to its detail row.
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).Tag = .Fields("CAR_MASC_YPKAL").Value

                    End If
                Next j

                ' The inner loop finishes before the next coverage record is read, so each record
                ' is compared against the whole list.
                .MoveNext()

            End While

            ' ANAL
            lvw_CAR_ASF_ANAL.Items.Add("")

            ' A summary row has the same eight columns: columns 0-4 are blank, column 5 holds the
            ' label, column 6 the amount (under the KATH_ASF column of the detail rows) and column
            ' 7 is blank.
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΚΑΘΑΡΑ:")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_KATH, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red


            ' The six summary rows that follow use the same layout, each showing one tmpTOTAL_
            ' value in red.
            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΔΙΚΑΙΩΜΑ:")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_DIKEO, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red


            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 10%:")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_DEKA, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 20%:")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_EIKOSI, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red


            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("Τ.Ε.Ο.:")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_TEOAY, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red


            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΕΠΙΚΟΥΡΙΚΟ:")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_EPIKU, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red


            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΧΑΡΤΟΣΗΜΟ:")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_XARTO, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red


            ' The overall total closes the summary block; Arrange_Kalypseis is called only after
            ' all seven summary rows exist.
            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΟΛΙΚΑ:")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_OLIKA, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            'Sorting
            Call Arrange_Kalypseis()

            ' The discount rows come from PROTEKPEPI, limited to rows flagged CAR_MASB_IS_EKPTOS,
            ' and are matched to list rows on CAR_MASB_EKP_EPI.
            .Close()
            SQLstring = "SELECT  * FROM PROTEKPEPI                 " & _
                        "WHERE  PROSF_ID= " & IDclipboardS & _
                        "  AND    PROT_ID = " & IDclipboardN & _
                        "  AND    CAR_MASB_IS_EKPTOS  = TRUE         "
            .Open(SQLstring)


            ' Only check state and colour are reset here; unchecking a row raises ItemCheck, which
            ' puts back its default percentage and amount. Matched rows then get their percentage
            ' in cell 2 and their amount in cell 3.
            For j = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1

                lvw_CAR_ASF_EKPTOS.Items.Item(j).Checked = False
                lvw_CAR_ASF_EKPTOS.Items.Item(j).ForeColor = System.Drawing.Color.Red
            Next j

            While Not .EOF

                For j = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1

                    ' Every list row whose Text equals the record's code is filled; the Text must
                    ' parse as a Decimal.
                    If CDec(lvw_CAR_ASF_EKPTOS.Items.Item(j).Text) = .Fields("CAR_MASB_EKP_EPI").Value Then

                        lvw_CAR_ASF_EKPTOS.Items.Item(j).SubItems.Item(2).Text = number_format((.Fields("CAR_MASB_POSOSTO").Value), 2, 7, 1)
                        lvw_CAR_ASF_EKPTOS.Items.Item(j).SubItems.Item(3).Text = number_format(.Fields("CAR_MASB_POSO").Value, 0, 10, 1)

                        lvw_CAR_ASF_EKPTOS.Items.Item(j).Checked = True
                        lvw_CAR_ASF_EKPTOS.Items.Item(j).ForeColor = System.Drawing.Color.Green

                    End If
                Next j
                ' Each discount record is compared against every list row before moving on.
                .MoveNext()
            End While

            'Sorting
            Call Arrange_Ekptoseis()


            ' Surcharges reuse the same table and matching as discounts but filter on
            ' CAR_MASB_IS_EPIVAR.
            .Close()
            SQLstring = "SELECT  * FROM PROTEKPEPI                 " & _
                        "WHERE  PROSF_ID= " & IDclipboardS & _
                        "  AND    PROT_ID = " & IDclipboardN & _
                        "  AND    CAR_MASB_IS_EPIVAR  = TRUE         "
            .Open(SQLstring)

            ' Only check state and colour are reset here, so unmatched rows show as unchecked and
            ' red.
            For j = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                lvw_CAR_ASF_EPIVAR.Items.Item(j).Checked = False
                lvw_CAR_ASF_EPIVAR.Items.Item(j).ForeColor = System.Drawing.Color.Red
            Next j

            While Not .EOF

                For j = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1

                    If CDec(lvw_CAR_ASF_EPIVAR.Items.Item(j).Text) = .Fields("CAR_MASB_EKP_EPI").Value Then

                        ' Cell 2 gets the percentage with two decimals and cell 3 the amount with
                        ' none, the same formats used for discounts.
                        lvw_CAR_ASF_EPIVAR.Items.Item(j).SubItems.Item(2).Text = number_format((.Fields("CAR_MASB_POSOSTO").Value), 2, 7, 1)
                        lvw_CAR_ASF_EPIVAR.Items.Item(j).SubItems.Item(3).Text = number_format(.Fields("CAR_MASB_POSO").Value, 0, 10, 1)

                        lvw_CAR_ASF_EPIVAR.Items.Item(j).Checked = True
                        lvw_CAR_ASF_EPIVAR.Items.Item(j).ForeColor = System.Drawing.Color.Green

                    End If
                Next j
                .MoveNext()
            End While

            'Sorting
            Call Arrange_Epivarinseis()


        End With

        ' Runs once all three lists and the detail list have been filled and sorted.
        Call Eliminate_Duplicate_Kalypseis()


        ' Cleared only here and in the not-found exit; clearing varClipboard as well means a later
        ' call with no new pick exits at the blank check.
        EventWasRaisedByLoadDetails = False
        varClipboard = ""

    End Sub

End Class
