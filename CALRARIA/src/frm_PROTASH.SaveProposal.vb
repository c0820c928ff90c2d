' Saves the proposal shown on the form into the header table PROTMAS and the detail tables PROTKAL
' and PROTEKPEPI when cmdSAVE is clicked. The handler first runs the three date validators, the
' licence-plate check and Timologisi_OK, and stops at the first one that fails. It then works
' inside one transaction on connPROTAS: it picks the key pair (PROSF_ID, PROT_ID), writes the
' header row from the form's controls and its tmp totals, and deletes and reinserts the detail
' rows from three list views. The form-level flag ProceedWithEmail is cleared on every validation
' failure, on cancel and on a caught error. After the commit the key pair is written back into
' lblPROSFID and lblPROTID.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_PROTASH
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' NEWPROT_ID ends up as PROSF_ID and DIKEO_APOTH_ASF as PROT_ID of the header and of every
    ''' detail row, so together they form the key that links the three tables.
    ''' </summary>
    Private Sub cmdSAVE_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdSAVE.Click
        Dim rsPROTID As New ADODB.Recordset
        Dim NEWPROT_ID As Integer
        Dim DIKEO_APOTH_ASF As Integer
        Dim CAR_INDX As Short
        Dim X As System.Windows.Forms.DialogResult
        '
        ProceedWithEmail = True

        '
        If Not Validate_CAR_ASF_HM_ENARKS() Then
            ProceedWithEmail = False
            Exit Sub
        End If
        If Not Validate_CAR_ASF_HM_LHKS() Then
            ProceedWithEmail = False
            Exit Sub
        End If
        If Not Validate_CAR_ASF_HM_BM() Then
            ProceedWithEmail = False
            Exit Sub
        End If
        'ΠΡΕΠΕΙ ΝΑ ΕΧΕΙ ΟΛΑ ΤΑ ΠΕΔΙΑ ΤΗΣ ΠΡΟΤΑΣΗΣ Ο ΑΡΙΘΜΟΣ ΚΥΚΛ
        If txt_CAR_ASF_ARITH_KYKL.MyText.Trim() = "" Then
            ' A blank plate number stops the save with a status-bar message, before any recordset
            ' or transaction is opened.
            lblStatus.Text = "Ο Αριθμός Κυκλοφορίας είναι υποχρεωτικός για την αποθήκευση της Πρότασης!!"
            ProceedWithEmail = False
            Exit Sub
        End If
        'THN KANW KEFALAIA ΠΡΙΝ ΜΠΩ ΣΕ ΤΙΜΟΛΟΓΙΣΗ
        txt_CAR_ASF_ARITH_KYKL.MyText = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)
        'ΠΡΕΠΕΙ ΝΑ ΚΛΕΙΣΩ ΤΗΝ ΤΙΜΟΛΟΓΗΣΗ (ΣΚΛΗΡΟ ΑΝΤΙΓΡΑΦΟ)
        If Not Timologisi_OK() Then
            ProceedWithEmail = False
            Exit Sub
        End If
        '************************************************
        ':::: START OF NEW TEXNIKH PROTASIS ASF ::::
        '************************************************
        With rsPROTID
            ' A client-side keyset cursor with optimistic locking lets one recordset both read the
            ' TOP 1 rows and add or edit through AddNew/Update; one-row cache and page sizes suit
            ' the single-row queries used here.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
        End With
        ' Everything from here to the commit runs in one transaction, so the header, the deletes
        ' and the detail inserts are either all kept or all undone.
        connPROTAS.BeginTrans()
        Try
        With rsPROTID
            ' Reads the row with the highest PROSF_ID; an empty table gives 0, so the first
            ' proposal ever saved gets PROSF_ID 1.
            .Open("SELECT TOP 1 * FROM PROTMAS   ORDER BY PROSF_ID DESC        ")
            '
            If .EOF Then
                NEWPROT_ID = 0
            Else
                NEWPROT_ID = .Fields("PROSF_ID").Value
            End If
            '
            Fix_Arith_Protasis(DIKEO_APOTH_ASF, False)
            ' Both labels at "0" means the form holds a proposal never saved. It gets PROSF_ID one
            ' past the current maximum (a top value of 41 gives 42), and PROT_ID is
            ' DIKEO_APOTH_ASF plus one after the earlier Fix_Arith_Protasis call. The contract
            ' number and PROT_SEND are reset to 0.
            If lblPROTID.Text = "0" And lblPROSFID.Text = "0" Then
                .AddNew()
                NEWPROT_ID = NEWPROT_ID + 1
                DIKEO_APOTH_ASF = DIKEO_APOTH_ASF + 1
                txtARITHSYMV.MyText = CStr(0)
                .Fields("PROT_SEND").Value = 0
                Fix_Arith_Protasis(0, True)
            End If
            'ΕΛΕΓΧΟΣ ΓΙΑ ΤΗΝ ΠΕΡΙΠΤΩΣΗ ΠΟΥ ΠΕΡΙΠΤΩΣΗ ΚΑΛΕΙ ΤΗΝ CAR_MAS (CAR_TMA) - 
            If lblPROTID.Text = "0" And lblPROSFID.Text <> "0" Then
                ' Only the PROSF_ID label is set, so a new row is added under that existing
                ' PROSF_ID ("15" gives 15) instead of the next free one; PROT_ID is still
                ' incremented.
                .AddNew()
                NEWPROT_ID = CInt(CDec(lblPROSFID.Text.Trim()))
                DIKEO_APOTH_ASF = DIKEO_APOTH_ASF + 1
                txtARITHSYMV.MyText = CStr(0)
                .Fields("PROT_SEND").Value = 0
                Fix_Arith_Protasis(0, True)
            End If
            '
            If lblPROTID.Text <> "0" Then
                'ΜΗΝΥΜΑ ΔΙΑΛΟΓΟΥ
                X = MessageBox.Show("Για αποθήκευση με τον ΙΔΙΟ ΑΡΙΘΜΟ Πρότασης πατήστε 'Ναι'(Yes) " & vbCrLf & "Για αποθήκευση με       ΝΕΟ  ΑΡΙΘΜΟ Πρότασης πατήστε 'Όχι'(No) " & vbCrLf & "Για ΑΚΥΡΩΣΗ της αποθήκευσης πατήστε 'Άκυρο' (Cancel)    ", "ΕΠΙΛΟΓΕΣ ΑΠΟΘΗΚΕΥΣΗΣ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                ' Cancel happens before any field is written, so rolling back and closing leaves
                ' the database as it was.
                If X = Windows.Forms.DialogResult.Cancel Then
                    connPROTAS.RollbackTrans()
                    rsPROTID.Close()
                    ProceedWithEmail = False
                    Exit Sub
                ElseIf X = Windows.Forms.DialogResult.Yes Then
                    'ΑΝΟΙΓΟΥΜΕ ΤΗΝ ΠΕΡΙΠΤΩΣΗ ΓΙΑ ΑΛΛΑΓΕΣ
                    rsPROTID.Close()
                    ' Yes reloads exactly the row keyed by both labels. Without AddNew, the field
                    ' assignments below edit that row and Update overwrites it. AddNew is used
                    ' only if the row is no longer there.
                    rsPROTID.Open("SELECT TOP 1 * FROM PROTMAS                     WHERE  PROSF_ID = " & CDec(lblPROSFID.Text) & " AND    PROT_ID  = " & CDec(lblPROTID.Text) & " ")
                    'ΕΛΕΓΧΟΣ ΓΙΑ ΤΗΝ ΠΡΟΤΑΣΗ
                    If .EOF Then
                        .AddNew()
                    End If
                    ' Both numbers come from the labels, so the header and the detail tables below
                    ' are rewritten under the same key.
                    NEWPROT_ID = CInt(CDec(lblPROSFID.Text))
                    DIKEO_APOTH_ASF = CInt(CDec(lblPROTID.Text))
                Else
                    'ΑΠΟΘΗΚΕΥΣΗ ΜΕ ΝΕΟ ΑΡΙΘΜΟ
                    .AddNew()
                    ' No saves a copy with PROSF_ID one past the maximum read at the start, so the
                    ' previously saved proposal stays untouched.
                    NEWPROT_ID = NEWPROT_ID + 1
                    DIKEO_APOTH_ASF = DIKEO_APOTH_ASF + 1
                    txtARITHSYMV.MyText = CStr(0)
                    .Fields("PROT_SEND").Value = 0
                    Fix_Arith_Protasis(0, True)
                End If
            End If
            ' All the branches meet here, with the recordset positioned either on a new row or on
            ' the existing row being overwritten.
            .Fields("PROSF_ID").Value = NEWPROT_ID
            .Fields("PROT_ID").Value = DIKEO_APOTH_ASF
            'From the new version onwards we save the arithmos symvolaiou for each proposal
            If Trim(txtARITHSYMV.MyText) = "" Then
                ' Blank numeric text boxes are stored as 0, and the same pattern is repeated
                ' below. Text that CDec cannot parse raises an error, which the Catch turns into a
                ' rollback.
                .Fields("ARITH_SYMV").Value = 0
            Else
                .Fields("ARITH_SYMV").Value = CDec(txtARITHSYMV.MyText)
            End If

            If Trim(txt_PEL_CIF.MyText) = "" Then
                .Fields("PEL_CIF").Value = 0
            Else
                .Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
            End If
            .Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
            ' The key is built from the trimmed surname followed directly by the trimmed first
            ' name, then passed through COLLATING_SEQUENCE_STRING.
            .Fields("PEL_KEYON").Value = COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim() & txt_PEL_ONOM.MyText.Trim())
            .Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
            .Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
            .Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
            .Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
            .Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
            .Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
            If txt_PEL_TAXKO.MyText.Trim() = "" Then
                .Fields("PEL_TAXKO").Value = 0
            Else
                .Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
            End If
            .Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
            .Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
            .Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
            If txt_PEL_CODEPAG.MyText.Trim() = "" Then
                .Fields("PEL_CODEPAG").Value = 0
            Else
                .Fields("PEL_CODEPAG").Value = CDec(txt_PEL_CODEPAG.MyText.Trim())
            End If
            .Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
            .Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
            .Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)
            ' Date text boxes are stored through CTOS and not as typed.
            .Fields("PEL_HMGEN").Value = CTOS(txt_PEL_HMGEN.MyText)
            ' Str puts a leading space before a non-negative number, and Trim removes it, so index
            ' 2 is stored as "2" and no selection as "-1".
            .Fields("PEL_OIK_KATAST").Value = Trim(Str(cmb_PEL_OIK_KATAST.SelectedIndex))
            .Fields("PEL_CODE_TEKN").Value = Trim(Str(cmb_PEL_CODE_TEKN.SelectedIndex))
            .Fields("PEL_FYLO").Value = Trim(Str(cmb_PEL_FYLO.SelectedIndex))
            .Fields("PEL_HM_ADEIAS").Value = CTOS(txt_PEL_HM_ADEIAS.MyText)
            .Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)
            .Fields("PEL_ODHG_IDIOS").Value = chk_PEL_ODHG_IDIOS.Checked
            .Fields("ODHG1_EPON").Value = Trim(txt_ODHG1_EPON.MyText)
            .Fields("ODHG1_ONOM").Value = Trim(txt_ODHG1_ONOM.MyText)
            .Fields("ODHG1_PATRON").Value = Trim(txt_ODHG1_PATRON.MyText)
            .Fields("ODHG1_HMGEN").Value = CTOS(txt_ODHG1_HMGEN.MyText)
            .Fields("ODHG1_OIK_KATAST").Value = Trim(Str(cmb_ODHG1_OIK_KATAST.SelectedIndex))
            .Fields("ODHG1_CODE_TEKN").Value = Trim(Str(cmb_ODHG1_CODE_TEKN.SelectedIndex))
            .Fields("ODHG1_FYLO").Value = Trim(Str(cmb_ODHG1_FYLO.SelectedIndex))
            .Fields("ODHG1_HM_ADEIAS").Value = CTOS(txt_ODHG1_HM_ADEIAS.MyText)
            .Fields("ODHG1_ARI_DIPLOM").Value = Trim(txt_ODHG1_ARI_DIPLOM.MyText)
            If txt_ODHG1_CODEPAG.MyText.Trim() = "" Then
                .Fields("ODHG1_CODEPAG").Value = 0
            Else
                .Fields("ODHG1_CODEPAG").Value = CDec(txt_ODHG1_CODEPAG.MyText.Trim())
            End If
            .Fields("ODHG2_EPON").Value = Trim(txt_ODHG2_EPON.MyText)
            .Fields("ODHG2_ONOM").Value = Trim(txt_ODHG2_ONOM.MyText)
            .Fields("ODHG2_PATRON").Value = Trim(txt_ODHG2_PATRON.MyText)
            .Fields("ODHG2_HMGEN").Value = CTOS(txt_ODHG2_HMGEN.MyText)
            .Fields("ODHG2_OIK_KATAST").Value = Trim(Str(cmb_ODHG2_OIK_KATAST.SelectedIndex))
            .Fields("ODHG2_CODE_TEKN").Value = Trim(Str(cmb_ODHG2_CODE_TEKN.SelectedIndex))
            .Fields("ODHG2_FYLO").Value = Trim(Str(cmb_ODHG2_FYLO.SelectedIndex))
            .Fields("ODHG2_HM_ADEIAS").Value = CTOS(txt_ODHG2_HM_ADEIAS.MyText)
            .Fields("ODHG2_ARI_DIPLOM").Value = Trim(txt_ODHG2_ARI_DIPLOM.MyText)
            If txt_ODHG2_CODEPAG.MyText.Trim() = "" Then
                .Fields("ODHG2_CODEPAG").Value = 0
            Else
                .Fields("ODHG2_CODEPAG").Value = CDec(txt_ODHG2_CODEPAG.MyText.Trim())
            End If
            .Fields("ODHG3_EPON").Value = Trim(txt_ODHG3_EPON.MyText)
            .Fields("ODHG3_ONOM").Value = Trim(txt_ODHG3_ONOM.MyText)
            .Fields("ODHG3_PATRON").Value = Trim(txt_ODHG3_PATRON.MyText)
            .Fields("ODHG3_HMGEN").Value = CTOS(txt_ODHG3_HMGEN.MyText)
            .Fields("ODHG3_OIK_KATAST").Value = Trim(Str(cmb_ODHG3_OIK_KATAST.SelectedIndex))
            .Fields("ODHG3_CODE_TEKN").Value = Trim(Str(cmb_ODHG3_CODE_TEKN.SelectedIndex))
            .Fields("ODHG3_FYLO").Value = Trim(Str(cmb_ODHG3_FYLO.SelectedIndex))
            .Fields("ODHG3_HM_ADEIAS").Value = CTOS(txt_ODHG3_HM_ADEIAS.MyText)
            .Fields("ODHG3_ARI_DIPLOM").Value = Trim(txt_ODHG3_ARI_DIPLOM.MyText)
            If txt_ODHG3_CODEPAG.MyText.Trim() = "" Then
                .Fields("ODHG3_CODEPAG").Value = 0
            Else
                .Fields("ODHG3_CODEPAG").Value = CDec(txt_ODHG3_CODEPAG.MyText.Trim())
            End If
            ' The period radio buttons are stored as four separate booleans.
            .Fields("CAR_MAS_ETHS").Value = rdb_CAR_ASF_ETHS.Checked
            .Fields("CAR_MAS_EKSAM").Value = rdb_CAR_ASF_EKSAM.Checked
            .Fields("CAR_MAS_TRIM").Value = rdb_CAR_ASF_TRIM.Checked
            .Fields("CAR_MAS_USER_DIARK").Value = rdb_CAR_ASF_USER_DIARK.Checked
            ' This combo's item text itself is the value. Items.Item with SelectedIndex -1 raises
            ' an error, so a selection is required, as it is for the other combos read the same
            ' way below.
            .Fields("CAR_MAS_BM_BATH").Value = CDec(Trim(cmb_CAR_ASF_BM_BATH.Items.Item(cmb_CAR_ASF_BM_BATH.SelectedIndex)))
            .Fields("CAR_MAS_HM_ENARKS").Value = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
            .Fields("CAR_MAS_HM_LHKS").Value = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
            ' Characters 41 to 50 of the item text hold the code that is stored. Item text shorter
            ' than 41 characters gives an empty string, which CDec rejects.
            .Fields("CAR_MAS_EDRA").Value = CDec(Trim(VB.Mid(cmb_CAR_ASF_EDRA.Items.Item(cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10)))
            .Fields("CAR_MAS_PROTO_ETOS").Value = CDec(Trim(txt_CAR_ASF_PROTO_ETOS.MyText))
            ' Same fixed-column layout as the seat combo, but the code sits at characters 101 to
            ' 110.
            .Fields("CAR_MAS_XRH_KEY").Value = CDec(Trim(VB.Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
            .Fields("CAR_MAS_IPPOI").Value = CDec(Trim(txt_CAR_ASF_IPPOI.MyText))
            .Fields("CAR_MAS_KYB").Value = CDec(Trim(txt_CAR_ASF_KYB.MyText))
            .Fields("CAR_MAS_THESEIS").Value = CDec(Trim(txt_CAR_ASF_THESEIS.MyText))
            ' The commercial value is read from MyValue, not MyText like the other boxes.
            .Fields("CAR_MAS_COMM_VALUE").Value = CDec(Trim(txt_CAR_ASF_COMM_VALUE.MyValue))
            .Fields("CAR_MAS_ARITH_KYKL").Value = Trim(txt_CAR_ASF_ARITH_KYKL.MyText)
            .Fields("CAR_MAS_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
            .Fields("CAR_MAS_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)
            .Fields("CAR_MAS_XROMA").Value = CDec(Trim(VB.Mid(cmb_CAR_ASF_XROMA.Items.Item(cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)))
            .Fields("CAR_MAS_ADASM").Value = chk_CAR_ASF_ADASM.Checked
            .Fields("CAR_MAS_PAKET").Value = chk_CAR_ASF_PAKET.Checked
            If chk_CAR_ASF_PAKET.Checked Then
                ' The package code is read from characters 76 to 80 and only when the package box
                ' is checked; otherwise 0 is stored.
                .Fields("CAR_MAS_PAKET_KEY").Value = CDec(Trim(VB.Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))
            Else
                .Fields("CAR_MAS_PAKET_KEY").Value = 0
            End If
            ' These and the totals below come from form-level fields and are stored as they stand,
            ' without being recomputed here.
            .Fields("CAR_MAS_NEOHL").Value = tmpILIKIA_POS
            .Fields("CAR_MAS_NEODH").Value = tmpETHDIPL_POS
            '********************************************************
            '********************************************************
            '********************************************************
            .Fields("CAR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
            .Fields("CAR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
            .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
            .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
            .Fields("CAR_MAS_TOTAL_TEO").Value = tmpTOTAL_TEOAY
            .Fields("CAR_MAS_TOTAL_EPIKU").Value = tmpTOTAL_EPIKU
            .Fields("CAR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
            .Fields("CAR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA
            '********************************************************
            '********************************************************
            '********************************************************
            .Fields("CAR_MAS_PRA_CIF").Value = CDec(Trim(cmb_CAR_ASF_PRA_CIF.Items.Item(cmb_CAR_ASF_PRA_CIF.SelectedIndex)))
            ' The producer's name is copied from the label next to the combo, not looked up from
            ' the selected CIF.
            .Fields("CAR_MAS_PRA_EPON").Value = lblPraOnom.Text
            If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
                .Fields("CAR_MAS_PRA_SYNERGA").Value = 0
            Else
                .Fields("CAR_MAS_PRA_SYNERGA").Value = CDec(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText))
            End If
            '
            .Fields("TODAYS_DATE").Value = Todays_Date
            '
            .Update()
        End With
        ' The recordset is closed so the same object can be reused for the detail tables.
        rsPROTID.Close()
        'UPDATE THE DETAILS TABLES
        'ΑΝΑΛΥΤΙΚΑ ΤΗΣ ΠΡΟΤΑΣΗΣ
        rsPROTID.Open("DELETE * FROM PROTKAL                 WHERE  PROSF_ID = " & NEWPROT_ID & " AND    PROT_ID  = " & DIKEO_APOTH_ASF & " ")
        ' The DELETE above removes every PROTKAL row of this key pair, so saving again replaces
        ' the coverage list instead of adding to it. This TOP 1 select then gives an updatable
        ' recordset to add rows to.
        rsPROTID.Open("SELECT TOP 1 * FROM PROTKAL")
        'ΚΑΛΥΨΗ ΚΑΠΟΙΑ
        For CAR_INDX = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
            ' List rows with a blank first column are skipped.
            If Not (lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).Text.Trim() = "") Then
                With rsPROTID
                    .AddNew()
                    .Fields("PROSF_ID").Value = NEWPROT_ID
                    .Fields("PROT_ID").Value = DIKEO_APOTH_ASF
                    ' Column mapping: the item text is the coverage code and SubItems 2 to 7 hold
                    ' the amounts; SubItems(1) is not stored.
                    .Fields("CAR_MASC_KALYPS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).Text))
                    .Fields("CAR_MASC_KEFAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).SubItems(2).Text))
                    .Fields("CAR_MASC_APALAG").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).SubItems(3).Text))
                    .Fields("CAR_MASC_EKPTOS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).SubItems(4).Text))
                    .Fields("CAR_MASC_EPIVAR").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).SubItems(5).Text))
                    .Fields("CAR_MASC_KATH_ASF").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).SubItems(6).Text))
                    ' Both premium fields receive the same column 6 value on save.
                    .Fields("CAR_MASC_KATH_ASF_YPOL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).SubItems(6).Text))
                    If lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).SubItems(7).Text.Trim() = "" Then
                        .Fields("CAR_MASC_PAKET").Value = 0
                    Else
                        .Fields("CAR_MASC_PAKET").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).SubItems(7).Text))
                    End If
                    ' The item's Tag, not a visible column, supplies CAR_MASC_YPKAL.
                    .Fields("CAR_MASC_YPKAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(CInt(CAR_INDX)).Tag))
                    .Update()
                End With
            End If
        Next CAR_INDX
        rsPROTID.Close()
        'ΕΚΠΤΩΣΕΙΣ ΕΠΙΒΑΡΥΝΣΕΙΣ
        rsPROTID.Open("DELETE * FROM PROTEKPEPI              WHERE  PROSF_ID = " & NEWPROT_ID & " AND    PROT_ID  = " & DIKEO_APOTH_ASF & " ")
        rsPROTID.Open("SELECT TOP 1 * FROM PROTEKPEPI")
        'ΕΚΠΤΩΣΕΙΣ
        For CAR_INDX = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            ' Only checked discount items are stored, with code, percentage and amount from the
            ' text, SubItems(2) and SubItems(3); the end date is written as an empty string.
            If lvw_CAR_ASF_EKPTOS.Items(CInt(CAR_INDX)).Checked Then
                With rsPROTID
                    .AddNew()
                    .Fields("PROSF_ID").Value = NEWPROT_ID
                    .Fields("PROT_ID").Value = DIKEO_APOTH_ASF
                    .Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(CInt(CAR_INDX)).Text))
                    .Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(CInt(CAR_INDX)).SubItems(2).Text))
                    .Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(CInt(CAR_INDX)).SubItems(3).Text))
                    .Fields("CAR_MASB_HM_LHKS").Value = ""
                    '
                    .Fields("CAR_MASB_IS_EKPTOS").Value = True
                    .Fields("CAR_MASB_IS_EPIVAR").Value = False
                    '
                    .Update()
                End With
            End If
        Next CAR_INDX
        'ΕΠΙΒΑΡΥΝΣΕΙΣ
        For CAR_INDX = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            ' Surcharges use the same columns as discounts, with the flags reversed.
            If lvw_CAR_ASF_EPIVAR.Items(CInt(CAR_INDX)).Checked Then
                With rsPROTID
                    .AddNew()
                    .Fields("PROSF_ID").Value = NEWPROT_ID
                    .Fields("PROT_ID").Value = DIKEO_APOTH_ASF
                    .Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(CInt(CAR_INDX)).Text))
                    .Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(CInt(CAR_INDX)).SubItems(2).Text))
                    .Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(CInt(CAR_INDX)).SubItems(3).Text))
                    .Fields("CAR_MASB_HM_LHKS").Value = ""
                    '
                    .Fields("CAR_MASB_IS_EKPTOS").Value = False
                    .Fields("CAR_MASB_IS_EPIVAR").Value = True
                    '
                    .Update()
                End With
            End If
        Next CAR_INDX
        Catch
            ' If the error struck during AddNew or an edit, the pending row is cancelled before
            ' closing, so the open recordset does not hold unsaved changes when the rollback runs.
            If (rsPROTID.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                If rsPROTID.EditMode <> ADODB.EditModeEnum.adEditNone Then rsPROTID.CancelUpdate()
                rsPROTID.Close()
            End If
            ' The rollback undoes the header write, the deletes and any detail rows already added.
            ' The exception is then rethrown, so the success message is never shown.
            connPROTAS.RollbackTrans()
            ProceedWithEmail = False
            Throw
        End Try
        ' The commit is reached only after all three tables are written. The recordset is still
        ' open on PROTEKPEPI and is closed next.
        connPROTAS.CommitTrans()
        '
        rsPROTID.Close()
        ' The date field is refreshed from the same Todays_Date value stored in TODAYS_DATE,
        ' converted back with STOC.
        txt_TODAYS_DATE.MyText = STOC(Todays_Date)
        '
        lblPROSFID.Text = NEWPROT_ID.ToString().Trim()
        ' With both labels now non-zero, the next click on save takes the Yes/No/Cancel branch
        ' instead of creating another new proposal.
        lblPROTID.Text = DIKEO_APOTH_ASF.ToString().Trim()
        '
        ':::ΕΜΦΑΝΙΣΗ ΜΗΝΥΜΑΤΟΣ ΕΠΙΤΥΧΙΑΣ
        MessageBox.Show("Η πρόταση αποθηκεύτηκε επιτυχώς!", "ΕΠΙΤΥΧΗΣ ΑΠΟΘΗΚΕΥΣΗ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ':::: END OF NEW TEXNIKH PROTASIS ASF ::::
    End Sub
End Class
