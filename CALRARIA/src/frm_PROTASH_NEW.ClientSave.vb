' Computes a policy end date from a start date and a month count, runs the customer save into the
' PELCIF and PELCIFB tables, and wires the lookup and validation handlers for the customer fields.
' The save handler calls the validate_ functions in a fixed order and stops at the first failure,
' so the same functions serve both the per-field Validating events and the final check. Dates pass
' from the text boxes through CTOS and are then read as strings by position: year in characters
' 1-4, month in 5-6, day in 7-8. The F4 lookups exchange values with their dialogs through the
' shared varClipboard variable. The proposal counter lives in a single PROT_PARAMS row on
' connSERVER.
Option Strict Off
Option Explicit On
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the end date as a year-month-day string and sets two ByRef outputs, a length (meres)
    ''' and its base (et_mer). With a nonzero Duration the end date is the start date plus Duration
    ''' months; with zero it is read from txt_CAR_ASF_HM_LHKS. When the end day equals the start
    ''' day, meres counts whole months and et_mer is 12. Otherwise meres comes from Date_Diff and
    ''' et_mer is 366 or 365, by whether the start year divides by 4.
    ''' </summary>
    Private Function Calculate_HM_LHKSHS(Optional ByRef Duration As Short = 0, Optional ByRef meres As Short = 0, Optional ByRef et_mer As Short = 0) As String
        '----------------------------------------------------------------------------
        '   Paraxh Hmeromhnias Lhyhs-Lhjhs Symvolaiou PROTASHS - PROSFORAS - ASFALISHS
        '   Lhkseis me st.marka Enarjhs - Diarkeia
        '   Eite mese Enarxhs Kai Diarkeia
        '   HM_LHKS = HM_ENARKS  +  DIARKEIA
        '----------------------------------------------------------------------------
        Dim HM_LHKSHS As String
        Dim Years As Decimal
        Dim m_o_year As Decimal
        Dim m_o_day As Short
        Dim tmp As Decimal
        Dim tmp2 As Short
        Dim et As Short


        If Duration <> 0 Then
            HM_LHKSHS = ""
            ' Months are counted as year*12 + month, so adding Duration and dividing by 12 gives
            ' the end year and month. Example: start 20230115 with Duration 12 gives 24276 + 1 +
            ' 12 = 24289, which is year 2024 with remainder 1, so January.
            tmp = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
            tmp = tmp * 12
            tmp = tmp + CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
            tmp = tmp + Duration

            ' tmp2 keeps the integer month total for the Mod test. Int16 holds it only while
            ' year*12 + month stays at or below 32767.
            tmp2 = Convert.ToInt16(tmp)
            tmp = tmp / 12

            ' Because months are counted from 1, a remainder of 0 means December of the previous
            ' year. Start 20231115 plus 1 month gives 24288, exactly 2024, so the year drops to
            ' 2023 and the month becomes 12.
            If tmp2 Mod 12 = 0 Then
                tmp = tmp - 1
                m_o_year = 12
            Else
                ' Otherwise the month is the total minus the whole years times 12. Passing the
                ' year through STRZERO and CDec turns it back into a number for that product.
                m_o_year = CDec(STRZERO(CLng(Str(Int(tmp))), 4, ""))
                m_o_year = m_o_year * 12
                m_o_year = CDec(tmp2 - m_o_year)     'Calculate the Remnant  
            End If

            ' Int(tmp) is the end year here, and February's length depends only on that year Mod
            ' 4.
            If m_o_year = 2 Then
                '---------------------------------------------------------------------------------
                'Isws uparxei kivotio etos oi Merez toy Fevrouariou na dixnoun synolo 29 i 28
                '--------------------------------------------------------------------------------- 
                m_o_day = IIf(Int(tmp) Mod 4 = 0, 29, 28)
            Else
                m_o_day = IIf(m_o_year = 4 Or m_o_year = 6 Or m_o_year = 9 Or m_o_year = 11, 30, 31)
            End If

            ' The end day is clamped to the end month's length. A start on 20240131 plus one month
            ' gives month total 24290, which is February 2024, so the day becomes the 29th.
            If m_o_day > CDec(Trim(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2))) Then
                m_o_day = Convert.ToInt16(CDec(Trim(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2))))
            End If

            ' Each part is zero-padded, so the result has the same fixed positions this function
            ' reads from the start date.
            HM_LHKSHS = STRZERO(CLng(Str(Int(tmp))), 4, "") & STRZERO(CLng(Str(m_o_year)), 2, "") & STRZERO(m_o_day, 2, "")

            '------------------------ Meres nea analysi -------------------------------------------------

            If CDec(Mid(HM_LHKSHS, 7, 2)) = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)) Then
                ' When the days of month match, the length is the difference of the month totals.
                ' For example, 20230115 to 20240115 gives 12, with et_mer 12 as its base.
                Years = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
                Years = Years * 12
                Years = Years + CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
                meres = Convert.ToInt16(CDec(Mid(HM_LHKSHS, 1, 4)))
                meres = meres * 12
                meres = Convert.ToInt16(meres + CDec(Mid(HM_LHKSHS, 5, 2)))
                meres = Convert.ToInt16(meres - Years)
                et_mer = 12
            Else
                ' A day mismatch, from clamping or from a typed end date, switches to a day count
                ' from Date_Diff. The base is then the length of the start year: 366 when the year
                ' divides by 4, else 365.
                et = Convert.ToInt16(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
                If et Mod 4 = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = Convert.ToInt16(Date_Diff(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), HM_LHKSHS))
            End If
            '-------------------------------------------------------------------------------------------------
        Else
            ' With no Duration, the typed end date is used as it stands and measured with the same
            ' two rules as above.
            HM_LHKSHS = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
            If CDec(Mid(HM_LHKSHS, 7, 2)) = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)) Then
                Years = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
                Years = Years * 12
                Years = Years + CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
                meres = Convert.ToInt16(CDec(Mid(HM_LHKSHS, 1, 4)))
                meres = meres * 12
                meres = Convert.ToInt16(meres + CDec(Mid(HM_LHKSHS, 5, 2)))
                meres = Convert.ToInt16(meres - Years)
                et_mer = 12
            Else
                et = Convert.ToInt16(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
                If et Mod 4 = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = Convert.ToInt16(Date_Diff(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), HM_LHKSHS))
            End If
        End If
        Return HM_LHKSHS
    End Function


    ''' <summary>
    ''' Shows the frm_ANAL panel in front and disables TabMaster, so the tabs stay locked until
    ''' cmdOK_Click reverses both steps.
    ''' </summary>
    Private Sub cmdAnalytika_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalytika.Click
        frm_ANAL.Visible = True
        frm_ANAL.BringToFront()
        TabMaster.Enabled = False
    End Sub

    ''' <summary>
    ''' Undoes cmdAnalytika_Click: hides the panel, sends it back and re-enables the tabs.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        frm_ANAL.Visible = False
        frm_ANAL.SendToBack()
        TabMaster.Enabled = True
    End Sub


    Private Sub lvw_CAR_ASF_KALYPS_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lvw_CAR_ASF_KALYPS.DoubleClick
        Calculate_Asf()
    End Sub

    ''' <summary>
    ''' The label is cleared first. It then shows whatever get_praktora writes back into Pra_Onom
    ''' for the trimmed text of the selected agent item.
    ''' </summary>
    Private Sub cmb_CAR_ASF_PRA_CIF_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmb_CAR_ASF_PRA_CIF.SelectedIndexChanged
        lblPraOnom.Text = ""
        Dim Pra_Onom As String
        get_praktora(Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)), Pra_Onom)
        lblPraOnom.Text = Pra_Onom
    End Sub


    '' NEW  13/09/2013

    Private Sub Fix_Arith_Protasis(Optional ByRef ProtId As Integer = 0, Optional ByVal IncrementProtId As Boolean = False)

        ' ProtId  OUTPUT  (ΠΕΝΤΕ Διαψιφίων -> 00001-99999)
        Dim rs1 As ADODB.Recordset
        ' Keeps the proposal counter in the single PROT_PARAMS row. Called without
        ' IncrementProtId, it returns the stored value in ProtId. Called with IncrementProtId, it
        ' advances the stored value by one and leaves ProtId untouched, so reading a number and
        ' moving past it take two separate calls.
        rs1 = New ADODB.Recordset

        ' A client-side keyset cursor with optimistic locking lets the row be changed in place
        ' through Fields and Update.
        With rs1
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PROT_ID FROM PROT_PARAMS")
        End With

        If IncrementProtId = True Then

            ' An empty table is seeded with 1 in both modes, so the first read returns 1 and the
            ' first increment also stores 1.
            If rs1.EOF = True Then
                rs1.AddNew()
                rs1.Fields("PROT_ID").Value = 1
                rs1.Update()
            Else
                ' Example: a stored 41 becomes 42.
                rs1.Fields("PROT_ID").Value = rs1.Fields("PROT_ID").Value + 1      ' rs1.Fields("PROT_ID").Value  =   CURRENT PROTID
                rs1.Update()
            End If

            rs1.Close()
        Else

            If rs1.EOF = True Then
                ProtId = 1
                rs1.AddNew()
                rs1.Fields("PROT_ID").Value = 1
                rs1.Update()
                rs1.Close()
            Else
                ProtId = rs1.Fields("PROT_ID").Value
                rs1.Close()
            End If


        End If

        rs1 = Nothing

    End Sub


    Private Sub cmdSAVEPEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSAVEPEL.Click

        Dim Msgres As DialogResult
        Dim rs1 As New ADODB.Recordset

        ' A code of 0 counts as missing. This matches validate_PEL_CIF and the 0 that
        ' txt_PEL_CIF_Text_Changed puts into an empty box.
        If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
            lblStatus.Text = "Δώστε Κωδικό Πελάτη"
            Exit Sub
        End If

        ' Each check sets its own lblStatus message. The first failure moves focus to its field
        ' and ends the save before any database work.
        If validate_PEL_EPON() = False Then
            txt_PEL_EPON.Focus()
            Exit Sub
        End If

        If validate_PEL_AFM() = False Then
            txt_PEL_AFM.Focus()
            Exit Sub
        End If

        If validate_EPAGE() = False Then
            txt_PEL_CODEPAG.Focus()
            Exit Sub
        End If

        If validate_HMGEN() = False Then
            txt_PEL_HMGEN.Focus()
            Exit Sub
        End If

        If validate_HM_ADEIAS() = False Then
            txt_PEL_HM_ADEIAS.Focus()
            Exit Sub
        End If

        '' Νέος ΠΕΛΑΤΗΣ :
        ''''' Αποθήκευση / Μεταβολή ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΗ    -  PELCIF
        ''''' Αποθήκευση / Μεταβολή ΣΤΟΙΧΕΙΩΝ ΟΧΗΜΑΤΟΣ  -  PELCIFB

        connPROTAS.BeginTrans()
        ' Both tables are written under one transaction on connPROTAS. Every path below ends in a
        ' commit or a rollback, and an exception rolls back in the Catch.
        Try

        With rs1
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' PEL_CIF is numeric, so it is joined into the SQL unquoted after CDec. A non-numeric
            ' code throws here, and the Catch rolls back.
            .Open("SELECT TOP 1 * FROM PELCIF " & _
                  "                              " & _
                  "WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " ")
        End With

        ' An existing row means an update, and answering No abandons the whole save.
        If rs1.EOF = False Then
            Msgres = MessageBox.Show("Ο Πελάτης με αυτό τον Κωδικό υπάρχει ήδη. Θέλετε να γίνει μεταβολή των στοιχείων του;", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Msgres = System.Windows.Forms.DialogResult.No Then
                connPROTAS.RollbackTrans()
                rs1.Close()
                Exit Sub
            End If
        End If

        ' A missing row is added first, so the same field assignments serve both insert and
        ' update.
        If rs1.EOF = True Then
            rs1.AddNew()
        End If

        rs1.Fields("PEL_CIF").Value = txt_PEL_CIF.MyText                      'PEL_CIF
        rs1.Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)              'PEL_EPON  INTERNAL
        ' PEL_KEYON holds COLLATING_SEQUENCE_STRING of the trimmed surname and first name joined
        ' together, stored next to the raw names.
        rs1.Fields("PEL_KEYON").Value = COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim & txt_PEL_ONOM.MyText.Trim)           'PEL_KEYON INTERNAL
        rs1.Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)              'PEL_ONOM  INTERNAL
        rs1.Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
        rs1.Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)              'PEL_ODOS  INTERNAL
        rs1.Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)            'PEL_ODARI INTERNAL
        rs1.Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)            'PEL_POLIS INTERNAL
        rs1.Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)          'PEL_PERIOX INTERNAL

        ' Empty tax-office and profession codes are stored as 0, the same value the validators
        ' accept as not given.
        If txt_PEL_TAXKO.MyText.Trim = "" Then
            rs1.Fields("PEL_TAXKO").Value = "0"                               'PEL_TAXKO INTERNAL
        Else
            rs1.Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))  'PEL_TAXKO INTERNAL
        End If

        rs1.Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)                'PEL_AFM    INTERNAL
        rs1.Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)                'PEL_ADT    INTERNAL
        rs1.Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)      'PEL_DOY_ONOM INTERNAL

        If txt_PEL_CODEPAG.MyText.Trim = "" Then
            rs1.Fields("PEL_CODEPAG").Value = "0"                             'PEL_CODEPAG INTERNAL
        Else
            rs1.Fields("PEL_CODEPAG").Value = txt_PEL_CODEPAG.MyText.Trim     'PEL_CODEPAG INTERNAL
        End If

        rs1.Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)            'PEL_THLEF  INTERNAL

        rs1.Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)                'PEL_FAX    INTERNAL
        rs1.Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)          'PEL_MOBILE INTERNAL

        rs1.Fields("PEL_HMGEN").Value = CTOS(txt_PEL_HMGEN.MyText)            'PEL_HMGEN  INTERNAL
        ' These combos store SelectedIndex, so the saved codes depend on the order of each combo's
        ' items.
        rs1.Fields("PEL_OIK_KATAST").Value = cmb_PEL_OIK_KATAST.SelectedIndex 'PEL_OIK_KATAST INTERNAL
        rs1.Fields("PEL_CODE_TEKN").Value = cmb_PEL_CODE_TEKN.SelectedIndex   'PEL_CODE_TEKN INTERNAL
        rs1.Fields("PEL_FYLO").Value = cmb_PEL_FYLO.SelectedIndex             'PEL_FYLO  INTERNAL

        rs1.Fields("PEL_HM_ADEIAS").Value = CTOS(txt_PEL_HM_ADEIAS.MyText)    'PEL_HM_ADEIAS INTERNAL

        rs1.Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)  'PEL_ARI_DIPLOM

        ' Recommender and notes are set blank on every save, including updates of an existing
        ' customer.
        rs1.Fields("PEL_SYSTINON").Value = ""

        rs1.Fields("PEL_SXOLIA").Value = ""

        rs1.Update()

        ' Vehicle data is saved only when a plate number is typed and the user confirms. Answering
        ' No commits the customer alone.
        If txt_CAR_ASF_ARITH_KYKL.MyText.Trim <> "" Then

            Msgres = MessageBox.Show("Θέλετε να Αποθηκευτούν και τα στοιχεία όχηματος;", "ΣΤΟΙΧΕΙΑ ΟΧΗΜΑΤΟΣ ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Msgres = System.Windows.Forms.DialogResult.No Then
                connPROTAS.CommitTrans()
                rs1.Close()
                MessageBox.Show("Ο Πελάτης αποθηκεύτηκε επιτυχώς!", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            With rs1
                .Close()
                ' Vehicle rows are keyed by customer code and plate. The plate goes through
                ' MAZEMA_STRING both here and when stored, so the lookup matches the saved value.
                ' Single quotes are doubled for the SQL literal.
                .Open("SELECT TOP 1 * FROM PELCIFB " & _
                      "                                                   " & _
                      "WHERE  PEL_CIF        =  " & CDec(Trim(txt_PEL_CIF.MyText)) & " " & _
                      "AND    PEL_ARITH_KYKL = '" & Replace(MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText), "'", "''") & "' ")
            End With

            If rs1.EOF = True Then
                rs1.AddNew()
            End If

            rs1.Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)  'PEL_CIF INTERNAL
            rs1.Fields("PEL_ARITH_KYKL").Value = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText) 'PEL_ARITH_KYKL INTERNAL

            ' CDec needs numbers in these fields. Empty text throws, and the transaction is
            ' rolled back.
            rs1.Fields("PEL_KYB").Value = CDec(txt_CAR_ASF_KYB.MyText)             'PEL_KYB INTERNAL
            rs1.Fields("PEL_IPPOI").Value = CDec(txt_CAR_ASF_IPPOI.MyText)         'PEL_IPPOI INTERNAL
            rs1.Fields("PEL_THESEIS").Value = CDec(txt_CAR_ASF_THESEIS.MyText)     'PEL_THESEIS INTERNAL
            rs1.Fields("PEL_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)         'PEL_MARKA INTERNAL
            rs1.Fields("PEL_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)         'PEL_MODEL INTERNAL
            ' The colour code is taken from characters 41 to 50 of the selected combo item's text
            ' and converted with CDec.
            rs1.Fields("PEL_XROMA").Value = CDec(Trim(Mid((cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex)), 41, 10)))  'PEL_XROMA INTERNAL

            rs1.Update()
            rs1.Close()
            rs1 = Nothing
        Else
            rs1.Close()
        End If
        Catch
            ' On any failure, a pending AddNew or edit is cancelled and the recordset is closed
            ' before the rollback. The exception is then passed on to the caller.
            If rs1 IsNot Nothing AndAlso (rs1.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                If rs1.EditMode <> ADODB.EditModeEnum.adEditNone Then rs1.CancelUpdate()
                rs1.Close()
            End If
            connPROTAS.RollbackTrans()
            Throw
        End Try

        ' Reached after the vehicle row is saved, and also when no plate was typed.
        connPROTAS.CommitTrans()

        MessageBox.Show("Ο Πελάτης και τα στοιχεία οχήματος αποθηκεύτηκαν επιτυχώς!", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ-ΟΧΗΜΑΤΟΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    
    ''' <summary>
    ''' varClipboard carries the current code into the modal frm_TPELCIF lookup and brings the
    ''' chosen code back. CDec then CStr normalises it, so "007" becomes "7". Clearing it afterwards
    ''' keeps the value from reaching the next lookup.
    ''' </summary>
    Private Sub txt_PEL_CIF_F4Pressed() Handles txt_PEL_CIF.F4Pressed
        Dim frm_TPELCIF1 As New frm_TPELCIF

        varClipboard = Trim(txt_PEL_CIF.MyText)
        frm_TPELCIF1.ShowDialog()
        If Trim(varClipboard) <> "" Then
            txt_PEL_CIF.MyText = CStr(CDec(varClipboard))
        End If
        varClipboard = ""

    End Sub

    ''' <summary>
    ''' An emptied code box is refilled with 0, which validate_PEL_CIF and the save still reject as
    ''' missing.
    ''' </summary>
    Private Sub txt_PEL_CIF_Text_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_PEL_CIF.Text_Changed
        If txt_PEL_CIF.MyText.Trim = "" Then
            txt_PEL_CIF.MyText = 0
            txt_PEL_CIF.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The Validating handlers ignore the result and never set Cancel, so focus can leave an
    ''' invalid field; only the status message reports it.
    ''' </summary>
    Private Sub txt_PEL_CIFKey_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating
        validate_PEL_CIF()
    End Sub
    ''' <summary>
    ''' The trimmed code is written back into the box. A present, nonzero code calls
    ''' load_PEL_details.
    ''' </summary>
    Private Function validate_PEL_CIF() As Boolean
        lblStatus.Text = ""

        txt_PEL_CIF.MyText = Trim(txt_PEL_CIF.MyText)

        If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
            lblStatus.Text = "Δώστε Κωδικό Πελάτη"
            validate_PEL_CIF = False
            Exit Function
        End If

        load_PEL_details()

        validate_PEL_CIF = True

    End Function

    Private Sub txt_PEL_EPON_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating
        validate_PEL_EPON()
    End Sub
    ''' <summary>
    ''' The trimmed surname is written back into the box, and an empty one fails.
    ''' </summary>
    Private Function validate_PEL_EPON() As Boolean
        lblStatus.Text = ""

        txt_PEL_EPON.MyText = Trim(txt_PEL_EPON.MyText)

        If Trim(txt_PEL_EPON.MyText) = "" Then
            lblStatus.Text = "Δώστε Επίθετο"
            validate_PEL_EPON = False
            Exit Function
        End If

        validate_PEL_EPON = True

    End Function
    Private Sub txt_PEL_AFM_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating
        validate_PEL_AFM()
    End Sub
    ''' <summary>
    ''' An empty tax number or 0 is accepted as not given. Anything else must pass CHECK_AFM.
    ''' </summary>
    Private Function validate_PEL_AFM() As Boolean
        lblStatus.Text = ""

        txt_PEL_AFM.MyText = Trim(txt_PEL_AFM.MyText)

        If txt_PEL_AFM.MyText = "" Or txt_PEL_AFM.MyText = "0" Then
            validate_PEL_AFM = True
            Exit Function
        End If

        If CHECK_AFM(txt_PEL_AFM.MyText) = False Then
            lblStatus.Text = "Δώστε Σωστό Α.Φ.Μ"
            validate_PEL_AFM = False
            Exit Function
        End If

        validate_PEL_AFM = True

    End Function

    ''' <summary>
    ''' Uses the same varClipboard exchange as the customer lookup, here with frm_TEPAGE. A returned
    ''' code is validated at once, so its description label is filled.
    ''' </summary>
    Private Sub txt_PEL_CODEPAG_F4Pressed() Handles txt_PEL_CODEPAG.F4Pressed
        Dim frm_TEPAGE1 As New frm_TEPAGE

        varClipboard = Trim(txt_PEL_CODEPAG.MyText)
        frm_TEPAGE1.ShowDialog()
        If Trim(varClipboard) <> "" Then
            txt_PEL_CODEPAG.MyText = CStr(CDec(varClipboard))
            validate_EPAGE()
        End If
        varClipboard = ""
    End Sub

    Private Sub txt_PEL_CODEPAG_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CODEPAG.Validating
        validate_EPAGE()
    End Sub
    ''' <summary>
    ''' Empty or 0 passes and clears the description. Otherwise get_epage_perigr must find the code
    ''' and fills Perigrafh for lbl_EPAGE_PERIGR. Ekatem is filled by the lookup but not used here.
    ''' </summary>
    Private Function validate_EPAGE() As Boolean
        lblStatus.Text = ""
        Dim Perigrafh As String

        txt_PEL_CODEPAG.MyText = Trim(txt_PEL_CODEPAG.MyText)

        If txt_PEL_CODEPAG.MyText = "" Or txt_PEL_CODEPAG.MyText = "0" Then
            lbl_EPAGE_PERIGR.Text = ""
            validate_EPAGE = True
            Exit Function
        End If


        '----------------------------------------------------------------
        '           Sygkrisi Epaggelmatos - Pinaka ΕΠΑΓΓΕΛΜΑΤΩΝ
        '----------------------------------------------------------------
        Dim Ekatem As Short = 0

        If get_epage_perigr(CInt(CDec(txt_PEL_CODEPAG.MyText)), Perigrafh, Ekatem) = True Then
            lbl_EPAGE_PERIGR.Text = Perigrafh
            validate_EPAGE = True
        Else
            lbl_EPAGE_PERIGR.Text = ""
            lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
            validate_EPAGE = False

            Exit Function
        End If

        validate_EPAGE = True

    End Function


    ''' <summary>
    ''' The same birth-date check that the save handler runs before writing.
    ''' </summary>
    Private Sub txt_PEL_HMGEN_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_HMGEN.Validating
        validate_HMGEN()
    End Sub


End Class
