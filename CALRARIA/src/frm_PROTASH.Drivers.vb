' Validates and fills the customer and driver sections of frm_PROTASH. A CIF lookup reads the
' customer row from PELCIF and fills the customer fields. It then offers the customer's vehicles
' from PELCIFB, using a modal picker when there is more than one. Picker dialogs exchange data
' through the shared varClipboard and TracePelOxhm. Date and profession-code checks write their
' error text to lblStatus and return a Boolean, and the driver date checks rerun Arrange_Kalypseis
' then Calculate_Asf while chk_AUT_CALC is ticked. Dates are compared in the string form from
' DATE_FUNCTIONS.CTOS, where "00000000" means no date.
#Region "Option, Import"

Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.String
Imports System
Imports ADODB

#End Region

Partial Public Class frm_PROTASH
    Inherits System.Windows.Forms.Form

#Region "Validations"

#Region "PELATHS"

#Region "HMERA GENNHSHS"

    ''' <summary>
    ''' Checks the customer's birth date. It clears lblStatus first, so a message left by another
    ''' field is gone once this one passes. "00000000" counts as no date and passes, and any other
    ''' value only has to pass check_date for format. There is no age limit here, unlike the driver
    ''' birth-date checks.
    ''' </summary>
    Private Function validate_HMGEN() As Boolean

        lblStatus.Text = ""

        If DATE_FUNCTIONS.CTOS(txt_PEL_HMGEN.MyText) = "00000000" Then
            ' hmera genneshs 00000000
            validate_HMGEN = True
		ElseIf (DATE_FUNCTIONS.check_date(CStr(txt_PEL_HMGEN.MyText))) = CBool(0) Then
            ' lathos hmera genneshs (ws pros to format)
            lblStatus.Text = "Μη έγκυρη ημερομηνία γεννήσεως"
            validate_HMGEN = False
        Else
            ' nea hmerominia ektos apo 00000000
            validate_HMGEN = True
        End If

    End Function

#End Region

#Region "HM ADEIAS HM THLEF ADEIAS"

    ''' <summary>
    ''' Runs the customer licence-date check when focus leaves. The result is ignored and e.Cancel
    ''' is never set, so focus moves on even when the date fails, and only lblStatus shows the
    ''' error.
    ''' </summary>
    Private Sub txt_PEL_HM_ADEIAS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_HM_ADEIAS.Validating
        validate_HM_ADEIAS()
    End Sub

    ''' <summary>
    ''' Checks the customer licence date in this order: no date passes, a bad format fails, then
    ''' Date_Diff from the birth date to the licence date must reach 16. It reads txt_PEL_HMGEN as
    ''' well, so the result depends on the birth date the form holds at that moment. Unlike the
    ''' driver-1 version, the date is not compared with today's date.
    ''' </summary>
    Private Function validate_HM_ADEIAS() As Boolean

        lblStatus.Text = ""

        If DATE_FUNCTIONS.CTOS(txt_PEL_HM_ADEIAS.MyText) = "00000000" Then
            ' hmera adeias 00000000
            validate_HM_ADEIAS = True
		ElseIf (DATE_FUNCTIONS.check_date(CStr(txt_PEL_HM_ADEIAS.MyText))) = CBool(0) Then
            ' lathos hmera adeias (ws pros to format)
            lblStatus.Text = "Μη έγκυρη Ημερομηνία Αδείας"
            validate_HM_ADEIAS = False
        ElseIf (DATE_FUNCTIONS.Date_Diff((DATE_FUNCTIONS.CTOS(txt_PEL_HMGEN.MyText)), (DATE_FUNCTIONS.CTOS(txt_PEL_HM_ADEIAS.MyText)))) < 16 Then
            ' h hm. adeias prepei na apexei toulaxiston 16 xronia apo thn hm genneshs
            lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας"
            validate_HM_ADEIAS = False
        Else
            ' nea hm. adeias diathresimh, epomenws epistrefei true
            validate_HM_ADEIAS = True

        End If

    End Function

#End Region

#Region "STOIXEIA PELATH"

    ''' <summary>
    ''' Looks up the customer by the CIF in txt_PEL_CIF and fills the customer fields. It then
    ''' offers to copy one of the customer's vehicles into the insured-vehicle fields. The same
    ''' Recordset is closed and reopened for the second query, and every exit path closes it first.
    ''' </summary>
    Private Sub load_PEL_details()

        Dim i As Short
        Dim rsPEL As New ADODB.Recordset
        Dim EpageDescr As String
        Dim Answer As System.Windows.Forms.DialogResult
        Dim frmSubFormTPELOXHM As frmTPELOXHM

        With rsPEL
            ' A client-side cursor makes RecordCount hold the real row count, which the vehicle
            ' branch below uses to choose between one vehicle and several.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' The CIF text is trimmed and passed through CDec before it joins the SQL text, so it
            ' must be numeric and leading zeros drop out. For example, " 0042 " becomes 42 in the
            ' WHERE clause.
            .Open("SELECT TOP 1 * FROM PELCIF                               WHERE  PEL_CIF  = " & CStr(CDec(Microsoft.VisualBasic.Trim(txt_PEL_CIF.MyText))) & " ")

            ' When no customer matches, the customer section and all three driver sections are
            ' cleared, but txt_PEL_CIF keeps what was typed.
            If .EOF Then
                ' den yparxei o pelaths, katharizei ta pedia
                init_PEL_ODHG_details()
                .Close()
                Exit Sub
            End If

            txt_PEL_CIF.MyText = CStr(.Fields("PEL_CIF").Value)
            txt_PEL_EPON.MyText = CStr(.Fields("PEL_EPON").Value)
            txt_PEL_ONOM.MyText = CStr(.Fields("PEL_ONOM").Value)
            txt_PEL_PATRON.MyText = CStr(.Fields("PEL_PATRON").Value)
            txt_PEL_ODOS.MyText = CStr(.Fields("PEL_ODOS").Value)
            txt_PEL_ODARI.MyText = CStr(.Fields("PEL_ODARI").Value)
            txt_PEL_POLIS.MyText = CStr(.Fields("PEL_POLIS").Value)
            txt_PEL_PERIOX.MyText = CStr(.Fields("PEL_PERIOX").Value)
            txt_PEL_TAXKO.MyText = CStr(.Fields("PEL_TAXKO").Value)
            txt_PEL_AFM.MyText = CStr(.Fields("PEL_AFM").Value)
            txt_PEL_ADT.MyText = CStr(.Fields("PEL_ADT").Value)
            txt_PEL_DOY_ONOM.MyText = CStr(.Fields("PEL_DOY_ONOM").Value)
            txt_PEL_CODEPAG.MyText = CStr(.Fields("PEL_CODEPAG").Value)
            ' The Boolean result is ignored here. The description comes back by reference in
            ' EpageDescr and goes to the label even when the lookup fails.
            DECODE_CORPORATE_TABLES.get_epage_perigr(CInt(.Fields("PEL_CODEPAG").Value), EpageDescr, CShort(0))
            lbl_EPAGE_PERIGR.Text = EpageDescr
            txt_PEL_THLEF.MyText = CStr(.Fields("PEL_THLEF").Value)
            txt_PEL_FAX.MyText = CStr(.Fields("PEL_FAX").Value)
            txt_PEL_MOBILE.MyText = CStr(.Fields("PEL_MOBILE").Value)
            ' STOC turns the stored date strings into display text, the reverse of the CTOS used
            ' by the validators.
            txt_PEL_HMGEN.MyText = DATE_FUNCTIONS.STOC(CStr(.Fields("PEL_HMGEN").Value))
            ' The stored codes are used directly as list positions, so each must be a valid index
            ' into its combo's items.
            cmb_PEL_OIK_KATAST.SelectedIndex = CInt(.Fields("PEL_OIK_KATAST").Value)
            cmb_PEL_CODE_TEKN.SelectedIndex = CInt(.Fields("PEL_CODE_TEKN").Value)
            cmb_PEL_FYLO.SelectedIndex = CInt(.Fields("PEL_FYLO").Value)
            txt_PEL_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC(CStr(.Fields("PEL_HM_ADEIAS").Value))
            txt_PEL_ARI_DIPLOM.MyText = CStr(.Fields("PEL_ARI_DIPLOM").Value)
        End With

        ' oxhmata tou pelath
        With rsPEL
            .Close()
            ' Joins PELCIF to PELCIFB on PEL_CIF to list every vehicle of this customer. The
            ' customer row is already known to exist at this point.
            .Open("SELECT PELCIFB.PEL_ARITH_KYKL, PELCIFB.PEL_KYB,PELCIFB.PEL_IPPOI,            PELCIFB.PEL_THESEIS, PELCIFB.PEL_MARKA,                               PELCIFB.PEL_MODEL,                                                    PELCIFB.PEL_XROMA                                              FROM   PELCIF, PELCIFB                                                WHERE  PELCIF.PEL_CIF = PELCIFB.PEL_CIF                               AND    PELCIF.PEL_CIF = " & CStr(CDec(Microsoft.VisualBasic.Trim(txt_PEL_CIF.MyText))) & "        ORDER BY PELCIF.PEL_CIF ASC                                           ")

            ' With no vehicles there is nothing to offer, so the method ends without asking the
            ' user.
            If .EOF Then
                .Close()
                Exit Sub
            End If

            ' The question is asked only after vehicles are found. Answering No leaves the vehicle
            ' fields as they were.
            Answer = MessageBox.Show("Θέλετε να χρησιμοποιηθούν τα στοιχεία οχήματος του Πελάτη;", "OXHMA ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Answer = DialogResult.No Then
                .Close()
                Exit Sub
            End If

            ' With exactly one vehicle, its columns are copied straight across and no picker is
            ' shown.
            If .RecordCount = 1 Then
                ' ena oxhma, ta stoixeia pernane kateytheian
                txt_CAR_ASF_ARITH_KYKL.MyText = CStr(.Fields("PEL_ARITH_KYKL").Value)
                txt_CAR_ASF_KYB.MyText = CStr(.Fields("PEL_KYB").Value)
                txt_CAR_ASF_IPPOI.MyText = CStr(.Fields("PEL_IPPOI").Value)
                txt_CAR_ASF_THESEIS.MyText = CStr(.Fields("PEL_THESEIS").Value)
                txt_CAR_ASF_MARKA.MyText = CStr(.Fields("PEL_MARKA").Value)
                txt_CAR_ASF_MODEL.MyText = CStr(.Fields("PEL_MODEL").Value)
                ' Each colour item is fixed-width text with a numeric code in characters 41 to 50,
                ' and the item whose trimmed code equals PEL_XROMA is selected. Every item needs a
                ' number in that slice for CDec to succeed. If no item matches, the selection
                ' stays as it was.
                For i = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
                    If CDec(Microsoft.VisualBasic.Trim(Mid(CStr(cmb_CAR_ASF_XROMA.Items(i)), 41, 10))) = .Fields("PEL_XROMA").Value Then
                        cmb_CAR_ASF_XROMA.SelectedIndex = i
                        Exit For
                    End If
                Next i
                .Close()
                Exit Sub
            End If

            If .RecordCount > 1 Then
                ' perissotera oxhmata, o xrhsths epilegei
                frmSubFormTPELOXHM = New frmTPELOXHM()
                Answer = MessageBox.Show("Ο Πελάτης έχει παραπάνω από ένα οχήματα θέλετε να επιλέξετε ποιό όχημα θα χρησιμοποιήσετε;", "OXHMATA ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Answer = DialogResult.No Then
                    frmSubFormTPELOXHM.Dispose()
                    .Close()
                    Exit Sub
                End If

                ' varClipboard carries the CIF into the picker. After ShowDialog, a non-blank
                ' varClipboard is taken as a chosen vehicle, and its fields are read from
                ' TracePelOxhm.
                varClipboard = Microsoft.VisualBasic.Trim(txt_PEL_CIF.MyText)
                'Emfanise th forma
                frmSubFormTPELOXHM.ShowDialog()
                frmSubFormTPELOXHM.Dispose()

                If Microsoft.VisualBasic.Trim(varClipboard) <> "" Then
                    txt_CAR_ASF_ARITH_KYKL.MyText = TracePelOxhm.PEL_ARITH_KYKL
                    txt_CAR_ASF_KYB.MyText = CStr(TracePelOxhm.PEL_KYB)
                    txt_CAR_ASF_IPPOI.MyText = CStr(TracePelOxhm.PEL_IPPOI)
                    txt_CAR_ASF_THESEIS.MyText = CStr(TracePelOxhm.PEL_THESEIS)
                    txt_CAR_ASF_MARKA.MyText = TracePelOxhm.PEL_MARKA
                    txt_CAR_ASF_MODEL.MyText = TracePelOxhm.PEL_MODEL
                    For i = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
                        ' Uses the same column 41 to 50 colour-code match as the single-vehicle
                        ' branch, this time against the picked vehicle's PEL_XROMA.
                        If CDec(Microsoft.VisualBasic.Trim(Mid(CStr(cmb_CAR_ASF_XROMA.Items(i)), 41, 10))) = TracePelOxhm.PEL_XROMA Then
                            cmb_CAR_ASF_XROMA.SelectedIndex = i
                            Exit For
                        End If
                    Next i
                    .Close()
                    ' Clearing varClipboard after use stops the next dialog that shares it from
                    ' reading this CIF.
                    varClipboard = ""
                Else
                    .Close()
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Blanks the customer section and the three driver sections. Dates get STOC("00000000"), the
    ''' value the validators treat as no date. Combos go to index 0, so each combo must hold at
    ''' least one item.
    ''' </summary>
    Private Sub init_PEL_ODHG_details()

        ' pelaths
        txt_PEL_EPON.MyText = ""
        txt_PEL_ONOM.MyText = ""
        txt_PEL_PATRON.MyText = ""
        txt_PEL_ODOS.MyText = ""
        txt_PEL_ODARI.MyText = ""
        txt_PEL_POLIS.MyText = ""
        txt_PEL_PERIOX.MyText = ""
        txt_PEL_TAXKO.MyText = ""
        txt_PEL_AFM.MyText = ""
        txt_PEL_ADT.MyText = ""
        txt_PEL_DOY_ONOM.MyText = ""
        txt_PEL_CODEPAG.MyText = ""
        lbl_EPAGE_PERIGR.Text = ""
        txt_PEL_THLEF.MyText = ""
        txt_PEL_FAX.MyText = ""
        txt_PEL_MOBILE.MyText = ""
        txt_PEL_HMGEN.MyText = DATE_FUNCTIONS.STOC("00000000")
        cmb_PEL_OIK_KATAST.SelectedIndex = 0
        cmb_PEL_CODE_TEKN.SelectedIndex = 0
        cmb_PEL_FYLO.SelectedIndex = 0
        txt_PEL_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC("00000000")
        txt_PEL_ARI_DIPLOM.MyText = ""

        ' 1os odhgos
        txt_ODHG1_EPON.MyText = ""
        txt_ODHG1_ONOM.MyText = ""
        txt_ODHG1_PATRON.MyText = ""
        txt_ODHG1_CODEPAG.MyText = ""
        lbl_EPAGE_ODHG1_PERIGR.Text = ""
        txt_ODHG1_HMGEN.MyText = DATE_FUNCTIONS.STOC("00000000")
        cmb_ODHG1_OIK_KATAST.SelectedIndex = 0
        cmb_ODHG1_CODE_TEKN.SelectedIndex = 0
        cmb_ODHG1_FYLO.SelectedIndex = 0
        txt_ODHG1_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC("00000000")
        txt_ODHG1_ARI_DIPLOM.MyText = ""

        ' 2os odhgos
        txt_ODHG2_EPON.MyText = ""
        txt_ODHG2_ONOM.MyText = ""
        txt_ODHG2_PATRON.MyText = ""
        txt_ODHG2_CODEPAG.MyText = ""
        lbl_EPAGE_ODHG2_PERIGR.Text = ""
        txt_ODHG2_HMGEN.MyText = DATE_FUNCTIONS.STOC("00000000")
        cmb_ODHG2_OIK_KATAST.SelectedIndex = 0
        cmb_ODHG2_CODE_TEKN.SelectedIndex = 0
        cmb_ODHG2_FYLO.SelectedIndex = 0
        txt_ODHG2_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC("00000000")
        txt_ODHG2_ARI_DIPLOM.MyText = ""

        ' 3os odhgos
        txt_ODHG3_EPON.MyText = ""
        txt_ODHG3_ONOM.MyText = ""
        txt_ODHG3_PATRON.MyText = ""
        txt_ODHG3_CODEPAG.MyText = ""
        lbl_EPAGE_ODHG3_PERIGR.Text = ""
        txt_ODHG3_HMGEN.MyText = DATE_FUNCTIONS.STOC("00000000")
        cmb_ODHG3_OIK_KATAST.SelectedIndex = 0
        cmb_ODHG3_CODE_TEKN.SelectedIndex = 0
        cmb_ODHG3_FYLO.SelectedIndex = 0
        txt_ODHG3_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC("00000000")
        txt_ODHG3_ARI_DIPLOM.MyText = ""

    End Sub

    ''' <summary>
    ''' When ticked, copies the customer's personal fields into driver 1 as a snapshot, so later
    ''' customer edits are not followed. Unticking resets driver 1 to the same blank values
    ''' init_PEL_ODHG_details uses, discarding anything typed there in the meantime.
    ''' </summary>
    Private Sub chk_PEL_ODHG_IDIOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_PEL_ODHG_IDIOS.CheckedChanged

        If chk_PEL_ODHG_IDIOS.Checked Then
            ' o 1os odhgos einai o idios o pelaths
            txt_ODHG1_EPON.MyText = txt_PEL_EPON.MyText
            txt_ODHG1_ONOM.MyText = txt_PEL_ONOM.MyText
            txt_ODHG1_PATRON.MyText = txt_PEL_PATRON.MyText
            txt_ODHG1_CODEPAG.MyText = txt_PEL_CODEPAG.MyText
            lbl_EPAGE_ODHG1_PERIGR.Text = lbl_EPAGE_PERIGR.Text
            txt_ODHG1_HMGEN.MyText = txt_PEL_HMGEN.MyText
            cmb_ODHG1_OIK_KATAST.SelectedIndex = cmb_PEL_OIK_KATAST.SelectedIndex
            cmb_ODHG1_CODE_TEKN.SelectedIndex = cmb_PEL_CODE_TEKN.SelectedIndex
            cmb_ODHG1_FYLO.SelectedIndex = cmb_PEL_FYLO.SelectedIndex
            txt_ODHG1_HM_ADEIAS.MyText = txt_PEL_HM_ADEIAS.MyText
            txt_ODHG1_ARI_DIPLOM.MyText = txt_PEL_ARI_DIPLOM.MyText
        Else
            txt_ODHG1_EPON.MyText = ""
            txt_ODHG1_ONOM.MyText = ""
            txt_ODHG1_PATRON.MyText = ""
            txt_ODHG1_CODEPAG.MyText = ""
            lbl_EPAGE_ODHG1_PERIGR.Text = ""
            txt_ODHG1_HMGEN.MyText = DATE_FUNCTIONS.STOC("00000000")
            cmb_ODHG1_OIK_KATAST.SelectedIndex = 0
            cmb_ODHG1_CODE_TEKN.SelectedIndex = 0
            cmb_ODHG1_FYLO.SelectedIndex = 0
            txt_ODHG1_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC("00000000")
            txt_ODHG1_ARI_DIPLOM.MyText = ""
        End If

    End Sub

#End Region

#End Region

#Region "ODHGOI"

#Region "1os ODHGOS"

    ''' <summary>
    ''' Runs the driver-1 profession check when focus leaves. The result is ignored and e.Cancel is
    ''' not set.
    ''' </summary>
    Private Sub txt_ODHG1_CODEPAG_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG1_CODEPAG.Validating
        validate_ODHG1_EPAGE()
    End Sub

    ''' <summary>
    ''' Trims the driver-1 profession code and writes it back, so " 12 " is stored as "12". A blank
    ''' code or "0" clears the description and passes. Any other code is looked up with
    ''' get_epage_perigr: True fills the label through ProfDescr, while False blanks the label and
    ''' sets the error.
    ''' </summary>
    Private Function validate_ODHG1_EPAGE() As Boolean

        lblStatus.Text = ""

        txt_ODHG1_CODEPAG.MyText = Microsoft.VisualBasic.Trim(txt_ODHG1_CODEPAG.MyText)

        ' an o kwdikos epaggelmatos einai kenos h 0 h perigrafh katharizei

        Dim ProfCode As Integer
        Dim ProfDescr As String

        ' Only the exact text "0" takes the blank path. "00" goes on to the lookup as code 0.
        If CStr(txt_ODHG1_CODEPAG.MyText) = "" Or _
            CStr(txt_ODHG1_CODEPAG.MyText) = "0" Then
            lbl_EPAGE_ODHG1_PERIGR.Text = ""
            validate_ODHG1_EPAGE = True
        Else
            ' The code passes through CDec and then Convert.ToInt32, which rounds halves to even,
            ' so "12.5" looks up 12 and "13.5" looks up 14. Non-numeric text makes CDec raise.
            ProfCode = System.Convert.ToInt32(CDec(CStr(txt_ODHG1_CODEPAG.MyText)))
            ' ektelese to recordset kai bale plirofories sta pedia
			If (DECODE_CORPORATE_TABLES.get_epage_perigr((CInt((ProfCode))), ProfDescr, CShort(0))) = CBool(1) Then
                lbl_EPAGE_ODHG1_PERIGR.Text = ProfDescr
                validate_ODHG1_EPAGE = True
            Else
                ' lathos kwdikos epaggelmatos
                lbl_EPAGE_ODHG1_PERIGR.Text = ""
                lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
                validate_ODHG1_EPAGE = False
                Exit Function
            End If
            validate_ODHG1_EPAGE = True
        End If

    End Function

    ''' <summary>
    ''' F4 opens the profession picker modally and passes the current code through varClipboard. A
    ''' non-blank value afterwards is taken as the chosen code, normalised by CDec ("007" becomes
    ''' "7") and revalidated so the description label follows. varClipboard is cleared on every path
    ''' so the next picker starts empty.
    ''' </summary>
    Private Sub txt_ODHG1_CODEPAG_F4Pressed() Handles txt_ODHG1_CODEPAG.F4Pressed

        Dim frmSubFormTEPAGE1 As New frm_TEPAGE()

        'Vazw oti epelekse stis metavlites tou Clipboard


        varClipboard = Microsoft.VisualBasic.Trim(txt_ODHG1_CODEPAG.MyText)
        'Emfanise th forma
        frmSubFormTEPAGE1.ShowDialog()

        If Microsoft.VisualBasic.Trim(varClipboard) <> "" Then
            'O kwdikos epaggelmatos pou epelekse o xrhsths
            txt_ODHG1_CODEPAG.MyText = CStr(CDec(varClipboard))

            validate_ODHG1_EPAGE()
        End If

        varClipboard = ""

    End Sub

    Private Sub txt_ODHG1_HMGEN_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG1_HMGEN.Validating
        Validate_ODHG1_HMGEN()
    End Sub

    ''' <summary>
    ''' Checks the driver-1 birth date: no date passes, a bad format fails, then the age test
    ''' applies. Only accepted values rerun Arrange_Kalypseis and then Calculate_Asf, and only while
    ''' chk_AUT_CALC is ticked. A failure leaves the earlier cover and premium results in place.
    ''' </summary>
    Private Function Validate_ODHG1_HMGEN() As Boolean

        lblStatus.Text = ""

        If DATE_FUNCTIONS.CTOS(txt_ODHG1_HMGEN.MyText) = "00000000" Then

            Validate_ODHG1_HMGEN = True
            'an allaxei h hm genneshs kai einai chk to AUT_CALC, tote 
            'ksanakanei reset ta K kai to Asf
            If chk_AUT_CALC.Checked = True Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
		ElseIf (DATE_FUNCTIONS.check_date(CStr(txt_ODHG1_HMGEN.MyText))) = CBool(0) Then

            lblStatus.Text = "Λάθος Ημερομηνία Γέννησης 1ου Οδηγού!"
            Validate_ODHG1_HMGEN = False
            Exit Function

        ElseIf Val(Microsoft.VisualBasic.Trim(Mid((DATE_FUNCTIONS.CTOS(txt_ODHG1_HMGEN.MyText)), 1, 4).ToString)) > Val(Microsoft.VisualBasic.Trim(Mid(Todays_Date, 1, 4).ToString)) - 16 Then
            ' to etos genneshs toulaxiston 16 xronia meiwmeno apo to twrino
            lblStatus.Text = "Ο 1ος Οδηγός πρέπει να είναι Μεγαλύτερος των 16 ετών !"
            Validate_ODHG1_HMGEN = False
            Exit Function
        Else
            Validate_ODHG1_HMGEN = True
            'an allaxei h hm genneshs kai einai chk to AUT_CALC, tote 
            'ksanakanei reset ta K kai to Asf
            If chk_AUT_CALC.Checked = True Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        End If

    End Function

    Private Sub txt_ODHG1_HM_ADEIAS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG1_HM_ADEIAS.Validating
        Validate_ODHG1_HM_ADEIAS()
    End Sub

    ''' <summary>
    ''' Checks the driver-1 licence date in order, and the first failure ends with its own message.
    ''' The steps are: format, not after Todays_Date, not before the birth date, then a Date_Diff of
    ''' at least 16. Recalculation follows the same rule as the birth-date check.
    ''' </summary>
    Private Function Validate_ODHG1_HM_ADEIAS() As Boolean

        lblStatus.Text = ""

        If DATE_FUNCTIONS.CTOS(txt_ODHG1_HM_ADEIAS.MyText) = "00000000" Then

            Validate_ODHG1_HM_ADEIAS = True
            'an allaxei h hm adeias kai einai chk to AUT_CALC, tote 
            'ksanakanei reset ta K kai to Asf
            If chk_AUT_CALC.Checked = True Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
		ElseIf (DATE_FUNCTIONS.check_date(CStr(txt_ODHG1_HM_ADEIAS.MyText))) = CBool(0) Then

            'lathos hmera adeias (ws pros to format)
            lblStatus.Text = "Λάθος Ημερομηνία Αδείας 1ου Οδηγού!"
            Validate_ODHG1_HM_ADEIAS = False
            Exit Function

        ElseIf DATE_FUNCTIONS.CTOS(txt_ODHG1_HM_ADEIAS.MyText) > Todays_Date Then

            'h hmera adeias na einai mikroterh h isi apo thn twrinh hmera
            lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Σημερινής Ημερομηνίας 1ου Οδηγού!"
            Validate_ODHG1_HM_ADEIAS = False
            Exit Function

        ElseIf DATE_FUNCTIONS.CTOS(txt_ODHG1_HM_ADEIAS.MyText) < DATE_FUNCTIONS.CTOS(txt_ODHG1_HMGEN.MyText) Then

            'h hmera adeias na einai megalyterh h isi apo thn hmera genneshs tou odhgou
            lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 1ου Οδηγού!"
            Validate_ODHG1_HM_ADEIAS = False
            Exit Function

        ElseIf (DATE_FUNCTIONS.Date_Diff((DATE_FUNCTIONS.CTOS(txt_ODHG1_HMGEN.MyText)), (DATE_FUNCTIONS.CTOS(txt_ODHG1_HM_ADEIAS.MyText)))) < 16 Then

            'h hm. adeias na apexei toulaxiston 16 xronia apo thn hm genneshs tou odhgou
            lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 1ου Οδηγού!"
            Validate_ODHG1_HM_ADEIAS = False
            Exit Function
        Else
            Validate_ODHG1_HM_ADEIAS = True
            'an allaxei h hm adeias kai einai chk to AUT_CALC, tote 
            'ksanakanei reset ta K kai to Asf
            If chk_AUT_CALC.Checked = True Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        End If

    End Function

#End Region

#Region "2os ODHGOS"

    ''' <summary>
    ''' Same F4 flow as driver 1, applied to driver 2's code box and description label.
    ''' </summary>
    Private Sub txt_ODHG2_CODEPAG_F4Pressed() Handles txt_ODHG2_CODEPAG.F4Pressed

        Dim frmSubFormTEPAGE2 As New frm_TEPAGE()

        'Vazw oti epelekse stis metavlites tou Clipboard

        varClipboard = Microsoft.VisualBasic.Trim(txt_ODHG2_CODEPAG.MyText)
        'Emfanise th forma
        frmSubFormTEPAGE2.ShowDialog()

        If Microsoft.VisualBasic.Trim(varClipboard) <> "" Then
            'O kwdikos epaggelmatos pou epelekse o xrhsths
            txt_ODHG2_CODEPAG.MyText = CStr(CDec(varClipboard))

            validate_ODHG2_EPAGE()
        End If

        varClipboard = ""

    End Sub

    Private Sub txt_ODHG2_CODEPAG_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG2_CODEPAG.Validating
        validate_ODHG2_EPAGE()
    End Sub

    ''' <summary>
    ''' Mirrors validate_ODHG1_EPAGE for driver 2, including the blank-or-"0" shortcut and the
    ''' rounding of the code through Convert.ToInt32.
    ''' </summary>
    Private Function validate_ODHG2_EPAGE() As Boolean

        lblStatus.Text = ""

        txt_ODHG2_CODEPAG.MyText = Microsoft.VisualBasic.Trim(txt_ODHG2_CODEPAG.MyText)

        Dim ProfCode As Integer
        Dim ProfDescr As String

        If CStr(txt_ODHG2_CODEPAG.MyText) = "" Or _
            CStr(txt_ODHG2_CODEPAG.MyText) = "0" Then
            lbl_EPAGE_ODHG2_PERIGR.Text = ""
            validate_ODHG2_EPAGE = True
        Else
            ProfCode = System.Convert.ToInt32(CDec(CStr(txt_ODHG2_CODEPAG.MyText)))
			If (DECODE_CORPORATE_TABLES.get_epage_perigr((CInt((ProfCode))), ProfDescr, CShort(0))) = CBool(1) Then
                lbl_EPAGE_ODHG2_PERIGR.Text = ProfDescr
                validate_ODHG2_EPAGE = True
            Else
                lbl_EPAGE_ODHG2_PERIGR.Text = ""
                lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
                validate_ODHG2_EPAGE = False
                Exit Function
            End If
            validate_ODHG2_EPAGE = True
        End If

    End Function

    Private Sub txt_ODHG2_HMGEN_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG2_HMGEN.Validating
        Validate_ODHG2_HMGEN()
    End Sub

    ''' <summary>
    ''' Mirrors Validate_ODHG1_HMGEN for driver 2, including the year-only age test and the
    ''' recalculation while chk_AUT_CALC is ticked.
    ''' </summary>
    Private Function Validate_ODHG2_HMGEN() As Boolean

        lblStatus.Text = ""

        If DATE_FUNCTIONS.CTOS(txt_ODHG2_HMGEN.MyText) = "00000000" Then

            Validate_ODHG2_HMGEN = True
            'an allaxei h hm genneshs kai einai chk to AUT_CALC, tote ksanakanei reset ta K kai to Asf
            If chk_AUT_CALC.Checked = True Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        ElseIf (DATE_FUNCTIONS.check_date(CStr(txt_ODHG2_HMGEN.MyText))) = CBool(0) Then

            lblStatus.Text = "Λάθος Ημερομηνία Γέννησης 2ου Οδηγού!"
            Validate_ODHG2_HMGEN = False
            Exit Function

        ElseIf Val(Microsoft.VisualBasic.Trim(Mid((DATE_FUNCTIONS.CTOS(txt_ODHG2_HMGEN.MyText)), 1, 4).ToString)) > Val(Microsoft.VisualBasic.Trim(Mid(Todays_Date, 1, 4).ToString)) - 16 Then
            ' to etos genneshs toulaxiston 16 xronia meiwmeno apo to twrino
            lblStatus.Text = "Ο 2ος Οδηγός πρέπει να είναι Μεγαλύτερος των 16 ετών !"
            Validate_ODHG2_HMGEN = False
            Exit Function

        Else
            Validate_ODHG2_HMGEN = True
            'an allaxei h hm genneshs kai einai chk to AUT_CALC, tote ksanakanei reset ta K kai to Asf
            If chk_AUT_CALC.Checked = True Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        End If

    End Function

    ''' <summary>
    ''' Runs the driver-2 licence-date check when focus leaves. Like the other handlers, it ignores
    ''' the result and leaves e.Cancel untouched.
    ''' </summary>
    Private Sub txt_ODHG2_HM_ADEIAS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG2_HM_ADEIAS.Validating
        Validate_ODHG2_HM_ADEIAS()
    End Sub

#End Region

#End Region

#End Region

End Class
