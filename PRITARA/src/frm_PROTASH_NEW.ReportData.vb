' Copies the form's current policy data into four report staging tables, REP_PROTMAS, REP_PROTKAL,
' REP_PROTEKPEPI and REP_PROTKAL_NOT, inside one transaction on connSERVER. SaveReportData reuses
' a single recordset for all four tables. For each table it empties the table with a DELETE passed
' to Open, then opens a one-row SELECT so that AddNew and Update have the table's field layout.
' The header row is written first, and its PROSF_ID and PROT_ID are repeated on every detail row.
' Any exception rolls the transaction back, drops a half-built row, closes the recordset and
' rethrows. Option Strict Off lets list items typed Object go straight into Mid, Trim and CDec.
Option Strict Off
Option Explicit On

Imports ADODB
Imports C1.Win.C1FlexGrid
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form
	' ΕΙΔΙΚΟ ΠΡΟΤΟΚΟΛΛΟ ΑΣΦΑΛΙΣΗΣ
    Private Sub SaveReportData()

        ' This one recordset serves every section in turn and is closed before it is reopened on
        ' the next table, so its fields always match the table being filled.
        Dim rs As ADODB.Recordset
        Dim x_error As Short
        Dim prot_perigr As String
        Dim kalyps_peritt As String
        ' The dummy variables receive output arguments: a coverage description and flag, and a
        ' discount or surcharge name.
        Dim kalyps_peritt2 As Short
        Dim dummy As String
        Dim dummy2 As Short
        Dim dummy88 As String
        Dim prosf_id As Integer
        Dim prot_id As Integer
        Dim perigr_edras As String
        Dim perigr_xrhsh As String
        Dim perigr_xroma As String
        Dim Counto As Short
        Dim Editval As Short

        ' A client-side keyset cursor with optimistic locking allows AddNew and Update on the
        ' one-row SELECT; cache and page size of 1 match that single row.
        rs = New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient 'CursorLocation referred in help files
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With


        ' The transaction starts before Try, so the Catch can always roll back a transaction that
        ' exists, and all four tables change together or not at all.
        connSERVER.BeginTrans() ' Initializes a given transaction
        Try


        ' Main Subscriber's Information.

        ' NEOI TROPOI APOTHIKEYSHS DEDOMENWN
        With rs
            ' The whole table is emptied, not just this protocol's rows, so the staging tables
            ' hold one report's data at a time.
            .Open("DELETE  * FROM  REP_PROTMAS         ")
            ' After the delete this select normally finds no row, so the branch below starts both
            ' ids at 0.
            .Open("SELECT TOP 1 * FROM REP_PROTMAS     ")
            If .EOF Then
                prosf_id = 0
                prot_id = 0
            End If
        End With

        ' Only the literal "0" is skipped; any other label text must parse as a number, e.g. "105"
        ' gives 105 and "105.0" also gives 105 through CDec then CInt.
        If lblPROSFID.Text.Trim <> "0" Then prosf_id = CInt(CDec(lblPROSFID.Text.Trim))
        If lblPROTID.Text.Trim <> "0" Then prot_id = CInt(CDec(lblPROTID.Text.Trim))

        With rs
            .AddNew()
            .Fields("PROSF_ID").Value = prosf_id
            .Fields("PROT_ID").Value = prot_id

            ' ΣΤΟΙΧΕΙΑ ΑΝΤΙΣΥΜΒΑΛΛΟΜΕΝΟΥ
            If Trim(txt_PEL_CIF.MyText) = "" Then
                ' A blank CIF is stored as 0 because CDec of an empty string would throw.
                .Fields("PEL_CIF").Value = 0
            Else
                .Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
            End If
            .Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)

            ' The key is built from trimmed surname and first name joined with no separator, e.g.
            ' "AB" and "CD" become "ABCD" before conversion.
            .Fields("PEL_KEYON").Value = COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim & txt_PEL_ONOM.MyText.Trim)
            .Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
            .Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
            .Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
            .Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
            .Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
            .Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)

            If txt_PEL_TAXKO.MyText.Trim = "" Then
                .Fields("PEL_TAXKO").Value = 0
            Else
                .Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
            End If
            .Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)

            .Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
            .Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
            .Fields("PEL_EPAG").Value = Trim(lbl_EPAGE_PERIGR.Text)
            .Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
            .Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
            .Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)
            .Fields("PEL_HMGEN").Value = CTOS(txt_PEL_HMGEN.MyText)
            ' The combo's position is stored, not its text; Str puts a leading space before
            ' non-negative numbers, hence Trim, and no selection is stored as "-1".
            .Fields("PEL_OIK_KATAST").Value = Trim(Str(cmb_PEL_OIK_KATAST.SelectedIndex))
            .Fields("PEL_CODE_TEKN").Value = Trim(Str(cmb_PEL_CODE_TEKN.SelectedIndex))
            .Fields("PEL_FYLO").Value = Trim(Str(cmb_PEL_FYLO.SelectedIndex))
            .Fields("PEL_HM_ADEIAS").Value = CTOS(txt_PEL_HM_ADEIAS.MyText)
            .Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)

            ' ΣΤΟΙΧΕΙΑ ΑΣΦΑΛΙΣΜΕΝΟΥ ΟΧΗΜΑΤΟΣ
            .Fields("CAR_MAS_ETHS").Value = (rdb_CAR_ASF_ETHS.Checked)
            ' Each duration option button has its own boolean field, so the report sees which of
            ' the four was chosen.
            .Fields("CAR_MAS_EKSAM").Value = (rdb_CAR_ASF_EKSAM.Checked)
            .Fields("CAR_MAS_TRIM").Value = (rdb_CAR_ASF_TRIM.Checked)
            .Fields("CAR_MAS_USER_DIARK").Value = (rdb_CAR_ASF_USER_DIARK.Checked)
            ' The whole item text of the selected entry must be numeric; with no selection,
            ' SelectedIndex is -1 and the item lookup throws.
            .Fields("CAR_MAS_BM_BATH").Value = CDec(Trim(cmb_CAR_ASF_BM_BATH.Items.Item(cmb_CAR_ASF_BM_BATH.SelectedIndex)))
            .Fields("CAR_MAS_HM_ENARKS").Value = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
            .Fields("CAR_MAS_HM_LHKS").Value = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
            ' The first three characters of a seat item hold its code, e.g. an item starting "012"
            ' stores 12; the same code is parsed again to look up its description.
            .Fields("CAR_MAS_EDRA").Value = CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items.Item(cmb_CAR_ASF_EDRA.SelectedIndex), 1, 3)))

            Call DECODE_CORPORATE_TABLES.get_edra_perigr((CInt(CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items.Item(cmb_CAR_ASF_EDRA.SelectedIndex), 1, 3))))), perigr_edras)

            .Fields("CAR_MAS_EDRA_PERIGR").Value = perigr_edras
            .Fields("CAR_MAS_PROTO_ETOS").Value = CDec(Trim(txt_CAR_ASF_PROTO_ETOS.MyText))
            ' Usage items are fixed-width: characters 101 to 110 hold the key, and it is parsed
            ' again for the description lookup and a third time below.
            .Fields("CAR_MAS_XRH_KEY").Value = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))

            Call get_xrh_perigr(CShort(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))), perigr_xrhsh)
            .Fields("CAR_MAS_XRH_PERIG").Value = perigr_xrhsh
            .Fields("CAR_MAS_IPPOI").Value = CDec(Trim(txt_CAR_ASF_IPPOI.MyText))
            .Fields("CAR_MAS_IPPOI_DIN").Value = CDec(Trim(txt_CAR_ASF_IPPOI_DIN.MyText))
            .Fields("CAR_MAS_KYB").Value = CDec(Trim(txt_CAR_ASF_KYB.MyText))
            .Fields("CAR_MAS_THESEIS").Value = CDec(Trim(txt_CAR_ASF_THESEIS.MyText))
            .Fields("CAR_MAS_COMM_VALUE").Value = CDec(Trim(txt_CAR_ASF_KEFAL.MyValue))
            .Fields("CAR_MAS_ARITH_KYKL").Value = Trim(txt_CAR_ASF_ARITH_KYKL.MyText)

            ' CShort limits the usage key to -32768..32767; a larger key throws here.
            Dim xrhsh_key As Short
            Dim k_mark As String, k_model As String
            xrhsh_key = CShort(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))))
            k_mark = ""

            Dim xrw As Short, kat9 As String = "", kat_asf As String = "", kat_xarto As String = ""
            Dim kat_dikeo As Decimal, pis_gazi As Short, hmer_asf As Short, info_bool As Boolean
            Dim m1_car_xrhsh As Short
            ' Find_Xrhsh_Details fills all of its output arguments, but this method reads only
            ' m1_car_xrhsh from them.
            Call DECODE_EKDOSH.Find_Xrhsh_Details(xrhsh_key, k_mark, xrw, kat9, m1_car_xrhsh, kat_asf, kat_xarto, kat_dikeo, pis_gazi, hmer_asf, info_bool)

            'marka/model
            If m1_car_xrhsh <> 1 Then
                ' For any usage type other than 1, make and model come from the free-text boxes;
                ' for type 1 they come from the combo boxes.
                .Fields("CAR_MAS_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
                .Fields("CAR_MAS_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)
            Else
                .Fields("CAR_MAS_MARKA").Value = Trim(cmb_CAR_ASF_MARKA.Text)
                .Fields("CAR_MAS_MODEL").Value = Trim(cmb_CAR_ASF_MODEL.Text)
            End If

            ' Colour items carry their code in characters 41 to 50.
            .Fields("CAR_MAS_XROMA").Value = CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items.Item(cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)))
            Call get_xroma_perigr(CShort(CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items.Item(cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)))), perigr_xroma)
            .Fields("CAR_MAS_XROMA_PERIGR").Value = perigr_xroma
            .Fields("CAR_MAS_PAKET").Value = (chk_CAR_ASF_PAKET.Checked)
            If chk_CAR_ASF_PAKET.Checked Then
                ' The package key, characters 76 to 80 of the item, is read only when the package
                ' box is checked; otherwise 0 is stored.
                .Fields("CAR_MAS_PAKET_KEY").Value = CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))
            Else
                .Fields("CAR_MAS_PAKET_KEY").Value = 0
            End If
            ' The age, licence-years and total fields come from form-level variables filled
            ' outside this method, copied as they stand.
            .Fields("CAR_MAS_NEOHL").Value = tmpILIKIA_POS
            .Fields("CAR_MAS_NEODH").Value = tmpETHDIPL_POS
            .Fields("CAR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
            .Fields("CAR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
            .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
            .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
            .Fields("CAR_MAS_TOTAL_TEO").Value = tmpTOTAL_TEOAY
            .Fields("CAR_MAS_TOTAL_EPIKU").Value = tmpTOTAL_EPIKU
            .Fields("CAR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
            .Fields("CAR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA


            'ΣΤΟΙΧΕΙΑ HMINHTIKOY ΠΡΑΚΤΟΡΕΙΟΥ
            .Fields("CAR_MAS_PRA_CIF").Value = CDec(Trim(cmb_CAR_ASF_PRA_CIF.Items.Item(cmb_CAR_ASF_PRA_CIF.SelectedIndex)))
            ' Only the first 25 characters of the agency name are kept.
            .Fields("CAR_MAS_PRA_EPON").Value = Mid(lblPraOnom.Text, 1, 25)

            If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
                .Fields("CAR_MAS_PRA_SYNERGA").Value = 0
            Else
                .Fields("CAR_MAS_PRA_SYNERGA").Value = CDec(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText))
            End If



            ' ΠΡΑΚΤΟΡΕΙΟ ΑΣΦΑΛΙΣΕΩΝ ΑΥΤΩΚΙΝΗΤΟΥ
            .Fields("CAR_MAS_PRAKT_DIEYTH").Value = LicParameters.ASFDIEYTH

            .Fields("CAR_MAS_PRAKT_THLEF").Value = LicParameters.ASFTHLGRAF
            .Fields("CAR_MAS_PRAKT_POLIS").Value = LicParameters.ASFPOLH
            ' A blank postcode is replaced with "0" in the shared LicParameters itself, so the
            ' change outlasts this call.
            If LicParameters.ASFTAXKO.Trim = "" Then LicParameters.ASFTAXKO = "0"
            .Fields("CAR_MAS_PRAKT_TAXKO").Value = LicParameters.ASFTAXKO

            .Fields("CAR_MAS_PRAKT_EMAIL").Value = LicParameters.ASFEMAIL
            ' ΗΜΕΡΟΜΗΝΙΑ ΕΚΔΟΣΗΣ ΕΥΡΩΗΠΑΙΚΗΣ ΜΕΤΑΦΡΑΣΗΣ
            .Fields("TODAYS_DATE").Value = CTOS(txt_TODAYS_DATE.MyText)
            ' The header row is written before any detail table is touched.
            .Update()
        End With
        ' END Of Main Subscriber's Information.




        ' ΔΗΜΙΟΥΡΓΙΑ ΕΓΓΡΑΦΩΝ ΑΝΑΛΥΤΙΚΩΝ ΚΑΛΥΨΗΣ ΓΙΑ ΤΗΝ ΕΚΤΥΠΩΣΗ ΤΩΝ ΥΠΟΛΟΙΠΩΝ ΚΑΛΥΨΕΩΝ
        With rs
            ' The recordset is still open on REP_PROTMAS and has to be closed before it can be
            ' reopened on another table.
            .Close()
            .Open("DELETE * FROM REP_PROTKAL      ")
            .Open("SELECT TOP 1 * FROM REP_PROTKAL")
            Dim Kalyps_prot As String
            ' Rows with a blank code are skipped; a non-numeric code throws and rolls everything
            ' back.
            For Counto = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
                If lvw_CAR_ASF_ANAL.Items.Item(Counto).Text.Trim <> "" Then
                    Call get_kalyps_perigr_big(CShort(CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).Text))), dummy, dummy2)
                    ' Only coverages whose flag comes back as 0 from get_kalyps_perigr_big are
                    ' written to REP_PROTKAL.
                    If dummy2 = 0 Then
                        .AddNew()
                        .Fields("PROSF_ID").Value = prosf_id
                        .Fields("PROT_ID").Value = prot_id
                        .Fields("CAR_MASC_KALYPS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).Text))
                        .Fields("CAR_MASC_PERIG_BIG").Value = dummy
                        ' Sub-item columns 2 to 6 hold amount, deductible, discount, surcharge and
                        ' net premium; column 1 is not used here.
                        .Fields("CAR_MASC_KEFAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).SubItems(2).Text))
                        .Fields("CAR_MASC_APALAG").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).SubItems(3).Text))
                        .Fields("CAR_MASC_EKPTOS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).SubItems(4).Text))
                        .Fields("CAR_MASC_EPIVAR").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).SubItems(5).Text))
                        .Fields("CAR_MASC_KATH_ASF").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).SubItems(6).Text))

                        ' The remaining balance starts equal to the net premium from column 6.
                        .Fields("CAR_MASC_KATH_ASF_YPOL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).SubItems(6).Text)) ' ΥΠΟΛΟΙΠΟ ΠΛΗΡΩΜΗΣ ΤΩΝ ΚΑΛΥΨΕΩΝ ΠΟΥ ΘΑ ΕΚΤΥΠΩΘΟΥΝ
                        If lvw_CAR_ASF_ANAL.Items.Item(Counto).SubItems(7).Text.Trim = "" Then
                            ' A blank package column is stored as 0.
                            .Fields("CAR_MASC_PAKET").Value = 0
                        Else
                            .Fields("CAR_MASC_PAKET").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).SubItems(7).Text))
                        End If
                        ' The Tag holds the sub-coverage code; an empty or missing Tag trims to ""
                        ' and is stored as 0.
                        If Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).Tag) = "" Then
                            .Fields("CAR_MASC_YPKAL").Value = 0
                        Else
                            .Fields("CAR_MASC_YPKAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items.Item(Counto).Tag))
                        End If
                        .Update()
                    End If
                End If
            Next Counto
        End With
        ' END ΔΗΜΙΟΥΡΓΙΑ ΕΓΓΡΑΦΩΝ ΑΝΑΛΥΤΙΚΩΝ ΚΑΛΥΨΗΣ ΓΙΑ ΤΗΝ ΕΚΤΥΠΩΣΗ ΤΩΝ ΥΠΟΛΟΙΠΩΝ ΚΑΛΥΨΕΩΝ





        ' ΔΗΜΙΟΥΡΓΙΑ ΕΓΓΡΑΦΩΝ ΤΩΝ ΕΠΙΛΕΓΜΕΝΩΝ ΓΙΑ ΤΗΝ ΕΚΤΥΠΩΣΗ ΕΚΠΤΩΣΕΩΝ ΚΑΙ ΕΠΙΒΑΡΥΝΣΕΩΝ
        With rs
            .Close()
            .Open("DELETE * FROM REP_PROTEKPEPI      ")
            .Open("SELECT TOP 1 * FROM REP_PROTEKPEPI")

            ' Only checked discounts are written, flagged as discount and not as surcharge.
            For Counto = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If lvw_CAR_ASF_EKPTOS.Items.Item(Counto).Checked Then
                    .AddNew()
                    .Fields("PROSF_ID").Value = prosf_id
                    .Fields("PROT_ID").Value = prot_id
                    .Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items.Item(Counto).Text))
                    Call get_ekpepi_onom(CShort(CDec(Trim(lvw_CAR_ASF_EKPTOS.Items.Item(Counto).Text))), dummy88)
                    .Fields("CAR_MASB_ONOM").Value = dummy88
                    .Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items.Item(Counto).SubItems(2).Text))
                    .Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items.Item(Counto).SubItems(3).Text))
                    ' The end date is always left empty for these rows.
                    .Fields("CAR_MASB_HM_LHKS").Value = ""
                    .Fields("CAR_MASB_IS_EKPTOS").Value = True
                    .Fields("CAR_MASB_IS_EPIVAR").Value = False
                    .Update()
                End If
            Next Counto
            For Counto = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                If lvw_CAR_ASF_EPIVAR.Items.Item(Counto).Checked Then
                    ' When My_ASFYSAE equals 1163, a checked surcharge with code 74 is left out;
                    ' every other checked surcharge is written.
                    If My_ASFYSAE = 1163 Then
                        If CDec(Trim(lvw_CAR_ASF_EPIVAR.Items.Item(Counto).Text)) = 74 Then
                            Continue For
                        End If
                    End If
                    .AddNew()
                    .Fields("PROSF_ID").Value = prosf_id
                    .Fields("PROT_ID").Value = prot_id
                    .Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items.Item(Counto).Text))
                    Call get_ekpepi_onom(CShort(CDec(Trim(lvw_CAR_ASF_EPIVAR.Items.Item(Counto).Text))), dummy88)
                    .Fields("CAR_MASB_ONOM").Value = dummy88
                    .Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items.Item(Counto).SubItems(2).Text))
                    .Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items.Item(Counto).SubItems(3).Text))
                    .Fields("CAR_MASB_HM_LHKS").Value = ""
                    .Fields("CAR_MASB_IS_EKPTOS").Value = False
                    .Fields("CAR_MASB_IS_EPIVAR").Value = True
                    .Update()
                End If

            Next Counto
        End With
        ' END ΔΗΜΙΟΥΡΓΙΑ ΕΓΓΡΑΦΩΝ ΤΩΝ ΕΠΙΛΕΓΜΕΝΩΝ ΓΙΑ ΤΗΝ ΕΚΤΥΠΩΣΗ ΕΚΠΤΩΣΕΩΝ ΚΑΙ ΕΠΙΒΑΡΥΝΣΕΩΝ



        ' ΔΗΜΙΟΥΡΓΙΑ ΕΓΓΡΑΦΩΝ ΜΗ ΕΠΙΛΕΓΜΕΝΩΝ ΑΝΑΛΥΤΙΚΩΝ ΚΑΛΥΨΕΩΝ ΓΙΑ ΤΗΝ ΕΚΤΥΠΩΣΗ ΤΟΥΣ ΣΤΗ ΜΕΓΑΛΗ ΜΟΡΦΗ ΚΑΛΥΨΗΣ
        With rs
            .Close()
            .Open("DELETE *       FROM REP_PROTKAL_NOT ")
            .Open("SELECT TOP 1 * FROM REP_PROTKAL_NOT ")

            Dim Kalyps_not As Short
            Dim Perig_small As Short

            ' This section works from the coverage list and writes only its unchecked entries,
            ' unlike REP_PROTKAL, which is filled from the analysis list.
            For Counto = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1

                If Not lvw_CAR_ASF_KALYPS.Items.Item(Counto).Checked Then
                    Kalyps_not = CShort(CDec(lvw_CAR_ASF_KALYPS.Items.Item(Counto).Text))
                    ' The flag is reset before the call, but every unchecked coverage is written
                    ' whatever flag comes back.
                    Perig_small = 0
                    Call get_kalyps_perigr_big(Kalyps_not, dummy, Perig_small)

                    .AddNew()
                    .Fields("PROSF_ID").Value = prosf_id
                    .Fields("PROT_ID").Value = prot_id
                    .Fields("CAR_MASC_KALYPS").Value = CDec(lvw_CAR_ASF_KALYPS.Items.Item(Counto).Text)
                    .Fields("CAR_MASC_PERIG_BIG").Value = dummy
                    .Update()
                End If

            Next Counto

        End With

        ' END ΔΗΜΙΟΥΡΓΙΑ ΕΓΓΡΑΦΩΝ ΜΗ ΕΠΙΛΕΓΜΕΝΩΝ ΑΝΑΛΥΤΙΚΩΝ ΚΑΛΥΨΕΩΝ ΓΙΑ ΤΗΝ ΕΚΤΥΠΩΣΗ ΤΟΥΣ ΣΤΗ ΜΕΓΑΛΗ ΜΟΡΦΗ ΚΑΛΥΨΗΣ
        connSERVER.CommitTrans() 'Γίνονται permanent όλες οι αλλαγές πάνω στη βάση
        Catch
            ' The rollback comes first, so no partial table contents survive the failure.
            connSERVER.RollbackTrans()
            ' State is a bitmask, so the open bit is tested rather than compared for equality.
            If (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                ' A row begun with AddNew but not yet updated is cancelled before the recordset is
                ' closed.
                If rs.EditMode <> ADODB.EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            ' Throw with no argument rethrows the original exception, so the caller sees the real
            ' failure.
            Throw
        End Try
        ' After the commit the recordset is still open on REP_PROTKAL_NOT and is closed here.
        rs.Close()


    End Sub 'SaveReportData
	' END ΕΙΔΙΚΟ ΠΡΟΤΟΚΟΛΛΟ ΑΣΦΑΛΙΣΗΣ
End Class
