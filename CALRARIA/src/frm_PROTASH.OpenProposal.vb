' Reloads a stored proposal into this form when the open command is clicked. A selection dialog is
' shown modally, and afterwards the handler reads two 8-character keys from varClipboard. It fills
' the header controls from PROTMAS, rebuilds the coverage lists from PROTKAL, and rebuilds the
' discount and surcharge lists from PROTEKPEPI, with every query filtered by the same PROSF_ID and
' PROT_ID pair. Option Strict Off lets the field values convert implicitly into text, index,
' Boolean and numeric targets. Each Arrange_ helper and Eliminate_Duplicate_Kalypseis is called
' only after the list it follows has been completely filled.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Partial Public Class frm_PROTASH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler works in fixed stages: choose a proposal, load the header, then coverages, then
    ''' discounts, then surcharges, then final de-duplication. One recordset object is closed and
    ''' reopened between stages, so each stage must close it before the next Open.
    ''' </summary>
    Private Sub cmdOPEN_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdOPEN.Click

        ' A new dialog instance is created on each click and disposed as soon as ShowDialog
        ' returns. After that point, the only value read from the selection step is varClipboard.
        Dim frm_TPROTASH1 As New frm_TPROTASH
        Dim k As Short
        Dim rsASF As New ADODB.Recordset

        frm_TPROTASH1.ShowDialog()
        frm_TPROTASH1.Dispose()

        ' When the coverage list has focus, focus moves to the bonus-malus combo before the list's
        ' rows are rewritten further down.
        If Me.ActiveControl.Name = lvw_CAR_ASF_KALYPS.Name Then
            cmb_CAR_ASF_BM_BATH.Focus()
        End If

        ' A blank or whitespace-only varClipboard means nothing was chosen. The handler leaves the
        ' form unchanged and does not touch the flag.
        If Trim(varClipboard) = "" Then Exit Sub
        ' This flag is set only once a selection exists and is cleared before this handler
        ' returns. It stays True for the whole reload.
        EventWasRaisedByLoadDetails = True

        Dim sPERIGRAFH As String
        Dim iEPAGF As Integer
        Dim iEPAGI As Integer
        Dim iCodePeriox As Integer

        ' Characters 1–8 of varClipboard carry PROT_ID and characters 9–16 carry PROSF_ID. For
        ' example, a padded "      12       3" gives iEPAGF = 12 and iEPAGI = 3. Both parts must
        ' be numeric text, or CDec throws before any query runs.
        iEPAGF = CDec(Trim(Mid(varClipboard, 1, 8)))
        iEPAGI = CDec(Trim(Mid(varClipboard, 9, 8)))

        ' The two keys are shown in labels so the form displays which proposal is loaded.
        lblPROSFID.Text = iEPAGI.ToString.Trim
        lblPROTID.Text = iEPAGF.ToString.Trim

        With rsASF
            ' A client-side keyset cursor is set here. With a client cursor, RecordCount is known
            ' after Open, and the coverage count label further down depends on that.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' The keys are concatenated into the SQL as integer text, so the WHERE clause contains
            ' only the digits produced by the CDec conversions above.
            .Open("SELECT TOP 1 * FROM PROTMAS " & _
                  "              WHERE  PROSF_ID= " & iEPAGI & _
                  "  AND    PROT_ID = " & iEPAGF & "  ")

            ' No header row for this key pair means the reload stops here. The flag and
            ' varClipboard are reset at this point, just as they are at the normal end, so a later
            ' click starts clean.
            If .EOF Then
                .Close()
                EventWasRaisedByLoadDetails = False
                varClipboard = ""
                Exit Sub
            End If

            ' Header fields are copied one-to-one into the controls. Date columns pass through
            ' stoc before display, and the other text columns are assigned directly.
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
            ' The description label is blanked first, then refilled from whatever get_epage_perigr
            ' leaves in sPERIGRAFH for the code just loaded. The code text must be numeric for the
            ' CDec on the next line to succeed.
            lbl_EPAGE_PERIGR.Text = ""
            iCodePeriox = CDec(txt_PEL_CODEPAG.MyText)
            Call get_epage_perigr(iCodePeriox, sPERIGRAFH, 0)
            lbl_EPAGE_PERIGR.Text = sPERIGRAFH
            txt_PEL_THLEF.MyText = .Fields("PEL_THLEF").Value
            txt_PEL_FAX.MyText = .Fields("PEL_FAX").Value
            txt_PEL_MOBILE.MyText = .Fields("PEL_MOBILE").Value
            txt_PEL_HMGEN.MyText = stoc(.Fields("PEL_HMGEN").Value)
            ' These combos take their SelectedIndex straight from the stored value, so the column
            ' holds a list position rather than a code. That value must be within
            ' 0..Items.Count-1.
            cmb_PEL_OIK_KATAST.SelectedIndex = .Fields("PEL_OIK_KATAST").Value
            cmb_PEL_CODE_TEKN.SelectedIndex = .Fields("PEL_CODE_TEKN").Value
            cmb_PEL_FYLO.SelectedIndex = .Fields("PEL_FYLO").Value
            txt_PEL_HM_ADEIAS.MyText = stoc(.Fields("PEL_HM_ADEIAS").Value)
            txt_PEL_ARI_DIPLOM.MyText = .Fields("PEL_ARI_DIPLOM").Value
            ' The checkbox receives the stored Boolean directly.
            chk_PEL_ODHG_IDIOS.Checked = .Fields("PEL_ODHG_IDIOS").Value
            ' ΣΤΟΙΧΕΙΑ ΠΡΩΤΟΥ ΟΔΗΓΟΥ 
            txt_ODHG1_EPON.MyText = .Fields("ODHG1_EPON").Value
            txt_ODHG1_ONOM.MyText = .Fields("ODHG1_ONOM").Value
            txt_ODHG1_PATRON.MyText = .Fields("ODHG1_PATRON").Value
            txt_ODHG1_HMGEN.MyText = stoc(.Fields("ODHG1_HMGEN").Value)
            cmb_ODHG1_OIK_KATAST.SelectedIndex = .Fields("ODHG1_OIK_KATAST").Value
            cmb_ODHG1_CODE_TEKN.SelectedIndex = .Fields("ODHG1_CODE_TEKN").Value
            cmb_ODHG1_FYLO.SelectedIndex = .Fields("ODHG1_FYLO").Value
            txt_ODHG1_HM_ADEIAS.MyText = stoc(.Fields("ODHG1_HM_ADEIAS").Value)
            txt_ODHG1_ARI_DIPLOM.MyText = .Fields("ODHG1_ARI_DIPLOM").Value
            txt_ODHG1_CODEPAG.MyText = .Fields("ODHG1_CODEPAG").Value
            lbl_EPAGE_ODHG1_PERIGR.Text = ""
            ' The same description lookup is repeated for the first driver's code. The shared
            ' sPERIGRAFH buffer is reused for each of the four lookups.
            iCodePeriox = CDec(txt_ODHG1_CODEPAG.MyText)
            Call get_epage_perigr(iCodePeriox, sPERIGRAFH, 0)
            lbl_EPAGE_ODHG1_PERIGR.Text = sPERIGRAFH

            ' ΣΤΟΙΧΕΙΑ ΔΕΥΤΕΡΟΥ ΟΔΗΓΟΥ 
            txt_ODHG2_EPON.MyText = .Fields("ODHG2_EPON").Value
            txt_ODHG2_ONOM.MyText = .Fields("ODHG2_ONOM").Value
            txt_ODHG2_PATRON.MyText = .Fields("ODHG2_PATRON").Value
            txt_ODHG2_HMGEN.MyText = stoc(.Fields("ODHG2_HMGEN").Value)
            cmb_ODHG2_OIK_KATAST.SelectedIndex = .Fields("ODHG2_OIK_KATAST").Value
            cmb_ODHG2_CODE_TEKN.SelectedIndex = .Fields("ODHG2_CODE_TEKN").Value
            cmb_ODHG2_FYLO.SelectedIndex = .Fields("ODHG2_FYLO").Value
            txt_ODHG2_HM_ADEIAS.MyText = stoc(.Fields("ODHG2_HM_ADEIAS").Value)
            txt_ODHG2_ARI_DIPLOM.MyText = .Fields("ODHG2_ARI_DIPLOM").Value
            txt_ODHG2_CODEPAG.MyText = .Fields("ODHG2_CODEPAG").Value
            lbl_EPAGE_ODHG2_PERIGR.Text = ""
            ' The same blank-then-lookup sequence is applied to the second driver's code.
            iCodePeriox = CDec(txt_ODHG2_CODEPAG.MyText)
            Call get_epage_perigr(iCodePeriox, sPERIGRAFH, 0)
            lbl_EPAGE_ODHG2_PERIGR.Text = sPERIGRAFH

            ' ΣΤΟΙΧΕΙΑ ΤΡΙΤΟΥ ΟΔΗΓΟΥ 
            txt_ODHG3_EPON.MyText = .Fields("ODHG3_EPON").Value
            txt_ODHG3_ONOM.MyText = .Fields("ODHG3_ONOM").Value
            txt_ODHG3_PATRON.MyText = .Fields("ODHG3_PATRON").Value
            txt_ODHG3_HMGEN.MyText = stoc(.Fields("ODHG3_HMGEN").Value)
            cmb_ODHG3_OIK_KATAST.SelectedIndex = .Fields("ODHG3_OIK_KATAST").Value
            cmb_ODHG3_CODE_TEKN.SelectedIndex = .Fields("ODHG3_CODE_TEKN").Value
            cmb_ODHG3_FYLO.SelectedIndex = .Fields("ODHG3_FYLO").Value
            txt_ODHG3_HM_ADEIAS.MyText = stoc(.Fields("ODHG3_HM_ADEIAS").Value)
            txt_ODHG3_ARI_DIPLOM.MyText = .Fields("ODHG3_ARI_DIPLOM").Value
            txt_ODHG3_CODEPAG.MyText = .Fields("ODHG3_CODEPAG").Value
            lbl_EPAGE_ODHG3_PERIGR.Text = ""
            ' The same blank-then-lookup sequence is applied to the third driver's code.
            iCodePeriox = CDec(txt_ODHG3_CODEPAG.MyText)
            Call get_epage_perigr(iCodePeriox, sPERIGRAFH, 0)
            lbl_EPAGE_ODHG3_PERIGR.Text = sPERIGRAFH
            ' ΑΣΦΑΛΙΣΗ 
            rdb_CAR_ASF_ETHS.Checked = .Fields("CAR_MAS_ETHS").Value
            rdb_CAR_ASF_EKSAM.Checked = .Fields("CAR_MAS_EKSAM").Value
            rdb_CAR_ASF_TRIM.Checked = .Fields("CAR_MAS_TRIM").Value
            rdb_CAR_ASF_USER_DIARK.Checked = .Fields("CAR_MAS_USER_DIARK").Value
            ' This combo's items are plain numbers. The first item whose trimmed value equals the
            ' stored bonus-malus value is selected. If no item matches, the previous selection
            ' stays as it was.
            For k = 0 To cmb_CAR_ASF_BM_BATH.Items.Count - 1
                If CDec(Trim(cmb_CAR_ASF_BM_BATH.Items(k))) = .Fields("CAR_MAS_BM_BATH").Value Then
                    cmb_CAR_ASF_BM_BATH.SelectedIndex = k
                    Exit For
                End If
            Next

            txt_CAR_ASF_HM_ENARKS.MyText = stoc(.Fields("CAR_MAS_HM_ENARKS").Value)
            txt_CAR_ASF_HM_LHKS.MyText = stoc(.Fields("CAR_MAS_HM_LHKS").Value)
            ' Items here are fixed-width strings with the numeric key in characters 41–50. For
            ' example, an item padded to 40 characters followed by "        17" matches a stored
            ' CAR_MAS_EDRA of 17.
            For k = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                If CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(k), 41, 10))) = .Fields("CAR_MAS_EDRA").Value Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = k
                    Exit For
                End If
            Next

            txt_CAR_ASF_PROTO_ETOS.MyText = .Fields("CAR_MAS_PROTO_ETOS").Value
            ' The key for this combo is embedded further along, in characters 101–110. Selection
            ' stops at the first match.
            For k = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                If CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(k), 101, 10))) = .Fields("CAR_MAS_XRH_KEY").Value Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = k
                    Exit For
                End If
            Next

            txt_CAR_ASF_IPPOI.MyText = .Fields("CAR_MAS_IPPOI").Value
            txt_CAR_ASF_KYB.MyText = .Fields("CAR_MAS_KYB").Value
            txt_CAR_ASF_THESEIS.MyText = .Fields("CAR_MAS_THESEIS").Value

            ' The commercial value is assigned through MyValue rather than MyText, unlike the
            ' neighbouring fields.
            txt_CAR_ASF_COMM_VALUE.MyValue = .Fields("CAR_MAS_COMM_VALUE").Value

            txt_CAR_ASF_ARITH_KYKL.MyText = .Fields("CAR_MAS_ARITH_KYKL").Value
            txt_CAR_ASF_MARKA.MyText = .Fields("CAR_MAS_MARKA").Value
            txt_CAR_ASF_MODEL.MyText = .Fields("CAR_MAS_MODEL").Value

            ' Colour items use the same layout as the EDRA combo, with the key in characters
            ' 41–50.
            For k = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
                If CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items(k), 41, 10))) = .Fields("CAR_MAS_XROMA").Value Then
                    cmb_CAR_ASF_XROMA.SelectedIndex = k
                    Exit For
                End If
            Next
            chk_CAR_ASF_ADASM.Checked = .Fields("CAR_MAS_ADASM").Value
            chk_CAR_ASF_PAKET.Checked = .Fields("CAR_MAS_PAKET").Value
            ' The package selector is shown only when the package checkbox is ticked, and only
            ' then is its selection restored. Package keys sit in characters 76–80 of each item.
            If chk_CAR_ASF_PAKET.Checked = True Then
                Me.cmb_CAR_ASF_PAKET_KEY.Visible = True
                For k = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    If CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(k), 76, 5))) = .Fields("CAR_MAS_PAKET_KEY").Value Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = k
                        Exit For
                    End If
                Next
            Else
                Me.cmb_CAR_ASF_PAKET_KEY.Visible = False
            End If
            ' The stored net and gross totals are displayed as they are. This handler does not
            ' recalculate them from the coverage rows.
            lbl_CAR_ASF_OXHM_KATHARA.Text = number_format(.Fields("CAR_MAS_TOTAL_KATH").Value, 2, 11, 1)
            lbl_CAR_ASF_OXHM_OLIKA.Text = number_format(.Fields("CAR_MAS_TOTAL_OLIKA").Value, 2, 11, 1)

            ' The totals are kept in form-level fields because the summary rows appended to the
            ' analysis list after the coverage loop read them once this recordset has been closed.
            tmpTOTAL_KATH = .Fields("CAR_MAS_TOTAL_KATH").Value
            tmpTOTAL_DIKEO = .Fields("CAR_MAS_TOTAL_DIKEO").Value
            tmpTOTAL_FKE_DEKA = .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value
            tmpTOTAL_FKE_EIKOSI = .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value
            tmpTOTAL_TEOAY = .Fields("CAR_MAS_TOTAL_TEO").Value
            tmpTOTAL_EPIKU = .Fields("CAR_MAS_TOTAL_EPIKU").Value
            tmpTOTAL_XARTO = .Fields("CAR_MAS_TOTAL_XARTO").Value
            tmpTOTAL_OLIKA = .Fields("CAR_MAS_TOTAL_OLIKA").Value

            ' Producer items are plain numbers, matched in the same way as the bonus-malus combo.
            For k = 0 To cmb_CAR_ASF_PRA_CIF.Items.Count - 1
                If CDec(Trim(cmb_CAR_ASF_PRA_CIF.Items(k))) = .Fields("CAR_MAS_PRA_CIF").Value Then
                    cmb_CAR_ASF_PRA_CIF.SelectedIndex = k
                    Exit For
                End If
            Next
            lblPraOnom.Text = .Fields("CAR_MAS_PRA_EPON").Value
            txt_CAR_ASF_PRA_SYNERGA.MyText = .Fields("CAR_MAS_PRA_SYNERGA").Value
            txt_TODAYS_DATE.MyText = stoc(.Fields("TODAYS_DATE").Value)

        End With

        ' The header recordset must be closed before the same object can be opened on the coverage
        ' query.
        rsASF.Close()

        ' ΚΑΛΥΨΕΙΣ

        With rsASF
            ' Rows come back ordered by coverage group (CAR_MASC_YPKAL) and then by coverage code.
            ' The analysis list is built in this order.
            .Open("SELECT  * FROM PROTKAL" & _
                  "                           WHERE  PROSF_ID= " & iEPAGI & _
                  "         AND    PROT_ID = " & iEPAGF & _
                  "         ORDER  BY CAR_MASC_YPKAL ASC,CAR_MASC_KALYPS ASC ")
            ' Every coverage row is reset first: amount cells are cleared, the row is unticked and
            ' coloured red, and its Tag is set to "2". Rows that the loop below does not match
            ' keep exactly this state.
            For k = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                lvw_CAR_ASF_KALYPS.Items.Item(k).SubItems(2).Text = ""
                lvw_CAR_ASF_KALYPS.Items.Item(k).SubItems(3).Text = ""
                lvw_CAR_ASF_KALYPS.Items.Item(k).SubItems(4).Text = ""
                lvw_CAR_ASF_KALYPS.Items.Item(k).Checked = False
                lvw_CAR_ASF_KALYPS.Items.Item(k).ForeColor = System.Drawing.Color.Red
                lvw_CAR_ASF_KALYPS.Items.Item(k).Tag = "2"

            Next
            ' The count shown is the number of PROTKAL rows for this proposal, whether or not each
            ' one matches a row in the coverage list.
            lbl_CAR_ASF_PLHTH_KALYPS.Text = CStr(.RecordCount)

            ' The analysis list is rebuilt from scratch on every reload.
            lvw_CAR_ASF_ANAL.Items.Clear()

            Do While Not .EOF
                For k = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    ' A record is matched against the coverage list by comparing the numeric row
                    ' text with CAR_MASC_KALYPS. The inner loop has no Exit For, so every list row
                    ' carrying that code is updated and adds its own analysis row.
                    If CDec(lvw_CAR_ASF_KALYPS.Items.Item(k).Text) = .Fields("CAR_MASC_KALYPS").Value Then
                        lvw_CAR_ASF_KALYPS.Items.Item(k).Checked = True
                        lvw_CAR_ASF_KALYPS.Items.Item(k).ForeColor = System.Drawing.Color.Green

                        ' Analysis row columns in order: code, description copied from the
                        ' coverage row's subitem 1, sum insured, deductible, discount, surcharge,
                        ' net premium, and package.
                        lvw_CAR_ASF_ANAL.Items.Add(.Fields("CAR_MASC_KALYPS").Value)
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).subitems.add(lvw_CAR_ASF_KALYPS.Items.Item(k).subitems.item(1).Text)

                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).subitems.add(number_format(.Fields("CAR_MASC_KEFAL").Value, 0, 10, 1))

                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).subitems.add(number_format(.Fields("CAR_MASC_APALAG").Value, 0, 10, 1))
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).subitems.add(number_format(.Fields("CAR_MASC_EKPTOS").Value, 2, 7, 1))
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).subitems.add(number_format(.Fields("CAR_MASC_EPIVAR").Value, 2, 7, 1))
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).subitems.add(number_format(.Fields("CAR_MASC_KATH_ASF").Value, 2, 11, 1))

                        ' The coverage list also shows the sum insured and net premium for each
                        ' matched row.
                        lvw_CAR_ASF_KALYPS.Items.Item(k).subitems.item(2).Text = number_format(.Fields("CAR_MASC_KEFAL").Value, 0, 10, 1)
                        lvw_CAR_ASF_KALYPS.Items.Item(k).subitems.item(3).Text = number_format(.Fields("CAR_MASC_KATH_ASF").Value, 2, 11, 1)

                        ' A package value of 0 is shown as a blank in both lists. Any other value
                        ' is shown as it is.
                        If .Fields("CAR_MASC_PAKET").Value = 0 Then
                            lvw_CAR_ASF_KALYPS.Items.Item(k).subitems.item(4).Text = " "
                            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).subitems.add("")
                        Else
                            lvw_CAR_ASF_KALYPS.Items.Item(k).subitems.item(4).Text = .Fields("CAR_MASC_PAKET").Value
                            lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).subitems.add(.Fields("CAR_MASC_PAKET").Value)
                        End If
                        ' Both rows receive the coverage group as their Tag, which replaces the
                        ' "2" set during the reset.
                        lvw_CAR_ASF_KALYPS.Items.Item(k).Tag = .Fields("CAR_MASC_YPKAL").Value
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).Tag = .Fields("CAR_MASC_YPKAL").Value
                    End If
                Next k
                .MoveNext()

            Loop
            ' Seven summary rows are appended, coloured red. Each has five empty cells, a caption
            ' in the sixth column and the amount in the seventh, so captions sit under the
            ' surcharge column and amounts under the net premium column.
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

            ' The coverage list is arranged only after all its rows and the summary rows are in
            ' place.
            Call Arrange_Kalypseis()
        End With

        rsASF.Close()

        ' ΕΚΠΤΩΣΕΙΣ ΟΙΚΕΙΩΝ
        With rsASF
            ' Discounts and surcharges share the PROTEKPEPI table. This query keeps only the rows
            ' flagged as discounts.
            .Open("SELECT  * FROM PROTEKPEPI" & _
                  "                 WHERE  PROSF_ID= " & iEPAGI & _
                  "  AND    PROT_ID = " & iEPAGF & _
                  "  AND    CAR_MASB_IS_EKPTOS  = TRUE         ")
            ' Only the tick and colour are reset here. The percentage and amount cells of discount
            ' rows that this proposal lacks keep whatever text they already held.
            For k = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                lvw_CAR_ASF_EKPTOS.Items.Item(k).Checked = False
                lvw_CAR_ASF_EKPTOS.Items.Item(k).ForeColor = System.Drawing.Color.Red
            Next
            Do While Not .EOF
                For k = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                    ' A match is made on the code in the row text. Subitem 2 receives the
                    ' percentage and subitem 3 receives the amount, and the row is then ticked and
                    ' turned green.
                    If CDec(lvw_CAR_ASF_EKPTOS.Items.Item(k).Text) = .Fields("CAR_MASB_EKP_EPI").Value Then

                        lvw_CAR_ASF_EKPTOS.Items.Item(k).subitems.Item(2).Text = number_format(.Fields("CAR_MASB_POSOSTO").Value, 2, 7, 1)
                        lvw_CAR_ASF_EKPTOS.Items.Item(k).subitems.Item(3).Text = number_format(.Fields("CAR_MASB_POSO").Value, 0, 10, 1)
                        lvw_CAR_ASF_EKPTOS.Items.Item(k).Checked = True
                        lvw_CAR_ASF_EKPTOS.Items.Item(k).ForeColor = System.Drawing.Color.Green
                    End If
                Next
                .MoveNext()
            Loop
            ' The discount list is arranged only after every discount record has been applied.
            Call Arrange_Ekptoseis()
        End With
        rsASF.Close()


        ' ΕΠΙΒΑΡΥΝΣΕΙΣ
        With rsASF
            ' This query mirrors the discount query but keeps only the rows flagged as surcharges.
            .Open("SELECT  * FROM PROTEKPEPI" & _
                  "                 WHERE  PROSF_ID= " & iEPAGI & _
                  "  AND    PROT_ID = " & iEPAGF & _
                  "  AND    CAR_MASB_IS_EPIVAR  = TRUE         ")
            ' As with discounts, only the tick and colour are reset before the matching loop runs.
            For k = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                lvw_CAR_ASF_EPIVAR.Items.Item(k).Checked = False
                lvw_CAR_ASF_EPIVAR.Items.Item(k).ForeColor = System.Drawing.Color.Red
            Next

            Do While Not .EOF
                For k = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                    ' Surcharge rows are filled in the same way as discount rows: percentage in
                    ' subitem 2, amount in subitem 3.
                    If CDec(lvw_CAR_ASF_EPIVAR.Items.Item(k).Text) = .Fields("CAR_MASB_EKP_EPI").Value Then
                        lvw_CAR_ASF_EPIVAR.Items.Item(k).subitems.Item(2).Text = number_format(.Fields("CAR_MASB_POSOSTO").Value, 2, 7, 1)
                        lvw_CAR_ASF_EPIVAR.Items.Item(k).subitems.Item(3).Text = number_format(.Fields("CAR_MASB_POSO").Value, 0, 10, 1)
                        lvw_CAR_ASF_EPIVAR.Items.Item(k).Checked = True
                        lvw_CAR_ASF_EPIVAR.Items.Item(k).ForeColor = System.Drawing.Color.Green
                    End If
                Next
                .MoveNext()
            Loop
            ' The surcharge list is arranged only after every surcharge record has been applied.
            Call Arrange_Epivarinseis()
        End With
        rsASF.Close()

        ' De-duplication runs last, once the coverage, discount and surcharge lists have all been
        ' rebuilt.
        Call Eliminate_Duplicate_Kalypseis()
        EventWasRaisedByLoadDetails = False
        ' varClipboard is emptied so the blank check near the top stops the next click from
        ' reloading this proposal unless a new selection is made.
        varClipboard = ""
    End Sub
End Class
