' Loads a saved proposal back into this form when the Open command is clicked. After a modal
' selection dialog closes, the handler reads two fixed-width IDs from the shared varClipboard
' string. It then reuses one ADO recordset for four queries: the PROTMAS header row fills the
' customer and vehicle controls, PROTKAL rows tick the coverage list and build the analysis list
' with its totals footer, and two PROTEKPEPI queries tick discounts and surcharges. The shared
' EventWasRaisedByLoadDetails flag is True while controls are being filled, and both it and
' varClipboard are reset on each normal exit after the clipboard check. Each Arrange_* call runs
' only after its own list is filled, and Eliminate_Duplicate_Kalypseis runs last.
Option Strict Off
Option Explicit On
Imports ADODB

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    Private Sub cmdOPEN_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdOPEN.Click
        Dim i As Short
        Dim rs As New ADODB.Recordset

        Dim LOADED_EPAGE_PERIGR As String

        Dim LOADED_PROSF_ID As Integer
        Dim LOADED_PROT_ID As Integer

        Dim dlg_TPROTASH As frm_TPROTASH
        dlg_TPROTASH = New frm_TPROTASH
        ' ShowDialog blocks until the dialog closes, so varClipboard is read only after the user
        ' has finished there; the form is disposed explicitly because a modal form is not disposed
        ' on close.
        dlg_TPROTASH.ShowDialog()
        dlg_TPROTASH.Dispose()

        ' Focus is moved off the coverage list before its items are rewritten below.
        If Me.ActiveControl.Name = lvw_CAR_ASF_KALYPS.Name Then
            cmb_CAR_ASF_BM_BATH.Focus()
        End If

        ' A blank clipboard means no proposal was picked, so the handler leaves every control
        ' untouched; this is the only exit that also leaves the flag unset.
        If Trim(varClipboard) = "" Then
            Exit Sub
        End If

        ' Set before any control changes and cleared again both on the not-found exit and at the
        ' end of the handler.
        EventWasRaisedByLoadDetails = True

        ' The clipboard is read as two 8-character slices, with PROT_ID first and PROSF_ID second.
        ' For example, "     123      45" gives PROT_ID 123 and PROSF_ID 45. If a slice is not
        ' numeric, CDec throws.
        LOADED_PROT_ID = CDec(Trim(Mid(varClipboard, 1, 8)))
        LOADED_PROSF_ID = CDec(Trim(Mid(varClipboard, 9, 8)))

        ' These labels are updated before the header row is looked up, so they show the requested
        ' IDs even when no row is found.
        lblPROSFID.Text = LOADED_PROSF_ID.ToString.Trim
        lblPROTID.Text = LOADED_PROT_ID.ToString.Trim

        With rs
            ' A client-side cursor makes RecordCount return the real row count used at the
            ' coverage step. The same recordset object is opened four times, so each Open must
            ' follow a Close.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' Both keys are integers joined straight into the SQL, so no quoting is needed. TOP 1
            ' keeps at most one header row.
            .Open("SELECT TOP 1 * FROM PROTMAS               WHERE  PROSF_ID= " & LOADED_PROSF_ID & "  AND    PROT_ID = " & LOADED_PROT_ID & "  ")
            ' With no header row, the recordset is closed and the flag and clipboard are reset.
            ' Only the two ID labels have changed at this point.
            If .EOF = True Then
                .Close()
                EventWasRaisedByLoadDetails = False
                varClipboard = ""
                Exit Sub
            End If

            txtARITHSYMV.MyText = .Fields("ARITH_SYMV").Value
            txt_PEL_CIF.MyText = .Fields("PEL_CIF").Value
            txt_PEL_EPON.MyText = .Fields("PEL_EPON").Value
            txt_PEL_ONOM.MyText = .Fields("PEL_ONOM").Value
            txt_PEL_PATRON.MyText = .Fields("PEL_PATRON").Value
            txt_PEL_ODOS.MyText = .Fields("PEL_ODOS").Value
            txt_PEL_ODARI.MyText = .Fields("PEL_ODARI").Value
            txt_PEL_POLIS.MyText = .Fields("PEL_POLIS").Value
            txt_PEL_PERIOX.MyText = .Fields("PEL_PERIOX").Value
            txt_PEL_TAXKO.MyText = .Fields("PEL_TAXKO").Value
            txt_PEL_AFM.MyText = .Fields("PEL_AFM").Value
            txt_PEL_ADT.MyText = .Fields("PEL_ADT").Value
            txt_PEL_DOY_ONOM.MyText = .Fields("PEL_DOY_ONOM").Value
            txt_PEL_CODEPAG.MyText = .Fields("PEL_CODEPAG").Value
            lbl_EPAGE_PERIGR.Text = ""
            ' Depends on txt_PEL_CODEPAG having been filled on the line above. The label is
            ' cleared first and then set from the variable passed to get_epage_perigr.
            Call get_epage_perigr(CDec(txt_PEL_CODEPAG.MyText), LOADED_EPAGE_PERIGR, 0)
            lbl_EPAGE_PERIGR.Text = LOADED_EPAGE_PERIGR
            txt_PEL_THLEF.MyText = .Fields("PEL_THLEF").Value
            txt_PEL_FAX.MyText = .Fields("PEL_FAX").Value
            txt_PEL_MOBILE.MyText = .Fields("PEL_MOBILE").Value

            txt_PEL_HMGEN.MyText = stoc(.Fields("PEL_HMGEN").Value)
            ' The stored number is used directly as the list position. A value outside the item
            ' range makes SelectedIndex throw ArgumentOutOfRangeException.
            cmb_PEL_OIK_KATAST.SelectedIndex = .Fields("PEL_OIK_KATAST").Value
            cmb_PEL_CODE_TEKN.SelectedIndex = .Fields("PEL_CODE_TEKN").Value
            cmb_PEL_FYLO.SelectedIndex = .Fields("PEL_FYLO").Value
            txt_PEL_HM_ADEIAS.MyText = stoc(.Fields("PEL_HM_ADEIAS").Value)
            txt_PEL_ARI_DIPLOM.MyText = .Fields("PEL_ARI_DIPLOM").Value

            ' Each radio button's Checked state is set straight from a stored field.
            rdb_CAR_ASF_ETHS.Checked = .Fields("CAR_MAS_ETHS").Value
            rdb_CAR_ASF_EKSAM.Checked = .Fields("CAR_MAS_EKSAM").Value
            rdb_CAR_ASF_TRIM.Checked = .Fields("CAR_MAS_TRIM").Value
            rdb_CAR_ASF_USER_DIARK.Checked = .Fields("CAR_MAS_USER_DIARK").Value

            ' Combo items are matched by their numeric value, and the first match wins. If nothing
            ' matches, the combo keeps whatever selection it had before the load.
            For i = 0 To cmb_CAR_ASF_BM_BATH.Items.Count - 1
                If CDec(Trim(cmb_CAR_ASF_BM_BATH.Items.Item(i))) = .Fields("CAR_MAS_BM_BATH").Value Then
                    cmb_CAR_ASF_BM_BATH.SelectedIndex = i
                    Exit For
                End If
            Next i

            txt_CAR_ASF_HM_ENARKS.MyText = stoc(.Fields("CAR_MAS_HM_ENARKS").Value)
            txt_CAR_ASF_HM_LHKS.MyText = stoc(.Fields("CAR_MAS_HM_LHKS").Value)

            For i = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                ' Only the first 3 characters of each item hold the code. An item beginning " 12"
                ' matches a stored value of 12.
                If CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items.Item(i), 1, 3))) = .Fields("CAR_MAS_EDRA").Value Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = i
                    Exit For
                End If
            Next i

            txt_CAR_ASF_PROTO_ETOS.MyText = .Fields("CAR_MAS_PROTO_ETOS").Value

            For i = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                ' The key is read from a fixed column, characters 101 to 110 of the item text, so
                ' item strings must keep that padded layout.
                If CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(i), 101, 10))) = .Fields("CAR_MAS_XRH_KEY").Value Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = i
                    Exit For
                End If
            Next i

            txt_CAR_ASF_IPPOI.MyText = .Fields("CAR_MAS_IPPOI").Value
            txt_CAR_ASF_KYB.MyText = .Fields("CAR_MAS_KYB").Value
            txt_CAR_ASF_THESEIS.MyText = .Fields("CAR_MAS_THESEIS").Value
            txt_CAR_ASF_COMM_VALUE.MyValue = .Fields("CAR_MAS_COMM_VALUE").Value

            txt_CAR_ASF_ARITH_KYKL.MyText = .Fields("CAR_MAS_ARITH_KYKL").Value

            txt_CAR_ASF_MARKA.MyText = .Fields("CAR_MAS_MARKA").Value
            txt_CAR_ASF_MODEL.MyText = .Fields("CAR_MAS_MODEL").Value

            For i = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
                ' The colour key is read from characters 41 to 50 of each item.
                If CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items.Item(i), 41, 10))) = .Fields("CAR_MAS_XROMA").Value Then
                    cmb_CAR_ASF_XROMA.SelectedIndex = i
                    Exit For
                End If
            Next i

            chk_CAR_ASF_PAKET.Checked = .Fields("CAR_MAS_PAKET").Value

            ' The package combo is shown and its selection restored only when the package flag is
            ' set. Otherwise it is hidden and its selection is left as it was.
            If chk_CAR_ASF_PAKET.Checked = True Then
                cmb_CAR_ASF_PAKET_KEY.Visible = True
                For i = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    ' The package key sits in characters 76 to 80 of each item.
                    If CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(i), 76, 5))) = .Fields("CAR_MAS_PAKET_KEY").Value Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = i
                        Exit For
                    End If
                Next i
            Else
                cmb_CAR_ASF_PAKET_KEY.Visible = False
            End If

            lbl_CAR_ASF_OXHM_KATHARA.Text = number_format(.Fields("CAR_MAS_TOTAL_KATH").Value, 2, 11, 1)
            lbl_CAR_ASF_OXHM_OLIKA.Text = number_format(.Fields("CAR_MAS_TOTAL_OLIKA").Value, 2, 11, 1)
            ' These form-level totals are kept after the header recordset closes, because the
            ' footer rows of the analysis list are built from them further down.
            tmpTOTAL_KATH = .Fields("CAR_MAS_TOTAL_KATH").Value
            tmpTOTAL_DIKEO = .Fields("CAR_MAS_TOTAL_DIKEO").Value
            tmpTOTAL_FKE_DEKA = .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value
            tmpTOTAL_FKE_EIKOSI = .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value
            tmpTOTAL_TEOAY = .Fields("CAR_MAS_TOTAL_TEO").Value
            tmpTOTAL_EPIKU = .Fields("CAR_MAS_TOTAL_EPIKU").Value
            tmpTOTAL_XARTO = .Fields("CAR_MAS_TOTAL_XARTO").Value
            tmpTOTAL_OLIKA = .Fields("CAR_MAS_TOTAL_OLIKA").Value

            ' Here, as at the first combo, the whole item text is treated as the number, not a
            ' fixed slice of it.
            For i = 0 To cmb_CAR_ASF_PRA_CIF.Items.Count - 1
                If CDec(Trim(cmb_CAR_ASF_PRA_CIF.Items.Item(i))) = .Fields("CAR_MAS_PRA_CIF").Value Then
                    cmb_CAR_ASF_PRA_CIF.SelectedIndex = i
                    Exit For
                End If
            Next i

            lblPraOnom.Text = .Fields("CAR_MAS_PRA_EPON").Value
            txt_CAR_ASF_PRA_SYNERGA.MyText = (.Fields("CAR_MAS_PRA_SYNERGA").Value)
            txt_TODAYS_DATE.MyText = stoc(.Fields("TODAYS_DATE").Value)

            .Close()

            ' Sorting by CAR_MASC_YPKAL and then CAR_MASC_KALYPS sets the order of the rows added
            ' to the analysis list.
            .Open("SELECT  * FROM PROTKAL                           WHERE  PROSF_ID= " & LOADED_PROSF_ID & "         AND    PROT_ID = " & LOADED_PROT_ID & "         ORDER  BY CAR_MASC_YPKAL ASC,CAR_MASC_KALYPS ASC ")

            'ΔΙΑΜΟΡΦΩΣΗ ΕΠΙΠΕΔΟΥ ΚΑΛΥΨΕΩΝ
            For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                ' Every coverage item is reset first: columns 2 to 4 are blanked, the check is
                ' removed and Tag is set to "2". Items with no matching row keep this reset state.
                lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text = ""
                lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text = ""
                lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text = ""
                lvw_CAR_ASF_KALYPS.Items(i).Checked = False
                lvw_CAR_ASF_KALYPS.Items(i).ForeColor = System.Drawing.Color.Black
                lvw_CAR_ASF_KALYPS.Items(i).Tag = "2"
            Next i
            ' This shows the number of rows returned, which can differ from the number of list
            ' items that get matched.
            lbl_CAR_ASF_PLHTH_KALYPS.Text = .RecordCount

            lvw_CAR_ASF_ANAL.Items.Clear()

            ' Each coverage row is compared against every list item, without Exit For, so all
            ' items with the same code are ticked. Each match appends one analysis row.
            While .EOF = False


                For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = .Fields("CAR_MASC_KALYPS").Value Then
                        lvw_CAR_ASF_KALYPS.Items(i).Checked = True
                        lvw_CAR_ASF_KALYPS.Items(i).ForeColor = System.Drawing.Color.Black

                        ' Each analysis row gets 8 columns in this order: code, description copied
                        ' from the coverage item, KEFAL, APALAG, EKPTOS, EPIVAR, KATH_ASF and
                        ' PAKET.
                        lvw_CAR_ASF_ANAL.Items.Add(.Fields("CAR_MASC_KALYPS").Value)
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text)

                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_KEFAL").Value, 0, 10, 1))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_APALAG").Value, 0, 10, 1))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_EKPTOS").Value, 2, 7, 1))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_EPIVAR").Value, 2, 7, 1))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(.Fields("CAR_MASC_KATH_ASF").Value, 2, 11, 1))

                        ' The matched coverage item shows the same KEFAL and KATH_ASF values in
                        ' its columns 2 and 3.
                        lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text = number_format(.Fields("CAR_MASC_KEFAL").Value, 0, 10, 1)
                        lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text = number_format(.Fields("CAR_MASC_KATH_ASF").Value, 2, 11, 1)
                        ' A package value of 0 shows as blank in both lists, while any other value
                        ' is shown as stored. Either branch adds the eighth analysis column.
                        If .Fields("CAR_MASC_PAKET").Value = 0 Then
                            lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text = " "
                            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
                        Else
                            lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text = .Fields("CAR_MASC_PAKET").Value
                            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.Fields("CAR_MASC_PAKET").Value)
                        End If
                        ' Tag changes from the reset value "2" to the row's CAR_MASC_YPKAL value,
                        ' and the analysis row gets the same Tag.
                        lvw_CAR_ASF_KALYPS.Items(i).Tag = .Fields("CAR_MASC_YPKAL").Value 'ΚΩΔ ΓΡΑΜΜΗΣ ΚΑΛΥΨΗΣ

                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).Tag = .Fields("CAR_MASC_YPKAL").Value

                    End If
                Next i
                .MoveNext()
            End While

            ' Seven footer rows follow, each built from one of the totals saved earlier. Each has
            ' the same 8 columns as a data row: the caption is in column 5 (under EPIVAR) and the
            ' amount is in column 6 (under KATH_ASF).
            lvw_CAR_ASF_ANAL.Items.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(("ΚΑΘΑΡΑ:"))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((number_format(tmpTOTAL_KATH, 2, 10, 1)))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black

            lvw_CAR_ASF_ANAL.Items.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(("ΔΙΚΑΙΩΜΑ:"))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((number_format(tmpTOTAL_DIKEO, 2, 10, 1)))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black

            lvw_CAR_ASF_ANAL.Items.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(("ΦΚΕ 10%:"))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((number_format(tmpTOTAL_FKE_DEKA, 2, 10, 1)))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black

            lvw_CAR_ASF_ANAL.Items.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(("ΦΚΕ 20%:"))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((number_format(tmpTOTAL_FKE_EIKOSI, 2, 10, 1)))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black

            lvw_CAR_ASF_ANAL.Items.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(("Τ.Ε.Ο.:"))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((number_format(tmpTOTAL_TEOAY, 2, 10, 1)))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black

            lvw_CAR_ASF_ANAL.Items.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(("ΕΠΙΚΟΥΡΙΚΟ:"))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((number_format(tmpTOTAL_EPIKU, 2, 10, 1)))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black

            lvw_CAR_ASF_ANAL.Items.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(("ΧΑΡΤΟΣΗΜΟ:"))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((number_format(tmpTOTAL_XARTO, 2, 10, 1)))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black

            lvw_CAR_ASF_ANAL.Items.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(("ΟΛΙΚΑ:"))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((number_format(tmpTOTAL_OLIKA, 2, 10, 1)))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add((""))
            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black

            ' Runs only after both coverage lists are fully filled, and before the recordset is
            ' reused.
            Call Arrange_Kalypseis()
            .Close()
            ' The same table holds both discounts and surcharges; this query keeps only the rows
            ' flagged as discounts.
            .Open("SELECT  * FROM PROTEKPEPI                 WHERE  PROSF_ID= " & LOADED_PROSF_ID & _
                  "  AND    PROT_ID = " & LOADED_PROT_ID & "  AND    CAR_MASB_IS_EKPTOS  = TRUE         ")
            ' Only the check and colour are reset here. Columns 2 and 3 of unmatched items keep
            ' the text they already had.
            For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                lvw_CAR_ASF_EKPTOS.Items(i).Checked = False
                lvw_CAR_ASF_EKPTOS.Items(i).ForeColor = System.Drawing.Color.Black
            Next i
            While .EOF = False
                For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                    ' Rows are matched on CAR_MASB_EKP_EPI against each item's numeric text. A
                    ' match fills the percentage and amount columns and ticks the item.
                    If CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text) = .Fields("CAR_MASB_EKP_EPI").Value Then
                        lvw_CAR_ASF_EKPTOS.Items(i).SubItems(2).Text = number_format(.Fields("CAR_MASB_POSOSTO").Value, 2, 7, 1)
                        lvw_CAR_ASF_EKPTOS.Items(i).SubItems(3).Text = number_format(.Fields("CAR_MASB_POSO").Value, 0, 10, 1)
                        lvw_CAR_ASF_EKPTOS.Items(i).Checked = True
                        lvw_CAR_ASF_EKPTOS.Items(i).ForeColor = System.Drawing.Color.Black
                    End If
                Next i
                .MoveNext()
            End While
            ' Runs after the discount list has been filled from every returned row.
            Call Arrange_Ekptoseis()
            .Close()
            ' The second pass over the same table keeps only the rows flagged as surcharges, and
            ' fills that list the same way.
            .Open("SELECT  * FROM PROTEKPEPI                 WHERE  PROSF_ID= " & LOADED_PROSF_ID & _
                  "  AND    PROT_ID = " & LOADED_PROT_ID & "  AND    CAR_MASB_IS_EPIVAR  = TRUE         ")


            For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                lvw_CAR_ASF_EPIVAR.Items(i).Checked = False
                lvw_CAR_ASF_EPIVAR.Items(i).ForeColor = System.Drawing.Color.Black
            Next i
            While .EOF = False
                For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                    If CDec(lvw_CAR_ASF_EPIVAR.Items(i).Text) = .Fields("CAR_MASB_EKP_EPI").Value Then
                        lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text = number_format(.Fields("CAR_MASB_POSOSTO").Value, 2, 7, 1)
                        lvw_CAR_ASF_EPIVAR.Items(i).SubItems(3).Text = number_format(.Fields("CAR_MASB_POSO").Value, 0, 10, 1)
                        lvw_CAR_ASF_EPIVAR.Items(i).Checked = True
                        lvw_CAR_ASF_EPIVAR.Items(i).ForeColor = System.Drawing.Color.Black
                    End If
                Next i
                .MoveNext()
            End While
            ' Runs after the surcharge list is filled; the recordset is closed just after, once
            ' all four queries are done.
            Call Arrange_Epivarinseis()
            .Close()

        End With

        ' Runs once, after every list has been filled and every recordset closed.
        Eliminate_Duplicate_Kalypseis()

        ' Clearing the flag ends the load, and clearing varClipboard means a later click with no
        ' selection in the dialog returns at the blank check instead of reloading this proposal.
        EventWasRaisedByLoadDetails = False
        varClipboard = ""
    End Sub

    
End Class
