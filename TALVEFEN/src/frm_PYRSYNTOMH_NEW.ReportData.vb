' Writes a snapshot of the form's current entry into four REP_PYR_* tables, replacing whatever
' rows they held. A single row of header data goes into REP_PYR_PROTMAS, and one row per listed
' item goes into the coverage, discount/surcharge and excluded-coverage tables. Every child row
' carries the same PROSF_ID and PROT_ID pair as the header. All four delete-and-insert passes run
' inside one connSERVER transaction. Any exception cancels a pending AddNew, closes the recordset,
' rolls back and rethrows, so the tables are left as they were before the call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_PYRSYNTOMH_NEW
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' One client-side recordset is reused for each table in turn. Each pass opens it on a DELETE,
	''' then on a SELECT TOP 1, which gives an updatable cursor with that table's columns for AddNew
	''' and Update.
	''' </summary>
	Private Sub SaveReportData()
        Dim rsPYR_FLEX As New ADODB.Recordset
        Dim wPYROSV_KATHG As String 'Περιγραφή Κατηγορίας
        Dim c As Short

        ' These cursor settings must be set before the first Open, because they fix how each later
        ' Open behaves; ActiveConnection ties every statement to the connection that carries the
        ' transaction.
        With rsPYR_FLEX
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenDynamic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        ' Nothing is committed until all four tables are written; the Catch below is the only path
        ' that rolls this back.
        connSERVER.BeginTrans()
        Try

        ' Opening a DELETE runs it through the same connection, so the header table is emptied
        ' inside the transaction; the SELECT that follows only supplies the column layout for
        ' AddNew.
        rsPYR_FLEX.Open("DELETE  *      FROM  REP_PYR_PROTMAS  ")
        rsPYR_FLEX.Open("SELECT TOP 1 * FROM  REP_PYR_PROTMAS  ")

        Dim mPROSF_ID_PYR As Integer
        Dim mPROT_ID_PYR As Integer
        ' Both IDs start at 0 and stay 0 when the labels read "0"; these values are then copied
        ' onto every child row written further down.
        If rsPYR_FLEX.EOF Then
            mPROSF_ID_PYR = 0
            mPROT_ID_PYR = 0
        End If

        'TOPOTHESIA
        If lblPROSFID.Text.Trim = "0" Then
            'Do Nothing
        Else
            ' CDec first, so numeric text such as "15" becomes 15 before CInt; non-numeric text
            ' throws and the whole save is rolled back.
            mPROSF_ID_PYR = CInt(CDec(lblPROSFID.Text.Trim))
        End If
        If lblPROTID.Text.Trim = "0" Then
            'Do Nothing
        Else
            mPROT_ID_PYR = CInt(CDec(lblPROTID.Text.Trim))
        End If

        rsPYR_FLEX.AddNew()
        rsPYR_FLEX.Fields("PROSF_ID").Value = mPROSF_ID_PYR
        rsPYR_FLEX.Fields("PROT_ID").Value = mPROT_ID_PYR

        ' Takes the first two characters of the selected duration item and trims them, so an item
        ' starting "12" stores 12; with no selection, Items(-1) throws and triggers the rollback.
        rsPYR_FLEX.Fields("PYR_MAS_DIARK").Value = CDec(Trim(Mid(cmb_PYR_ASF_DIARK.Items(cmb_PYR_ASF_DIARK.SelectedIndex), 1, 2)))
        rsPYR_FLEX.Fields("PYR_MAS_HM_ENARKS").Value = txt_PYR_ASF_HM_ENARKS.MyText
        rsPYR_FLEX.Fields("PYR_MAS_HM_LHKS").Value = txt_PYR_ASF_HM_LHKS.MyText
        ' The package item is read as fixed-width text: characters 205 to 209 hold the numeric
        ' key, and characters 5 to 204, trimmed and capped at 200, hold the description.
        rsPYR_FLEX.Fields("PYR_MAS_PAKET_KEY").Value = CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5)))
        rsPYR_FLEX.Fields("PYR_MAS_PAKET_PERIGR").Value = Mid(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 5, 200)), 1, 200)
        ' These descriptive building fields are not taken from the form here; they get fixed
        ' blanks and zeros so the row still has a value in each column.
        rsPYR_FLEX.Fields("PYR_MAS_KIND_PERIG").Value = ""
        rsPYR_FLEX.Fields("PYR_MAS_EID_PERIG").Value = ""
        rsPYR_FLEX.Fields("PYR_MAS_PIOT_PERIG").Value = ""
        rsPYR_FLEX.Fields("PYR_MAS_ETOS_KATAS").Value = 0
        rsPYR_FLEX.Fields("PYR_MAS_SQM").Value = 0
        rsPYR_FLEX.Fields("PYR_MAS_ZONE_CODE").Value = 0
        rsPYR_FLEX.Fields("PYR_MAS_ZONE_PERIG").Value = ""
        rsPYR_FLEX.Fields("PYR_MAS_AKSIA_OIK").Value = txt_PYR_ASF_COMM_VALUE.MyValue
        rsPYR_FLEX.Fields("PYR_MAS_AKSIA_PER").Value = txt_PYR_ASF_PER_COMM_VALUE.MyValue
        rsPYR_FLEX.Fields("PYR_ODOS").Value = Trim(txt_PYR_ASF_ODOS.MyText)
        rsPYR_FLEX.Fields("PYR_ODARI").Value = Trim(txt_PYR_ASF_ODOARI.MyText)
        rsPYR_FLEX.Fields("PYR_PERIOX").Value = Trim(txt_PYR_ASF_PERIOX.MyText)
        ' A postal code is stored twice, once as a number and once as text; a blank box gives 0
        ' and an empty string instead of letting CDec fail on "".
        If txt_PYR_ASF_TAXKO.MyText.Trim = "" Then
            rsPYR_FLEX.Fields("PYR_TAXKO").Value = 0
            rsPYR_FLEX.Fields("PYR_TAXKO2").Value = ""
        Else
            rsPYR_FLEX.Fields("PYR_TAXKO").Value = CDec(Trim(txt_PYR_ASF_TAXKO.MyText))
            rsPYR_FLEX.Fields("PYR_TAXKO2").Value = Trim(txt_PYR_ASF_TAXKO.MyText)
        End If
        rsPYR_FLEX.Fields("PYR_MAS_OROF").Value = txt_PYR_ASF_OROF.MyValue
        rsPYR_FLEX.Fields("PYR_MAS_PLITH_OROF").Value = txt_PYR_ASF_PLITH_OROF.MyValue

        'ENIMERWSH STOIXEIWN PELATH
        If Trim(txt_PEL_CIF.MyText) = "" Then
            rsPYR_FLEX.Fields("PEL_CIF").Value = 0
        Else
            ' CDec is applied to the untrimmed text here; surrounding spaces are still accepted
            ' because the blank case is caught just above.
            rsPYR_FLEX.Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
        End If
        rsPYR_FLEX.Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
        rsPYR_FLEX.Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
        rsPYR_FLEX.Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
        rsPYR_FLEX.Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
        rsPYR_FLEX.Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
        rsPYR_FLEX.Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
        If txt_PEL_TAXKO.MyText.Trim = "" Then
            rsPYR_FLEX.Fields("PEL_TAXKO").Value = 0
            rsPYR_FLEX.Fields("PEL_TAXKO2").Value = ""
        Else
            rsPYR_FLEX.Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
            rsPYR_FLEX.Fields("PEL_TAXKO2").Value = Trim(txt_PEL_TAXKO.MyText)
        End If
        rsPYR_FLEX.Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
        rsPYR_FLEX.Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
        rsPYR_FLEX.Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
        rsPYR_FLEX.Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)


        ' The second party's details follow the same pattern as the customer block, including the
        ' blank-postal-code guard.
        rsPYR_FLEX.Fields("ASF_EPON").Value = Trim(txt_ASF_EPON.MyText)
        rsPYR_FLEX.Fields("ASF_ONOM").Value = Trim(txt_ASF_ONOM.MyText)
        rsPYR_FLEX.Fields("ASF_ODOS").Value = Trim(txt_ASF_ODOS.MyText)
        rsPYR_FLEX.Fields("ASF_ODARI").Value = Trim(txt_ASF_ODARI.MyText)
        rsPYR_FLEX.Fields("ASF_POLIS").Value = Trim(txt_ASF_POLIS.MyText)
        rsPYR_FLEX.Fields("ASF_PERIOX").Value = Trim(txt_ASF_PERIOX.MyText)
        If txt_ASF_TAXKO.MyText.Trim = "" Then
            rsPYR_FLEX.Fields("ASF_TAXKO").Value = 0
            rsPYR_FLEX.Fields("ASF_TAXKO2").Value = ""
        Else
            rsPYR_FLEX.Fields("ASF_TAXKO").Value = CDec(Trim(txt_ASF_TAXKO.MyText))
            rsPYR_FLEX.Fields("ASF_TAXKO2").Value = Trim(txt_ASF_TAXKO.MyText)
        End If
        rsPYR_FLEX.Fields("ASF_AFM").Value = Trim(txt_ASF_AFM.MyText)
        rsPYR_FLEX.Fields("ASF_ADT").Value = Trim(txt_ASF_ADT.MyText)
        rsPYR_FLEX.Fields("ASF_DOY_ONOM").Value = Trim(txt_ASF_DOY_ONOM.MyText)
        rsPYR_FLEX.Fields("ASF_THLEF").Value = Trim(txt_ASF_THLEF.MyText)

        'GENIKA STOIXEIA KTIRIOU - EKTIMISI VLABON 
        '-----------------------------------------
        rsPYR_FLEX.Fields("PYR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
        rsPYR_FLEX.Fields("PYR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
        rsPYR_FLEX.Fields("PYR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
        rsPYR_FLEX.Fields("PYR_MAS_TOTAL_FKE_DPENTE").Value = tmpTOTAL_FKE_DPENTE
        rsPYR_FLEX.Fields("PYR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
        rsPYR_FLEX.Fields("PYR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
        rsPYR_FLEX.Fields("PYR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA
        '------------------------------------------
        'ΣΤΟΙΧΕΙΑ ΠΡΑΚΤΟΡΟΣ
        rsPYR_FLEX.Fields("PYR_MAS_PRA_CIF").Value = CDec(Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)))
        rsPYR_FLEX.Fields("PYR_MAS_PRA_EPON").Value = lblPraOnom.Text
        If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
            rsPYR_FLEX.Fields("PYR_MAS_PRA_SYNERGA").Value = 0
        Else
            rsPYR_FLEX.Fields("PYR_MAS_PRA_SYNERGA").Value = CDec(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText))
        End If

        'ΣΤΟΙΧΕΙΑ ΑΣΦΑΛΕΙΑΣ
        rsPYR_FLEX.Fields("PYR_MAS_PRAKT_DIEYTH").Value = LicParameters.ASFDIEYTH
        rsPYR_FLEX.Fields("PYR_MAS_PRAKT_THLEF").Value = LicParameters.ASFTHLGRAF
        rsPYR_FLEX.Fields("PYR_MAS_PRAKT_POLIS").Value = LicParameters.ASFPOLH

        ' The numeric column gets 0 when the licence postal code is blank; otherwise the text is
        ' assigned and the column type handles the conversion.
        If LicParameters.ASFTAXKO.Trim = "" Then
            rsPYR_FLEX.Fields("PYR_MAS_PRAKT_TAXKO").Value = 0
        Else
            rsPYR_FLEX.Fields("PYR_MAS_PRAKT_TAXKO").Value = LicParameters.ASFTAXKO
        End If
        ' The text column is first given the raw code. The Try then rewrites it as the first three
        ' characters, a space and the next two, so "12345" becomes "123 45". If that assignment
        ' fails, the raw code is kept.
        rsPYR_FLEX.Fields("PYR_MAS_PRAKT_TAXKO2").Value = LicParameters.ASFTAXKO
        Try
            rsPYR_FLEX.Fields("PYR_MAS_PRAKT_TAXKO2").Value = Mid(LicParameters.ASFTAXKO, 1, 3) + " " + Mid(LicParameters.ASFTAXKO, 4, 2)
        Catch
            rsPYR_FLEX.Fields("PYR_MAS_PRAKT_TAXKO2").Value = LicParameters.ASFTAXKO
        End Try

        rsPYR_FLEX.Fields("PYR_MAS_PRAKT_EMAIL").Value = LicParameters.ASFEMAIL
        rsPYR_FLEX.Fields("TODAYS_DATE").Value = CTOS(txt_TODAYS_DATE.MyText)


        '-----------------------------------------
        GET_YPOORIA()
        GET_APALLAG()
        '-----------------------------------------
        rsPYR_FLEX.Fields("PYR_YPOORIA").Value = rchtxt_PYR_ASF_YPOORIA.Text
        rsPYR_FLEX.Fields("PYR_APALLAG").Value = rchtxt_PYR_ASFAL_APALLAG.Text

        ' Each flag column is set to "0" first and only switched to "1" for a checked box, so
        ' every flag holds text "0" or "1" and never stays null.
        rsPYR_FLEX.Fields("PYR_SYNAGE_APL").Value = "0"
        rsPYR_FLEX.Fields("PYR_SYNAGE_SEC").Value = "0"
        rsPYR_FLEX.Fields("PYR_ROLLAS_KAG").Value = "0"

        If chk_SYNAGE_APL.Checked = True Then
            rsPYR_FLEX.Fields("PYR_SYNAGE_APL").Value = "1"
        End If
        If chk_SYNAGE_SEC.Checked = True Then
            rsPYR_FLEX.Fields("PYR_SYNAGE_SEC").Value = "1"
        End If
        If chk_ROLLAS_KAG.Checked = True Then
            rsPYR_FLEX.Fields("PYR_ROLLAS_KAG").Value = "1"
        End If

        rsPYR_FLEX.Fields("PYR_PYR_FWL").Value = "0"
        rsPYR_FLEX.Fields("PYR_FOR_PYROSV").Value = "0"
        rsPYR_FLEX.Fields("PYR_ANIXN_KAPN").Value = "0"
        rsPYR_FLEX.Fields("PYR_SPRINKLERS").Value = "0"
        If chk_PYR_FWL.Checked = True Then
            rsPYR_FLEX.Fields("PYR_PYR_FWL").Value = "1"
        End If
        If chk_FOR_PYROSV.Checked = True Then
            rsPYR_FLEX.Fields("PYR_FOR_PYROSV").Value = "1"
        End If
        If chk_ANIXN_KAPN.Checked = True Then
            rsPYR_FLEX.Fields("PYR_ANIXN_KAPN").Value = "1"
        End If
        If chk_SPRINKLERS.Checked = True Then
            rsPYR_FLEX.Fields("PYR_SPRINKLERS").Value = "1"
        End If

        'PYROSB 15-11-2010
        '---------------------
        '-----------------------------------------
        rsPYR_FLEX.Fields("PYR_MAS_TRAIL_AKSIA").Value = get_pyr_spa_minol(DIAFKLADOS, CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5))))
        rsPYR_FLEX.Fields("PYR_MAS_MAIN_ENG_AKSIA").Value = txt_PYR_ASF_MAIN_ENG_AKSIA.MyValue
        rsPYR_FLEX.Fields("PYR_MAS_EKSOPL_AKSIA").Value = txt_PYR_ASF_EKSOPL_AKSIA.MyValue
        rsPYR_FLEX.Fields("PYR_MAS_PRANT_AKSIA").Value = txt_PYR_ASF_PRANT_AKSIA.MyValue
        rsPYR_FLEX.Fields("PYR_MAS_LEMB_AKSIA").Value = txt_PYR_ASF_LEMB_AKSIA.MyValue

        'PYROSΒ 26-10-2010
        '---------------------
        rsPYR_FLEX.Fields("PYR_MAS_HM_PAROPL_TO").Value = txt_PYR_ASF_HM_LHKS_ERG.MyText
        '---------------------

        rsPYR_FLEX.Update()
        ' The header row is saved before the recordset is closed, which frees it to be reopened on
        ' the next table.
        rsPYR_FLEX.Close()


        'PROTOKOLLO ANALOGIAS SUMVOLAIOU ΚΑΛΥΨΕΙΣ
        With rsPYR_FLEX
            .Open("DELETE *       FROM REP_PYR_PROTKAL ")
            .Open("SELECT TOP 1 * FROM REP_PYR_PROTKAL ")

            'ΓΙΑ ΤΑ ΕΞΩ ΠΑΡΑΡΤΗΜΑΤΑ
            Dim mOMEKTOS_X As Short
            ' Declared as String, so under Option Strict Off the 0 is stored as the text "0"; in
            ' this loop both group values are written unchanged as 0 and "0".
            Dim mOMPER_X As String
            mOMEKTOS_X = 0
            mOMPER_X = 0
            ' Writes one coverage row for each list item whose first column is not blank; blank
            ' rows are skipped without writing anything.
            For c = 0 To lvw_PYR_ASF_ANAL.Items.Count - 1
                If lvw_PYR_ASF_ANAL.Items(c).Text.Trim = "" Then
                    'Do Nothing
                Else
                    mOMEKTOS_X = 0
                    mOMPER_X = 0
                    .AddNew()
                    .Fields("PROSF_ID").Value = mPROSF_ID_PYR
                    .Fields("PROT_ID").Value = mPROT_ID_PYR
                    .Fields("PYR_MASC_KALYPS").Value = CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).Text))
                    ' The call fills wPYROSV_KATHG, which is read on the next line. The variable
                    ' is shared with the excluded-coverage loop, so it always holds the
                    ' description of the last lookup.
                    get_pyrkalyps_perigr_big(DIAFKLADOS, CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).Text)), wPYROSV_KATHG)
                    .Fields("PYR_MASC_PERIG_BIG").Value = wPYROSV_KATHG
                    .Fields("PYR_MASC_KEFAL").Value = CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).SubItems(2).Text))

                    ' For coverage codes 213, 214, 228, 253 and 297, the value taken from column 2
                    ' is overwritten with 1.
                    If CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).Text)) = 213 Or CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).Text)) = 214 Or CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).Text)) = 228 Or CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).Text)) = 253 Or CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).Text)) = 297 Then
                        .Fields("PYR_MASC_KEFAL").Value = 1
                    End If

                    .Fields("PYR_MASC_APALAG").Value = CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).SubItems(3).Text))
                    .Fields("PYR_MASC_EKPTOS").Value = CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).SubItems(4).Text))
                    .Fields("PYR_MASC_EPIVAR").Value = CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).SubItems(5).Text))
                    ' Column 6 is written to both the insured-amount column and its companion
                    ' _YPOL column, so the two start out equal.
                    .Fields("PYR_MASC_KATH_ASF").Value = CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).SubItems(6).Text))
                    .Fields("PYR_MASC_KATH_ASF_YPOL").Value = CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).SubItems(6).Text))
                    If lvw_PYR_ASF_ANAL.Items(c).SubItems(7).Text.Trim = "" Then
                        .Fields("PYR_MASC_PAKET").Value = 0
                    Else
                        .Fields("PYR_MASC_PAKET").Value = CDec(Trim(lvw_PYR_ASF_ANAL.Items(c).SubItems(7).Text))
                    End If
                    ' The item's Tag holds an optional numeric value; a missing or blank Tag is
                    ' stored as 0.
                    If Trim(CStr(lvw_PYR_ASF_ANAL.Items(c).Tag)) = "" Then
                        .Fields("PYR_MASC_YPKAL").Value = 0
                    Else
                        .Fields("PYR_MASC_YPKAL").Value = CDec(Trim(CStr(lvw_PYR_ASF_ANAL.Items(c).Tag)))
                    End If
                    .Fields("PYR_MASC_OMEKT").Value = mOMEKTOS_X
                    .Fields("PYR_MASC_OMPER").Value = mOMPER_X
                    .Update()
                End If
            Next c
            .Close()
        End With

        With rsPYR_FLEX
            ' Discounts and surcharges share one table. Only checked items are written, and the
            ' two boolean columns mark which list each row came from.
            .Open("DELETE *       FROM REP_PYR_PROTEKPEPI ")
            .Open("SELECT TOP 1 * FROM REP_PYR_PROTEKPEPI ")
            'ΕΚΠΤΩΤΕΕΣ
            For c = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
                If lvw_PYR_ASF_EKPTOS.Items(c).Checked Then
                    .AddNew()
                    .Fields("PROSF_ID").Value = mPROSF_ID_PYR
                    .Fields("PROT_ID").Value = mPROT_ID_PYR
                    .Fields("PYR_MASB_EKP_EPI").Value = CDec(Trim(lvw_PYR_ASF_EKPTOS.Items(c).Text))
                    .Fields("PYR_MASB_ONOM").Value = Trim(lvw_PYR_ASF_EKPTOS.Items(c).SubItems(1).Text)
                    .Fields("PYR_MASB_POSOSTO").Value = CDec(Trim(lvw_PYR_ASF_EKPTOS.Items(c).SubItems(2).Text))
                    .Fields("PYR_MASB_POSO").Value = CDec(Trim(lvw_PYR_ASF_EKPTOS.Items(c).SubItems(3).Text))

                    ' The end-date column is always blank for these rows.
                    .Fields("PYR_MASB_HM_LHKS").Value = ""

                    .Fields("PYR_MASB_IS_EKPTOS").Value = True
                    .Fields("PYR_MASB_IS_EPIVAR").Value = False
                    .Update()
                End If
            Next c
            'ΕΠΙΒΑΡΥΝΣΕΙΣ
            For c = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                If lvw_PYR_ASF_EPIVAR.Items(c).Checked Then
                    .AddNew()
                    .Fields("PROSF_ID").Value = mPROSF_ID_PYR
                    .Fields("PROT_ID").Value = mPROT_ID_PYR
                    .Fields("PYR_MASB_EKP_EPI").Value = CDec(Trim(lvw_PYR_ASF_EPIVAR.Items(c).Text))
                    .Fields("PYR_MASB_ONOM").Value = Trim(lvw_PYR_ASF_EPIVAR.Items(c).SubItems(1).Text)
                    .Fields("PYR_MASB_POSOSTO").Value = CDec(Trim(lvw_PYR_ASF_EPIVAR.Items(c).SubItems(2).Text))
                    .Fields("PYR_MASB_POSO").Value = CDec(Trim(lvw_PYR_ASF_EPIVAR.Items(c).SubItems(3).Text))

                    .Fields("PYR_MASB_HM_LHKS").Value = ""


                    .Fields("PYR_MASB_IS_EKPTOS").Value = False
                    .Fields("PYR_MASB_IS_EPIVAR").Value = True
                    .Update()
                End If
            Next c
            .Close()
        End With

        'ΕΞΑΙΡΟΥΜΕΝΕΣ ΚΑΛΥΨΕΙΣ
        '------------------------
        With rsPYR_FLEX
            ' Excluded coverages are the items in the full coverage list that are left unchecked;
            ' a checked item counts as included and is skipped.
            .Open("DELETE *       FROM REP_PYR_PROTKAL_NOT ")
            .Open("SELECT TOP 1 * FROM REP_PYR_PROTKAL_NOT ")

            Dim mOMEKTOS_ep As Short
            Dim mOMPER_ep As String
            mOMEKTOS_ep = 0
            mOMPER_ep = 0

            Dim c_ep As Short
            Dim k_ep As String
            c_ep = 0
            k_ep = ""
            For c = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                If lvw_PYR_ASF_KALYPS.Items(c).Checked = True Then 'Default
                    'Do Nothing
                Else
                    ' The two group values are reset before each call, so if the lookup leaves
                    ' them untouched, the row gets 0 and "0" rather than the previous item's
                    ' values.
                    mOMEKTOS_ep = 0
                    mOMPER_ep = 0

                    .AddNew()
                    .Fields("PROSF_ID").Value = mPROSF_ID_PYR
                    .Fields("PROT_ID").Value = mPROT_ID_PYR
                    ' Unlike the coverage loop above, the text is not trimmed before CDec, so a
                    ' blank item here throws and rolls back the save.
                    .Fields("PYR_MASC_KALYPS").Value = CDec(lvw_PYR_ASF_KALYPS.Items(c).Text)
                    get_pyrkalyps_perigr_big(DIAFKLADOS, CDec(lvw_PYR_ASF_KALYPS.Items(c).Text), wPYROSV_KATHG)
                    .Fields("PYR_MASC_PERIG_BIG").Value = wPYROSV_KATHG
                    get_pyrkalyps_omad_ektyp(DIAFKLADOS, CDec(lvw_PYR_ASF_KALYPS.Items(c).Text), mOMEKTOS_ep, mOMPER_ep)
                    .Fields("PYR_MASC_OMEKT").Value = mOMEKTOS_ep
                    .Fields("PYR_MASC_OMPER").Value = mOMPER_ep
                    .Update()
                End If
            Next c
        End With
        Catch
            ' If the failure happened between AddNew and Update, the pending row is cancelled
            ' before closing, so Close does not act on a half-filled record; the original
            ' exception is then rethrown unchanged.
            If rsPYR_FLEX.State = ADODB.ObjectStateEnum.adStateOpen Then
                If rsPYR_FLEX.EditMode <> ADODB.EditModeEnum.adEditNone Then rsPYR_FLEX.CancelUpdate()
                rsPYR_FLEX.Close()
            End If
            connSERVER.RollbackTrans()
            Throw
        End Try
        ' The commit happens only after all four passes finish. The last pass does not close its
        ' recordset, so the Close that follows closes the REP_PYR_PROTKAL_NOT cursor.
        connSERVER.CommitTrans()
        rsPYR_FLEX.Close()

	End Sub
End Class
