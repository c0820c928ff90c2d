' Saves the car insurance proposal shown on this form into three tables, all inside one
' transaction on connPROTAS. The click handler first runs the date checks, the plate-number check
' and Timologisi_OK, and returns early with ProceedWithEmail cleared if any of them fails. It then
' picks the two identifiers, PROSF_ID and PROT_ID, from the form labels, the highest stored
' PROSF_ID and, for an already numbered proposal, the user's Yes/No/Cancel answer. The header row
' in PROTMAS is written from the controls. The PROTKAL and PROTEKPEPI rows for that identifier
' pair are then deleted and rebuilt from the list views. On success the labels receive the
' identifiers used, so the next save of the same form takes the existing-proposal path.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' The single recordset rs is reused for every table in turn. Each Open must follow a Close or
	''' a command that returns no rows, because an open ADO recordset cannot be opened again.
	''' </summary>
	Private Sub cmdSAVE_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdSAVE.Click
        Dim rs As New ADODB.Recordset
        Dim tmpProsfID As Integer
        Dim tmpProtID As Integer
        Dim I As Short

        ' The flag starts True, and every early return below sets it False before leaving, so on
        ' the normal path it stays True only when the save reached its end.
        ProceedWithEmail = True 'An poutana svistei!!! gia na mh kanei email. na to thymitho 

        'kanw elegxous an einai oles oi anagkaies times kai xwris skoupidia!!!!
        'elegxw ta en arkei! + bm!
        If Not Validate_CAR_ASF_HM_ENARKS() Then
            ProceedWithEmail = False 'An poutana svistei!!! gia na mh kanei email. na to thymitho
            Exit Sub
        End If
        'elegxw ta lhkse!
        If Not Validate_CAR_ASF_HM_LHKS() Then
            ProceedWithEmail = False 'An poutana svistei!!! gia na mh kanei email. na to thymitho
            Exit Sub
        End If
        'elegxw to bm_bath!
        If Not Validate_CAR_ASF_HM_BM() Then
            ProceedWithEmail = False 'An poutana svistei!!! gia na mh kanei email. na to thymitho 
            Exit Sub
        End If

        ' An empty or all-space plate number blocks the save. The message goes to lblStatus rather
        ' than to a dialog.
        If txt_CAR_ASF_ARITH_KYKL.MyText.Trim = "" Then
            lblStatus.Text = "Ο Αριθμός Κυκλοφορίας είναι υποχρεωτικός για την αποθήκευση της Πρότασης!!"
            ProceedWithEmail = False 'An poutana svistei!!! gia na mh kanei email. na to thymitho 
            Exit Sub
        Else
            ' Writing the normalized text back into the control matters because CAR_MAS_ARITH_KYKL
            ' below is read from the control, not from a local.
            txt_CAR_ASF_ARITH_KYKL.MyText = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText) 'bgazei ta kena kai ta kane kefalaia
        End If
        'TELOS elegxwn gia ta En Arkei kai Bm_bath

        '10-3-2009 ADEIA TIMOLOGISIS. ELEGXW AN YPAPTEI H OCHI!!!
        'An DEN YPARXEI tote gyrnaw false kai ara DEN APOHHKEVEIE H PROTASH
        If Timologisi_OK() = False Then
            ProceedWithEmail = False 'An poutana svistei!!! gia na mh kanei email. na to thymitho
            Exit Sub
        End If
        'TELOS ADEIA TIMOLOGISHS!

        'ANALITIKA STA SAVE PROTASHS!!
        '
        '1 ANALH8H PROTASH!
        '1 AN EXW (lblPROTID.TEXT=0 και lblPROSFID=0  tote πρόκειται για απολύτως νέα πρόταση)
        '2 AN EXW (lblPROTID.TEXT=0 και lblPROSFID<>0 tote πρόκειται για αποθήκευση πρότασης σε κενο Πρωτ. xωρίς να
        '    χαθεί ο αρχικός αυτό-έκδοτος αριθμός πρωτ.)

        '2 APOTHKEYSH IDIAS PROTASH!
        '3 AN EXW (lblPROTID.TEXT<>0 και lblPROSFID<>0 tote πρόκειται για Αποθήκευση πρότασης  
        '    όπου δίνω επιλογή :
        '  α  On Yes: Με τον ίδιο αριθμό Πρωτ. (ίδιο  lblPROTID.TEXT & Prosf_id)
        '  β  Οn       NO: Νέο πρωτό/λιο στον όποιο και γίνεται Dim Μανουαλι η Ενημέρωση...
        '  γ  Αν πατηθεί κουμπί: Cancel  τότε είναι ΑΚΥΡΩΣΗ της τρέχουσας Αποθήκευσης.


        'Αρχικοποιω το PROSFID. Θα πάρει τις τιμές που θέλω στη συνέχεια
        'Αρχικοποιω το PROTID. Θα πάρει τις τιμές που θέλω στη συνέχεια

        With rs
            ' A client-side keyset cursor with optimistic locking lets AddNew and Update write
            ' through this recordset. These settings are made only once here, so they serve every
            ' later Open as well.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
        End With


        ' The transaction opens before the highest id is read, so the id lookup, the header row
        ' and both child tables are committed or rolled back together.
        connPROTAS.BeginTrans()
        Try

        ' Reads the row with the largest PROSF_ID. An empty table gives 0, so the first proposal
        ' ever saved gets 1. Example: if the largest stored value is 57, a brand-new proposal gets
        ' 58. The recordset stays on this row, and the AddNew calls below append a new record to
        ' it.
        rs.Open("SELECT TOP 1 * FROM PROTMAS   ORDER BY PROSF_ID DESC        ")
        If rs.EOF = True Then
            tmpProsfID = 0
        Else
            tmpProsfID = rs.Fields("PROSF_ID").Value
        End If
        ' tmpProtID still holds its default 0 when it is passed here. The increments below add 1
        ' to whatever it holds after this call.
        Fix_Arith_Protasis(tmpProtID, False)

        ' The three branches are exclusive: the first two require lblPROTID "0" and differ only in
        ' lblPROSFID, while the third requires a non-"0" lblPROTID. The labels are compared as
        ' text, so only the exact string "0" counts as zero.
        If lblPROTID.Text = "0" And lblPROSFID.Text = "0" Then 'ΝΕΑ ΠΡΟΤΑΣΗ!
            rs.AddNew()
            ' For a new proposal, both ids move one past their current values, ARITH_SYMV is reset
            ' to "0" and PROT_SEND starts at 0 on the new record.
            tmpProsfID = tmpProsfID + 1
            tmpProtID = tmpProtID + 1
            txtARITHSYMV.MyText = "0"
            rs.Fields("PROT_SEND").Value = 0
            Fix_Arith_Protasis(0, True)
        End If

        ' Keeps the PROSF_ID already shown on the form and only advances PROT_ID, so the new row
        ' shares its PROSF_ID with earlier rows. Example: lblPROSFID "12" stores PROSF_ID 12 on
        ' the new row.
        If lblPROTID.Text = "0" And lblPROSFID.Text <> "0" Then 'ΝΕΑ ΠΡΟΤΑΣΗ 2ης ΣΕΙΡΑΣ !!!
            rs.AddNew()
            tmpProsfID = CInt(CDec(lblPROSFID.Text.Trim))
            tmpProtID = tmpProtID + 1
            txtARITHSYMV.MyText = "0"
            rs.Fields("PROT_SEND").Value = 0
            Fix_Arith_Protasis(0, True)
        End If



        If lblPROTID.Text <> "0" Then 'Αν έχει Protasis_nbr τότε ΕΕΜΦΑΝΙΣΕ MessageBox!!!!

            ' This dialog appears only for a proposal that already has a PROT_ID, and the
            ' transaction is already open while it waits.
            Dim myResult As System.Windows.Forms.DialogResult = MessageBox.Show("Για αποθήκευση με τον ΙΔΙΟ ΑΡΙΘΜΟ Πρότασης πατήστε 'Ναι'(Yes) " & vbCrLf & "Για αποθήκευση με       ΝΕΟ  ΑΡΙΘΜΟ Πρότασης πατήστε 'Όχι'(No) " & vbCrLf & "Για ΑΚΥΡΩΣΗ της αποθήκευσης πατήστε 'Άκυρο' (Cancel)    ", "ΕΠΙΛΟΓΕΣ ΑΠΟΘΗΚΕΥΣΗΣ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If myResult = System.Windows.Forms.DialogResult.Cancel Then ' 
                ProceedWithEmail = False
                ' Cancel rolls back the transaction, which so far holds only the id lookup, closes
                ' rs and leaves the labels unchanged.
                connPROTAS.RollbackTrans()
                rs.Close()
                Exit Sub
            ElseIf myResult = System.Windows.Forms.DialogResult.Yes Then '
                ' Yes reopens the recordset on the stored row, using both ids from the labels, so
                ' the field assignments below overwrite that row instead of adding one.
                rs.Close()

                rs.Open("SELECT TOP 1 * FROM PROTMAS                     WHERE  PROSF_ID = " & CDec(lblPROSFID.Text) & " AND    PROT_ID  = " & CDec(lblPROTID.Text) & " ")

                ' If that pair is no longer in PROTMAS, a new row is added with the same ids, so
                ' Yes still saves under the numbers shown.
                If rs.EOF = True Then
                    rs.AddNew()
                End If

                tmpProsfID = CInt(CDec(lblPROSFID.Text))
                tmpProtID = CInt(CDec(lblPROTID.Text))

            Else
                ' No, the only other result of YesNoCancel, is handled like a brand-new proposal.
                ' It takes the next PROSF_ID after the stored maximum and the next PROT_ID, and
                ' the current row on rs stays as it is.
                rs.AddNew()
                tmpProsfID = tmpProsfID + 1
                tmpProtID = tmpProtID + 1
                txtARITHSYMV.MyText = "0" 'Τώρα που πήγε Νέα Πρ.Άρ.Συμβ. αυτού του Πρωτ. = 0
                rs.Fields("PROT_SEND").Value = 0 'Match και της λογικής με την Πρ.Συμβολαιογ. που προφανώς δεν έγινε
                Fix_Arith_Protasis(0, True)
            End If


        End If

        ' Every path reaches this point with rs on a new or an existing row. The chosen ids are
        ' written to it, and the same pair keys the child rows below.
        rs.Fields("PROSF_ID").Value = tmpProsfID ' Ενημέρωση των Πρωτ.ΙΔ
        rs.Fields("PROT_ID").Value = tmpProtID

        ' Blank numeric text boxes are stored as 0. Any other text goes through CDec, and text it
        ' cannot convert raises an error that lands in the Catch and rolls back the whole save.
        If Trim(txtARITHSYMV.MyText) = "" Then
            rs.Fields("ARITH_SYMV").Value = 0
        Else
            rs.Fields("ARITH_SYMV").Value = CDec(txtARITHSYMV.MyText)
        End If

        'Τελικα αυτό το πεδίο ενώνει το Επωνυμο και το Όνομα. Το ονόμασα Επωνυμ.Πελάτη Δηλ. Επών + " " + Ονομ
        If Trim(txt_PEL_CIF.MyText) = "" Then
            rs.Fields("PEL_CIF").Value = 0
        Else
            rs.Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
        End If
        rs.Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
        ' The key joins the trimmed surname and first name with no separator before
        ' COLLATING_SEQUENCE_STRING is applied. PEL_EPON and PEL_ONOM, by contrast, are stored
        ' apart.
        rs.Fields("PEL_KEYON").Value = COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim & txt_PEL_ONOM.MyText.Trim) 'OK
        rs.Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
        rs.Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
        rs.Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
        rs.Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
        rs.Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
        rs.Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
        If txt_PEL_TAXKO.MyText.Trim = "" Then
            rs.Fields("PEL_TAXKO").Value = 0
        Else
            rs.Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
        End If
        rs.Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
        rs.Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
        rs.Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
        If txt_PEL_CODEPAG.MyText.Trim = "" Then
            rs.Fields("PEL_CODEPAG").Value = 0
        Else
            rs.Fields("PEL_CODEPAG").Value = CDec(txt_PEL_CODEPAG.MyText.Trim)
        End If
        rs.Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
        rs.Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
        rs.Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)

        ' Dates pass through CTOS before they are stored, and every date text box in this method
        ' goes through the same conversion.
        rs.Fields("PEL_HMGEN").Value = CTOS(txt_PEL_HMGEN.MyText)
        ' A combo choice is stored as its index in text form. Str$ puts a leading space before
        ' non-negative numbers, and Trim removes it. Example: SelectedIndex 2 gives " 2", then
        ' "2", while no selection gives "-1".
        rs.Fields("PEL_OIK_KATAST").Value = Trim(Str$(cmb_PEL_OIK_KATAST.SelectedIndex))
        rs.Fields("PEL_CODE_TEKN").Value = Trim(Str$(cmb_PEL_CODE_TEKN.SelectedIndex))
        rs.Fields("PEL_FYLO").Value = Trim(Str$(cmb_PEL_FYLO.SelectedIndex))
        rs.Fields("PEL_HM_ADEIAS").Value = CTOS(txt_PEL_HM_ADEIAS.MyText)
        rs.Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)
        rs.Fields("PEL_ODHG_IDIOS").Value = chk_PEL_ODHG_IDIOS.Checked
        '
        rs.Fields("ODHG1_EPON").Value = Trim(txt_ODHG1_EPON.MyText)
        rs.Fields("ODHG1_ONOM").Value = Trim(txt_ODHG1_ONOM.MyText)
        rs.Fields("ODHG1_PATRON").Value = Trim(txt_ODHG1_PATRON.MyText)
        rs.Fields("ODHG1_HMGEN").Value = CTOS(txt_ODHG1_HMGEN.MyText)
        rs.Fields("ODHG1_OIK_KATAST").Value = Trim(Str$(cmb_ODHG1_OIK_KATAST.SelectedIndex))
        rs.Fields("ODHG1_CODE_TEKN").Value = Trim(Str$(cmb_ODHG1_CODE_TEKN.SelectedIndex))
        rs.Fields("ODHG1_FYLO").Value = Trim(Str$(cmb_ODHG1_FYLO.SelectedIndex))
        rs.Fields("ODHG1_HM_ADEIAS").Value = CTOS(txt_ODHG1_HM_ADEIAS.MyText)
        rs.Fields("ODHG1_ARI_DIPLOM").Value = Trim(txt_ODHG1_ARI_DIPLOM.MyText)
        If txt_ODHG1_CODEPAG.MyText.Trim = "" Then
            rs.Fields("ODHG1_CODEPAG").Value = 0
        Else
            rs.Fields("ODHG1_CODEPAG").Value = CDec(txt_ODHG1_CODEPAG.MyText.Trim)
        End If
        '
        rs.Fields("ODHG2_EPON").Value = Trim(txt_ODHG2_EPON.MyText)
        rs.Fields("ODHG2_ONOM").Value = Trim(txt_ODHG2_ONOM.MyText)
        rs.Fields("ODHG2_PATRON").Value = Trim(txt_ODHG2_PATRON.MyText)
        rs.Fields("ODHG2_HMGEN").Value = CTOS(txt_ODHG2_HMGEN.MyText)
        rs.Fields("ODHG2_OIK_KATAST").Value = Trim(Str$(cmb_ODHG2_OIK_KATAST.SelectedIndex))
        rs.Fields("ODHG2_CODE_TEKN").Value = Trim(Str$(cmb_ODHG2_CODE_TEKN.SelectedIndex))
        rs.Fields("ODHG2_FYLO").Value = Trim(Str$(cmb_ODHG2_FYLO.SelectedIndex))
        rs.Fields("ODHG2_HM_ADEIAS").Value = CTOS(txt_ODHG2_HM_ADEIAS.MyText)
        rs.Fields("ODHG2_ARI_DIPLOM").Value = Trim(txt_ODHG2_ARI_DIPLOM.MyText)
        If txt_ODHG2_CODEPAG.MyText.Trim = "" Then
            rs.Fields("ODHG2_CODEPAG").Value = 0
        Else
            rs.Fields("ODHG2_CODEPAG").Value = CDec(txt_ODHG2_CODEPAG.MyText.Trim)
        End If

        rs.Fields("ODHG3_EPON").Value = Trim(txt_ODHG3_EPON.MyText)
        rs.Fields("ODHG3_ONOM").Value = Trim(txt_ODHG3_ONOM.MyText)
        rs.Fields("ODHG3_PATRON").Value = Trim(txt_ODHG3_PATRON.MyText)
        rs.Fields("ODHG3_HMGEN").Value = CTOS(txt_ODHG3_HMGEN.MyText)
        rs.Fields("ODHG3_OIK_KATAST").Value = Trim(Str$(cmb_ODHG3_OIK_KATAST.SelectedIndex))
        rs.Fields("ODHG3_CODE_TEKN").Value = Trim(Str$(cmb_ODHG3_CODE_TEKN.SelectedIndex))
        rs.Fields("ODHG3_FYLO").Value = Trim(Str$(cmb_ODHG3_FYLO.SelectedIndex))
        rs.Fields("ODHG3_HM_ADEIAS").Value = CTOS(txt_ODHG3_HM_ADEIAS.MyText)
        rs.Fields("ODHG3_ARI_DIPLOM").Value = Trim(txt_ODHG3_ARI_DIPLOM.MyText)
        If txt_ODHG3_CODEPAG.MyText.Trim = "" Then
            rs.Fields("ODHG3_CODEPAG").Value = 0
        Else
            rs.Fields("ODHG3_CODEPAG").Value = CDec(txt_ODHG3_CODEPAG.MyText.Trim)
        End If
        '
        rs.Fields("CAR_MAS_ETHS").Value = rdb_CAR_ASF_ETHS.Checked
        rs.Fields("CAR_MAS_EKSAM").Value = rdb_CAR_ASF_EKSAM.Checked
        rs.Fields("CAR_MAS_TRIM").Value = rdb_CAR_ASF_TRIM.Checked
        rs.Fields("CAR_MAS_USER_DIARK").Value = rdb_CAR_ASF_USER_DIARK.Checked

        ' Stores the selected item's text as a number, not its index. With no selection,
        ' SelectedIndex is -1 and Items throws, which rolls back the save.
        rs.Fields("CAR_MAS_BM_BATH").Value = CDec(Trim(CStr(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex))))
        rs.Fields("CAR_MAS_HM_ENARKS").Value = CTOS(txt_CAR_ASF_HM_ENARKS.MyText) 'Inception Date
        rs.Fields("CAR_MAS_HM_LHKS").Value = CTOS(txt_CAR_ASF_HM_LHKS.MyText)

        ' The numeric key sits in a fixed column range of the item text. Mid(…, 41, 10) takes
        ' characters 41 to 50, which are trimmed and converted. The same pattern reads characters
        ' 101 to 110 for CAR_MAS_XRH_KEY and 41 to 50 for CAR_MAS_XROMA.
        rs.Fields("CAR_MAS_EDRA").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex)), 41, 10)))

        ' These boxes have no blank check, so an empty entry reaches CDec, throws and fails the
        ' save.
        rs.Fields("CAR_MAS_PROTO_ETOS").Value = CDec(Trim(txt_CAR_ASF_PROTO_ETOS.MyText))

        rs.Fields("CAR_MAS_XRH_KEY").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10)))
        rs.Fields("CAR_MAS_IPPOI").Value = CDec(Trim(txt_CAR_ASF_IPPOI.MyText))
        rs.Fields("CAR_MAS_KYB").Value = CDec(Trim(txt_CAR_ASF_KYB.MyText))

        rs.Fields("CAR_MAS_THESEIS").Value = CDec(Trim(txt_CAR_ASF_THESEIS.MyText))
        rs.Fields("CAR_MAS_COMM_VALUE").Value = CDec(Trim(CStr(txt_CAR_ASF_COMM_VALUE.MyValue)))
        rs.Fields("CAR_MAS_ARITH_KYKL").Value = Trim(txt_CAR_ASF_ARITH_KYKL.MyText)

        rs.Fields("CAR_MAS_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
        rs.Fields("CAR_MAS_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)
        rs.Fields("CAR_MAS_XROMA").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex)), 41, 10)))
        rs.Fields("CAR_MAS_ADASM").Value = chk_CAR_ASF_ADASM.Checked
        rs.Fields("CAR_MAS_PAKET").Value = chk_CAR_ASF_PAKET.Checked
        If chk_CAR_ASF_PAKET.Checked Then
            ' The package key, characters 76 to 80 of the item, is read only when the package box
            ' is ticked. Otherwise 0 is stored, whatever the combo shows.
            rs.Fields("CAR_MAS_PAKET_KEY").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex)), 76, 5)))
        Else
            rs.Fields("CAR_MAS_PAKET_KEY").Value = 0
        End If

        ' These values come from form-level fields, not controls, and are stored unchanged. They
        ' must therefore already hold the totals for the current inputs when Save is clicked.
        rs.Fields("CAR_MAS_NEOHL").Value = tmpILIKIA_POS
        rs.Fields("CAR_MAS_NEODH").Value = tmpETHDIPL_POS
        rs.Fields("CAR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
        rs.Fields("CAR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
        rs.Fields("CAR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
        rs.Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
        rs.Fields("CAR_MAS_TOTAL_TEO").Value = tmpTOTAL_TEOAY
        rs.Fields("CAR_MAS_TOTAL_EPIKU").Value = tmpTOTAL_EPIKU
        rs.Fields("CAR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
        rs.Fields("CAR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA

        rs.Fields("CAR_MAS_PRA_CIF").Value = CDec(Trim(CStr(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex))))
        rs.Fields("CAR_MAS_PRA_EPON").Value = lblPraOnom.Text
        If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
            rs.Fields("CAR_MAS_PRA_SYNERGA").Value = 0
        Else
            rs.Fields("CAR_MAS_PRA_SYNERGA").Value = CDec(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText))
        End If

        ' The same Todays_Date value is shown to the user after the commit.
        rs.Fields("TODAYS_DATE").Value = Todays_Date

        ' Update writes the header row before the child tables are touched.
        rs.Update()
        rs.Close()

        ' Removing this pair's old coverage rows first makes the loop below a full replacement, so
        ' saving under the same numbers twice does not duplicate them. The DELETE returns no rows,
        ' which leaves rs closed and ready for the next Open.
        rs.Open("DELETE * FROM PROTKAL                 WHERE  PROSF_ID = " & tmpProsfID & " AND    PROT_ID  = " & tmpProtID & " ")
        ' This is opened only to get an updatable recordset on PROTKAL for AddNew; the row it
        ' returns is not used.
        rs.Open("SELECT TOP 1 * FROM PROTKAL")

        For I = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1

            ' Rows with a blank first column are skipped. For the rest, SubItems 2 to 7 and the
            ' Tag are read, and SubItems(1) is not stored.
            If lvw_CAR_ASF_ANAL.Items(I).Text.Trim <> "" Then

                rs.AddNew()
                rs.Fields("PROSF_ID").Value = tmpProsfID
                rs.Fields("PROT_ID").Value = tmpProtID
                rs.Fields("CAR_MASC_KALYPS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(I).Text))
                rs.Fields("CAR_MASC_KEFAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(I).SubItems(2).Text))
                rs.Fields("CAR_MASC_APALAG").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(I).SubItems(3).Text))
                rs.Fields("CAR_MASC_EKPTOS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(I).SubItems(4).Text))
                rs.Fields("CAR_MASC_EPIVAR").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(I).SubItems(5).Text))
                ' KATH_ASF and KATH_ASF_YPOL both receive SubItems(6), so the two start out equal.
                rs.Fields("CAR_MASC_KATH_ASF").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(I).SubItems(6).Text))
                rs.Fields("CAR_MASC_KATH_ASF_YPOL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(I).SubItems(6).Text))
                ' A blank package column is stored as 0. The other columns have no such check.
                If lvw_CAR_ASF_ANAL.Items(I).SubItems(7).Text.Trim = "" Then
                    rs.Fields("CAR_MASC_PAKET").Value = 0
                Else
                    rs.Fields("CAR_MASC_PAKET").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(I).SubItems(7).Text))
                End If
                rs.Fields("CAR_MASC_YPKAL").Value = CDec(Trim(CStr(lvw_CAR_ASF_ANAL.Items(I).Tag)))

                rs.Update()
            End If
        Next I
        rs.Close()

        ' Discounts and surcharges share PROTEKPEPI, so one delete clears both kinds for this pair
        ' before they are rebuilt.
        rs.Open("DELETE * FROM PROTEKPEPI              WHERE  PROSF_ID = " & tmpProsfID & " AND    PROT_ID  = " & tmpProtID & " ")

        rs.Open("SELECT TOP 1 * FROM PROTEKPEPI")

        For I = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            ' Only checked items are saved. Each discount row is marked IS_EKPTOS True and
            ' IS_EPIVAR False, and the surcharge loop sets the opposite pair, which is how the two
            ' kinds are told apart in the table.
            If lvw_CAR_ASF_EKPTOS.Items(I).Checked = True Then
                rs.AddNew()
                rs.Fields("PROSF_ID").Value = tmpProsfID
                rs.Fields("PROT_ID").Value = tmpProtID
                rs.Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(I).Text))
                rs.Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(I).SubItems(2).Text))
                rs.Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(I).SubItems(3).Text))
                rs.Fields("CAR_MASB_HM_LHKS").Value = ""
                rs.Fields("CAR_MASB_IS_EKPTOS").Value = True 'Είναι ΜΟΝΟ Έκπτωση
                rs.Fields("CAR_MASB_IS_EPIVAR").Value = False 'Είναι ΜΟΝΟ Έκπτωση
                rs.Update()
            End If
        Next I

        ' Uses the same open recordset as the discount loop, so both lists are appended to
        ' PROTEKPEPI without reopening it.
        For I = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(I).Checked = True Then
                rs.AddNew()
                rs.Fields("PROSF_ID").Value = tmpProsfID
                rs.Fields("PROT_ID").Value = tmpProtID
                rs.Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(I).Text))
                rs.Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(I).SubItems(2).Text))
                rs.Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(I).SubItems(3).Text))
                rs.Fields("CAR_MASB_HM_LHKS").Value = ""
                rs.Fields("CAR_MASB_IS_EKPTOS").Value = False 'Είναι ΜΟΝΟ Επιβάρυνση
                rs.Fields("CAR_MASB_IS_EPIVAR").Value = True 'Είναι ΜΟΝΟ Επιβάρυνση
                rs.Update()
            End If
        Next I


        ' The commit is reached only after every row has been written. The recordset on PROTEKPEPI
        ' is still open at this point and is closed after the Try.
        connPROTAS.CommitTrans()
        Catch
            ' On any error, a pending AddNew or edit is cancelled and rs is closed if open. The
            ' transaction is then rolled back and the exception rethrown, so the labels and the
            ' date box keep their old values.
            If rs.State = ObjectStateEnum.adStateOpen Then
                If rs.EditMode <> EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            connPROTAS.RollbackTrans()
            Throw
        End Try

        ' Closes the PROTEKPEPI recordset left open by the loops above.
        rs.Close()
        txt_TODAYS_DATE.MyText = STOC(Todays_Date) 'Με να δηλώσουμε ημερομηνία στον χρήστη!!
        ' Storing the ids used means a second save of this form finds lblPROTID non-"0" and goes
        ' through the Yes/No/Cancel prompt. Example: a first save that used PROSF_ID 58 leaves
        ' lblPROSFID "58".
        lblPROSFID.Text = tmpProsfID.ToString.Trim
        lblPROTID.Text = tmpProtID.ToString.Trim
        MessageBox.Show("Η πρόταση αποθηκεύτηκε επιτυχώς!", "ΕΠΙΤΥΧΗΣ ΑΠΟΘΗΚΕΥΣΗ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
End Class
