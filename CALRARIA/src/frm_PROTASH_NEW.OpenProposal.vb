' Loads one stored record, keyed by PROT_ID and PROSF_ID, back into the form's controls when the
' open command is clicked. The handler shows a selection dialog, reads both keys from fixed
' positions in the shared varClipboard string, and then reuses a single ADO recordset for four
' queries in turn. The PROTMAS row fills the text boxes, checkboxes, radio buttons and combos.
' PROTKAL rows mark items in lvw_CAR_ASF_KALYPS and rebuild lvw_CAR_ASF_ANAL. PROTEKPEPI is read
' twice, split by its IS_EKPTOS and IS_EPIVAR flags, to mark the two matching lists, and each list
' is followed by its Arrange_ call; the recordset must be closed before every new Open, and the
' Finally block closes it on any exit.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports C1.Win.C1Input
Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole load in a fixed order: dialog, key parsing, header fields, KALYPS and ANAL
    ''' lists with their total rows, then the EKPTOS and EPIVAR lists, then the duplicate pass.
    ''' EventWasRaisedByLoadDetails stays True from just after the key check until the end. The two
    ''' exits are a blank varClipboard, which leaves the form untouched, and a missing header row,
    ''' which leaves only the two key labels changed.
    ''' </summary>
    Private Sub cmdOPEN_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdOPEN.Click


        Dim frm_TPROTASH__Access As frm_TPROTASH
        ' A new dialog instance is created on every click and disposed right after ShowDialog
        ' returns, so no state is carried in it between clicks.
        frm_TPROTASH__Access = New frm_TPROTASH

        Dim J As Short
        Dim rs_PRW As ADODB.Recordset
        ' The recordset is created before the Try so that the Finally block can always test its
        ' State, including after the early Exit Sub paths.
        rs_PRW = New ADODB.Recordset
        Try

        ' ShowDialog blocks until the dialog closes; only after that is varClipboard read below,
        ' so the keys it holds at that point decide what is loaded.
        frm_TPROTASH__Access.ShowDialog()
        frm_TPROTASH__Access.Dispose()


        ' When focus is on lvw_CAR_ASF_KALYPS, whose items are reset and re-marked further down,
        ' focus is moved to the BM_BATH combo before any loading starts.
        If Me.ActiveControl.Name = Me.lvw_CAR_ASF_KALYPS.Name Then cmb_CAR_ASF_BM_BATH.Focus()

        ' A blank or all-space varClipboard ends the handler here, before the flag is set or any
        ' query runs; the Finally block then finds the recordset closed and does nothing.
        If Trim(varClipboard) = "" Then Exit Sub
        EventWasRaisedByLoadDetails = True 'disable any invokations

        Dim epage_perigr As String


        Dim VPROT_ID As Integer, VPROSF_ID As Integer
        ' The keys sit in two fixed 8-character slots: characters 1-8 hold PROT_ID and 9-16 hold
        ' PROSF_ID. For example "      12      34" gives VPROT_ID = 12 and VPROSF_ID = 34. Each
        ' slot is trimmed and read as a decimal before conversion to Integer.
        VPROT_ID = CInt(CDec(Trim(Mid(varClipboard, 1, 8))))
        VPROSF_ID = CInt(CDec(Trim(Mid(varClipboard, 9, 8))))
        ' The key labels are set before the header query, so they show the chosen keys even when
        ' no header row is found.
        lblPROSFID.Text = VPROSF_ID.ToString.Trim
        lblPROTID.Text = VPROT_ID.ToString.Trim

        With rs_PRW
            ' A client-side cursor makes RecordCount valid later for the PROTKAL query. These
            ' settings and the connection stay on the object across Close and reopen, so the later
            ' queries reuse them.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = CALRARIA_MODULE.connPROTAS
            .CacheSize = 1
            .PageSize = 1


            ' The keys are concatenated into the SQL as plain integers. TOP 1 limits the header to
            ' at most one row, so only the first matching row is read.
            .Open("SELECT TOP 1 * FROM PROTMAS               WHERE  PROSF_ID= " & CStr(VPROSF_ID) & "  AND    PROT_ID = " & CStr(VPROT_ID) & "  ")
            'IF EMPTY RS EXIT SUB
            If .EOF Then
                ' With no header row, the recordset is closed and the flag cleared before leaving,
                ' so the Finally check sees it closed and other handlers are not left blocked.
                .Close()
                EventWasRaisedByLoadDetails = False
                Exit Sub
            End If


            'F1
            Me.txtARITHSYMV.MyText = .Fields("ARITH_SYMV").Value
            'F1
            Me.txt_PEL_CIF.MyText = .Fields("PEL_CIF").Value
            ' Each header column is copied straight into the control of the matching name; from
            ' here on all reads come from the single current row.
            Me.txt_PEL_EPON.MyText = .Fields("PEL_EPON").Value
            Me.txt_PEL_ONOM.MyText = .Fields("PEL_ONOM").Value
            Me.txt_PEL_PATRON.MyText = .Fields("PEL_PATRON").Value
            Me.txt_PEL_ODOS.MyText = .Fields("PEL_ODOS").Value
            Me.txt_PEL_ODARI.MyText = .Fields("PEL_ODARI").Value
            Me.txt_PEL_POLIS.MyText = .Fields("PEL_POLIS").Value
            Me.txt_PEL_PERIOX.MyText = .Fields("PEL_PERIOX").Value

            Me.txt_PEL_TAXKO.MyText = .Fields("PEL_TAXKO").Value
            Me.txt_PEL_AFM.MyText = .Fields("PEL_AFM").Value
            Me.txt_PEL_ADT.MyText = .Fields("PEL_ADT").Value

            Me.txt_PEL_DOY_ONOM.MyText = .Fields("PEL_DOY_ONOM").Value
            Me.txt_PEL_CODEPAG.MyText = .Fields("PEL_CODEPAG").Value

            lbl_EPAGE_PERIGR.Text = ""
            ' The code text just loaded is converted with CDec and passed to get_epage_perigr. The
            ' label is cleared first and then set from epage_perigr after the call; the same
            ' variable is reused for the three ODHG codes below.
            Call get_epage_perigr(CDec(Me.txt_PEL_CODEPAG.MyText), epage_perigr, 0)
            lbl_EPAGE_PERIGR.Text = epage_perigr

            Me.txt_PEL_THLEF.MyText = .Fields("PEL_THLEF").Value
            Me.txt_PEL_FAX.MyText = .Fields("PEL_FAX").Value
            Me.txt_PEL_MOBILE.MyText = .Fields("PEL_MOBILE").Value
            ' Every field whose name contains HM, like this one, goes through Stoc before display;
            ' the other text fields are assigned as stored.
            Me.txt_PEL_HMGEN.MyText = Stoc(.Fields("PEL_HMGEN").Value)
            ' The stored value is used directly as the combo's SelectedIndex, so the order of the
            ' combo's items must match the stored codes; a value outside the item range raises an
            ' error. The same holds for every SelectedIndex assignment from a field below.
            cmb_PEL_OIK_KATAST.SelectedIndex = .Fields("PEL_OIK_KATAST").Value

            cmb_PEL_CODE_TEKN.SelectedIndex = .Fields("PEL_CODE_TEKN").Value
            cmb_PEL_FYLO.SelectedIndex = .Fields("PEL_FYLO").Value
            Me.txt_PEL_HM_ADEIAS.MyText = Stoc(.Fields("PEL_HM_ADEIAS").Value)
            Me.txt_PEL_ARI_DIPLOM.MyText = .Fields("PEL_ARI_DIPLOM").Value

            'F4
            Me.chk_PEL_ODHG_IDIOS.Checked = .Fields("PEL_ODHG_IDIOS").Value
            Me.txt_ODHG1_EPON.MyText = .Fields("ODHG1_EPON").Value
            Me.txt_ODHG1_ONOM.MyText = .Fields("ODHG1_ONOM").Value
            Me.txt_ODHG1_PATRON.MyText = .Fields("ODHG1_PATRON").Value
            ' ODHG1, ODHG2 and ODHG3 each repeat the same pattern of names, Stoc dates,
            ' index-based combos and an epage description lookup on their own CODEPAG.
            Me.txt_ODHG1_HMGEN.MyText = Stoc(.Fields("ODHG1_HMGEN").Value)
            cmb_ODHG1_OIK_KATAST.SelectedIndex = .Fields("ODHG1_OIK_KATAST").Value

            Me.cmb_ODHG1_CODE_TEKN.SelectedIndex = .Fields("ODHG1_CODE_TEKN").Value
            Me.cmb_ODHG1_FYLO.SelectedIndex = .Fields("ODHG1_FYLO").Value
            Me.txt_ODHG1_HM_ADEIAS.MyText = Stoc(.Fields("ODHG1_HM_ADEIAS").Value)
            Me.txt_ODHG1_ARI_DIPLOM.MyText = .Fields("ODHG1_ARI_DIPLOM").Value
            Me.txt_ODHG1_CODEPAG.MyText = .Fields("ODHG1_CODEPAG").Value

            lbl_EPAGE_ODHG1_PERIGR.Text = ""
            ' The lookup for ODHG1 repeats the pattern used for PEL_CODEPAG, writing into
            ' lbl_EPAGE_ODHG1_PERIGR.
            Call get_epage_perigr(CDec(Me.txt_ODHG1_CODEPAG.MyText), epage_perigr, 0)
            lbl_EPAGE_ODHG1_PERIGR.Text = epage_perigr

            Me.txt_ODHG2_EPON.MyText = .Fields("ODHG2_EPON").Value
            Me.txt_ODHG2_ONOM.MyText = .Fields("ODHG2_ONOM").Value
            Me.txt_ODHG2_PATRON.MyText = .Fields("ODHG2_PATRON").Value
            Me.txt_ODHG2_HMGEN.MyText = Stoc(.Fields("ODHG2_HMGEN").Value)
            cmb_ODHG2_OIK_KATAST.SelectedIndex = .Fields("ODHG2_OIK_KATAST").Value

            Me.cmb_ODHG2_CODE_TEKN.SelectedIndex = .Fields("ODHG2_CODE_TEKN").Value
            Me.cmb_ODHG2_FYLO.SelectedIndex = .Fields("ODHG2_FYLO").Value
            Me.txt_ODHG2_HM_ADEIAS.MyText = Stoc(.Fields("ODHG2_HM_ADEIAS").Value)
            Me.txt_ODHG2_ARI_DIPLOM.MyText = .Fields("ODHG2_ARI_DIPLOM").Value
            Me.txt_ODHG2_CODEPAG.MyText = .Fields("ODHG2_CODEPAG").Value

            lbl_EPAGE_ODHG2_PERIGR.Text = ""
            Call get_epage_perigr(CDec(Me.txt_ODHG2_CODEPAG.MyText), epage_perigr, 0)
            lbl_EPAGE_ODHG2_PERIGR.Text = epage_perigr


            Me.txt_ODHG3_EPON.MyText = .Fields("ODHG3_EPON").Value
            Me.txt_ODHG3_ONOM.MyText = .Fields("ODHG3_ONOM").Value
            Me.txt_ODHG3_PATRON.MyText = .Fields("ODHG3_PATRON").Value
            Me.txt_ODHG3_HMGEN.MyText = Stoc(.Fields("ODHG3_HMGEN").Value)
            Me.cmb_ODHG3_OIK_KATAST.SelectedIndex = .Fields("ODHG3_OIK_KATAST").Value

            Me.cmb_ODHG3_CODE_TEKN.SelectedIndex = .Fields("ODHG3_CODE_TEKN").Value
            Me.cmb_ODHG3_FYLO.SelectedIndex = .Fields("ODHG3_FYLO").Value
            Me.txt_ODHG3_HM_ADEIAS.MyText = Stoc(.Fields("ODHG3_HM_ADEIAS").Value)
            Me.txt_ODHG3_ARI_DIPLOM.MyText = .Fields("ODHG3_ARI_DIPLOM").Value
            Me.txt_ODHG3_CODEPAG.MyText = .Fields("ODHG3_CODEPAG").Value


            lbl_EPAGE_ODHG3_PERIGR.Text = ""
            Call get_epage_perigr(CDec(Me.txt_ODHG3_CODEPAG.MyText), epage_perigr, 0)
            lbl_EPAGE_ODHG3_PERIGR.Text = epage_perigr
            'F4
            Me.rdb_CAR_ASF_ETHS.Checked = .Fields("CAR_MAS_ETHS").Value
            Me.rdb_CAR_ASF_EKSAM.Checked = .Fields("CAR_MAS_EKSAM").Value
            Me.rdb_CAR_ASF_TRIM.Checked = .Fields("CAR_MAS_TRIM").Value
            Me.rdb_CAR_ASF_USER_DIARK.Checked = .Fields("CAR_MAS_USER_DIARK").Value
            ' search for first match
            Dim index As Short
            ' BM_BATH items are whole numeric strings: each is trimmed and compared by value with
            ' the stored number, and the first equal item is selected. When none matches, the
            ' combo keeps whatever selection it already had.
            For index = 0 To cmb_CAR_ASF_BM_BATH.Items.Count - 1
                If CDec(Trim(CStr(cmb_CAR_ASF_BM_BATH.Items(index)))) = .Fields("CAR_MAS_BM_BATH").Value Then
                    cmb_CAR_ASF_BM_BATH.SelectedIndex = index
                    Exit For
                End If
            Next
            Me.txt_CAR_ASF_HM_ENARKS.MyText = Stoc(.Fields("CAR_MAS_HM_ENARKS").Value)
            Me.txt_CAR_ASF_HM_LHKS.MyText = Stoc(.Fields("CAR_MAS_HM_LHKS").Value)

            For index = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                ' EDRA items carry their code at a fixed position, characters 41 to 50. For
                ' example an item whose characters 41-50 read "        17" matches a stored value
                ' of 17.
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items(index)), 41, 10))) = .Fields("CAR_MAS_EDRA").Value Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = index
                    Exit For
                End If
            Next
            Me.txt_CAR_ASF_PROTO_ETOS.MyText = .Fields("CAR_MAS_PROTO_ETOS").Value


            For index = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                ' XRH_KEY items hold their code in characters 101 to 110, further right than in
                ' the other combos, and matching stops at the first equal item.
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(index)), 101, 10))) = .Fields("CAR_MAS_XRH_KEY").Value Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = index
                    Exit For
                End If
            Next
            Me.txt_CAR_ASF_IPPOI.MyText = .Fields("CAR_MAS_IPPOI").Value
            Me.txt_CAR_ASF_KYB.MyText = .Fields("CAR_MAS_KYB").Value
            Me.txt_CAR_ASF_THESEIS.MyText = .Fields("CAR_MAS_THESEIS").Value
            ' COMM_VALUE is assigned through MyValue rather than MyText, unlike the other text
            ' boxes filled here.
            Me.txt_CAR_ASF_COMM_VALUE.MyValue = .Fields("CAR_MAS_COMM_VALUE").Value
            Me.txt_CAR_ASF_ARITH_KYKL.MyText = .Fields("CAR_MAS_ARITH_KYKL").Value
            'F5
            Me.txt_CAR_ASF_MARKA.MyText = .Fields("CAR_MAS_MARKA").Value
            Me.txt_CAR_ASF_MODEL.MyText = .Fields("CAR_MAS_MODEL").Value
            For index = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
                ' XROMA uses the same 41-50 code slot as EDRA.
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_XROMA.Items(index)), 41, 10))) = .Fields("CAR_MAS_XROMA").Value Then
                    cmb_CAR_ASF_XROMA.SelectedIndex = index
                    Exit For
                End If
            Next

            Me.chk_CAR_ASF_ADASM.Checked = .Fields("CAR_MAS_ADASM").Value
            Me.chk_CAR_ASF_PAKET.Checked = .Fields("CAR_MAS_PAKET").Value
            ' The PAKET_KEY combo is shown and searched only when the PAKET flag is set; otherwise
            ' it is hidden and its selection is left unchanged.
            If Me.chk_CAR_ASF_PAKET.Checked = True Then
                Me.cmb_CAR_ASF_PAKET_KEY.Visible = True
                For index = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    ' PAKET_KEY codes occupy a five-character slot, characters 76 to 80.
                    If CDec(Trim(Mid(CStr(cmb_CAR_ASF_PAKET_KEY.Items(index)), 76, 5))) = .Fields("CAR_MAS_PAKET_KEY").Value Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = index
                        Exit For
                    End If
                Next
            Else
                Me.cmb_CAR_ASF_PAKET_KEY.Visible = False
            End If

            'F6
            lbl_CAR_ASF_OXHM_KATHARA.Text = number_format(.Fields("CAR_MAS_TOTAL_KATH").Value, 2, 11, 1)
            lbl_CAR_ASF_OXHM_OLIKA.Text = number_format(.Fields("CAR_MAS_TOTAL_OLIKA").Value, 2, 11, 1)

            ' These tmpTOTAL_ fields are not local to this handler; they keep the header totals
            ' after this recordset is closed so the seven total rows below can be built from them.
            tmpTOTAL_KATH = .Fields("CAR_MAS_TOTAL_KATH").Value
            tmpTOTAL_DIKEO = .Fields("CAR_MAS_TOTAL_DIKEO").Value
            tmpTOTAL_FKE_DEKA = .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value
            tmpTOTAL_FKE_EIKOSI = .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value
            tmpTOTAL_TEOAY = .Fields("CAR_MAS_TOTAL_TEO").Value
            tmpTOTAL_EPIKU = .Fields("CAR_MAS_TOTAL_EPIKU").Value
            tmpTOTAL_XARTO = .Fields("CAR_MAS_TOTAL_XARTO").Value
            tmpTOTAL_OLIKA = .Fields("CAR_MAS_TOTAL_OLIKA").Value


            For index = 0 To cmb_CAR_ASF_PRA_CIF.Items.Count - 1
                ' PRA_CIF items, like BM_BATH, are matched on their whole trimmed text.
                If CDec(Trim(CStr(cmb_CAR_ASF_PRA_CIF.Items(index)))) = .Fields("CAR_MAS_PRA_CIF").Value Then
                    cmb_CAR_ASF_PRA_CIF.SelectedIndex = index
                    Exit For
                End If
            Next

            lblPraOnom.Text = .Fields("CAR_MAS_PRA_EPON").Value

            Me.txt_CAR_ASF_PRA_SYNERGA.MyText = .Fields("CAR_MAS_PRA_SYNERGA").Value
            ' TODAYS_DATE is the last header field read; everything from here on comes from the
            ' other tables.
            Me.txt_TODAYS_DATE.MyText = Stoc(.Fields("TODAYS_DATE").Value)


        End With 'rs_PRW


        ' The header recordset must be closed before the same object can be opened on PROTKAL.
        rs_PRW.Close()
        With rs_PRW
            ' The ORDER BY makes the ANAL rows come out sorted by CAR_MASC_YPKAL, then by
            ' CAR_MASC_KALYPS.
            .Open("SELECT  * FROM PROTKAL                           WHERE  PROSF_ID= " & CStr(VPROSF_ID) & "         AND    PROT_ID = " & CStr(VPROT_ID) & "         ORDER  BY CAR_MASC_YPKAL ASC,CAR_MASC_KALYPS ASC ")

            ' Every KALYPS item is first reset to the "not in this record" state: columns 2-4
            ' blank, unchecked, red, Tag "2". Items that the loop below matches get overwritten,
            ' so only unmatched ones keep this state.
            For J = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                lvw_CAR_ASF_KALYPS.Items.Item(J).SubItems(2).Text = ""
                lvw_CAR_ASF_KALYPS.Items.Item(J).SubItems(3).Text = ""
                lvw_CAR_ASF_KALYPS.Items.Item(J).SubItems(4).Text = ""
                lvw_CAR_ASF_KALYPS.Items.Item(J).Checked = False
                lvw_CAR_ASF_KALYPS.Items.Item(J).ForeColor = System.Drawing.Color.Red
                lvw_CAR_ASF_KALYPS.Items(J).Tag = "2"
            Next J

            ' The label shows the number of PROTKAL rows, which relies on the client-side cursor
            ' set earlier; it can differ from the number of checked items if a code has no list
            ' item.
            Me.lbl_CAR_ASF_PLHTH_KALYPS.Text = CStr(rs_PRW.RecordCount)

            ' ANAL is rebuilt from scratch on each load, so rows from an earlier record do not
            ' remain.
            lvw_CAR_ASF_ANAL.Items.Clear()
            'Select kalypseis which belong to the arithmo symvashs
            Do While Not .EOF

                For J = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    ' Each PROTKAL row is compared with every KALYPS item by numeric code; there
                    ' is no Exit For, so if two items shared a code, both would be marked.
                    If CDec(lvw_CAR_ASF_KALYPS.Items.Item(J).Text) = .Fields("CAR_MASC_KALYPS").Value Then

                        lvw_CAR_ASF_KALYPS.Items.Item(J).Checked = True
                        lvw_CAR_ASF_KALYPS.Items.Item(J).ForeColor = System.Drawing.Color.Green

                        ' A matched ANAL row gets eight columns in this order: code, description
                        ' from the KALYPS item's column 1, KEFAL, APALAG, EKPTOS, EPIVAR,
                        ' KATH_ASF, and PAKET. The total rows below depend on this column order.
                        lvw_CAR_ASF_ANAL.Items.Add(.Fields("CAR_MASC_KALYPS").Value)
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items.Item(J).SubItems(1).Text)

                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_KEFAL").Value, 0, 10, 1))
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_APALAG").Value, 0, 10, 1))

                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_EKPTOS").Value, 2, 7, 1))
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_EPIVAR").Value, 2, 7, 1))
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_KATH_ASF").Value, 2, 11, 1))

                        lvw_CAR_ASF_KALYPS.Items.Item(J).SubItems(2).Text = number_format(.Fields("CAR_MASC_KEFAL").Value, 0, 10, 1)
                        lvw_CAR_ASF_KALYPS.Items.Item(J).SubItems(3).Text = number_format(.Fields("CAR_MASC_KATH_ASF").Value, 2, 11, 1)
                        ' A PAKET value of 0 is shown as a single space in KALYPS and as an empty
                        ' string in ANAL; any other value is shown as stored in both.
                        If .Fields("CAR_MASC_PAKET").Value = 0 Then
                            lvw_CAR_ASF_KALYPS.Items.Item(J).SubItems(4).Text = CStr(" ")
                            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
                        Else
                            lvw_CAR_ASF_KALYPS.Items.Item(J).SubItems(4).Text = .Fields("CAR_MASC_PAKET").Value
                            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.Fields("CAR_MASC_PAKET").Value)
                        End If

                        ' Matched items swap the default Tag "2" for the row's YPKAL value, and
                        ' the ANAL row carries the same Tag.
                        lvw_CAR_ASF_KALYPS.Items(J).Tag = .Fields("CAR_MASC_YPKAL").Value
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).Tag = .Fields("CAR_MASC_YPKAL").Value

                    End If
                Next J

                .MoveNext()
            Loop


            ' Seven total rows follow, one per tmpTOTAL_ field, all red. Each has a blank code and
            ' four blank columns, so the caption lands in column 5 (the EPIVAR column) and the
            ' amount in column 6, under KATH_ASF.
            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")

            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΚΑΘΑΡΑ:")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_KATH, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")

            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΔΙΚΑΙΩΜΑ:")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_DIKEO, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 10%:")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_DEKA, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 20%:")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_EIKOSI, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("Τ.Ε.Ο.:")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_TEOAY, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΕΠΙΚΟΥΡΙΚΟ:")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_EPIKU, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΧΑΡΤΟΣΗΜΟ:")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_XARTO, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_CAR_ASF_ANAL.Items.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΟΛΙΚΑ:")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_OLIKA, 2, 10, 1))
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red


            ' Arrange_Kalypseis runs only after the list marks, Tags and ANAL rows are all in
            ' place.
            Call Arrange_Kalypseis()
        End With 'rs_PRW


        'EKPTOSEIS
        rs_PRW.Close()
        With rs_PRW

            ' Discount-type rows come from PROTEKPEPI filtered by CAR_MASB_IS_EKPTOS; the EPIVAR
            ' block below reads the same table with the other flag.
            .Open("SELECT  * FROM PROTEKPEPI                 WHERE  PROSF_ID= " & CStr(VPROSF_ID) & "  AND    PROT_ID = " & CStr(VPROT_ID) & "  AND    CAR_MASB_IS_EKPTOS  = TRUE         ")

            ' Only the Checked state and color are reset here; columns 2 and 3 are written only
            ' for items that match a row.
            For J = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                lvw_CAR_ASF_EKPTOS.Items.Item(J).Checked = False
                lvw_CAR_ASF_EKPTOS.Items.Item(J).ForeColor = System.Drawing.Color.Red
            Next J


            Do While Not .EOF

                For J = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                    ' Items are matched by their numeric text against CAR_MASB_EKP_EPI; a match
                    ' fills the percentage in column 2 and the amount in column 3, then marks the
                    ' item green and checked.
                    If CDec(lvw_CAR_ASF_EKPTOS.Items.Item(J).Text) = .Fields("CAR_MASB_EKP_EPI").Value Then

                        lvw_CAR_ASF_EKPTOS.Items.Item(J).SubItems(2).Text = number_format(.Fields("CAR_MASB_POSOSTO").Value, 2, 7, 1)
                        lvw_CAR_ASF_EKPTOS.Items.Item(J).SubItems(3).Text = number_format(.Fields("CAR_MASB_POSO").Value, 0, 10, 1)

                        lvw_CAR_ASF_EKPTOS.Items.Item(J).Checked = True
                        lvw_CAR_ASF_EKPTOS.Items.Item(J).ForeColor = System.Drawing.Color.Green
                    End If
                Next J
                .MoveNext()
            Loop
            ' Arrange_Ekptoseis runs after all EKPTOS rows have been applied.
            Call Arrange_Ekptoseis()
        End With 'rs_PRW
        'EPIVARINSEIS
        rs_PRW.Close()
        With rs_PRW
            ' Same pattern as the EKPTOS block, using the IS_EPIVAR flag and lvw_CAR_ASF_EPIVAR.
            .Open("SELECT  * FROM PROTEKPEPI                 WHERE  PROSF_ID= " & CStr(VPROSF_ID) & "  AND    PROT_ID = " & CStr(VPROT_ID) & "  AND    CAR_MASB_IS_EPIVAR  = TRUE         ")


            For J = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                lvw_CAR_ASF_EPIVAR.Items.Item(J).Checked = False
                lvw_CAR_ASF_EPIVAR.Items.Item(J).ForeColor = System.Drawing.Color.Red
            Next J


            Do While Not .EOF

                For J = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                    ' Matching and the column layout follow the EKPTOS loop exactly: percentage in
                    ' column 2, amount in column 3.
                    If CDec(lvw_CAR_ASF_EPIVAR.Items.Item(J).Text) = .Fields("CAR_MASB_EKP_EPI").Value Then

                        lvw_CAR_ASF_EPIVAR.Items.Item(J).SubItems(2).Text = number_format(.Fields("CAR_MASB_POSOSTO").Value, 2, 7, 1)
                        lvw_CAR_ASF_EPIVAR.Items.Item(J).SubItems(3).Text = number_format(.Fields("CAR_MASB_POSO").Value, 0, 10, 1)

                        lvw_CAR_ASF_EPIVAR.Items.Item(J).Checked = True
                        lvw_CAR_ASF_EPIVAR.Items.Item(J).ForeColor = System.Drawing.Color.Green
                    End If
                Next J
                .MoveNext()
            Loop
            ' Arrange_Epivarinseis runs after all EPIVAR rows have been applied; the duplicate
            ' pass that follows needs all three lists loaded.
            Call Arrange_Epivarinseis()
        End With 'rs_PRW

        'SELECT DUPLICATE KALYPSEIS ΑΝΑΛ ΚΑΛΥΨΗΣ
        'ELIMINATES DUPLICATE KALYPSEIS ΕΞΑΙΡΕΣΗ ΚΑΛΥΨΕΩΝ
        Call Eliminate_Duplicate_Kalypseis()

        ' This is reset only after all loading steps are done. The early exit on an empty header
        ' resets it before leaving.
        EventWasRaisedByLoadDetails = False
        ' Clearing the keys means a later click whose dialog leaves varClipboard blank exits at
        ' the blank check instead of reloading this record.
        varClipboard = ""

        Finally
            ' Close is called only when the recordset is still open, because the EOF exit has
            ' already closed it and the blank-key exit never opened it; closing an already closed
            ' ADO recordset raises an error.
            If rs_PRW.State <> ADODB.ObjectStateEnum.adStateClosed Then rs_PRW.Close()
        End Try
    End Sub
End Class
