' Fills the cover-amount combo boxes of the health insurance form from the plan tables over
' connSERVER. Each loader first checks its controlling combo or check box. When nothing is chosen
' it only clears its amount combo. Otherwise it queries the distinct PLAN_KEFAL values for one
' PLAN_TYPE, sometimes narrowed by a plan code cut from the chosen combo item, and lists them in
' ascending order. Two loaders also work out the insured's age and cap the list at the maximum
' amount allowed for that age band. The event handlers at the end re-run a loader whenever its
' controlling control changes, and one of them shows the name found for the code chosen in
' cmb_CAR_ASF_PRA_CIF.
Imports CYDALIO.PUBLIC_STRUCTURES
Imports CYDALIO.PUBLIC_FUNCTIONS
Imports PACONTROLS.PUBLIC_FUNCTIONS

Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl

#Region "Ritra_Sovares"

    ''' <summary>
    ''' Lists the amounts for the plan chosen in cmbSOVARES1_YGEIA. Index 0 of that combo counts as
    ''' no plan, and any other item must carry its numeric plan code in characters 151 to 153.
    ''' </summary>
    Private Sub Load_SovaresPosa()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset

        If cmbSOVARES1_YGEIA.SelectedIndex = 0 Then
            cmbSOVKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If

        ' Uses a client-side cursor on the shared connSERVER. The same cursor, lock and cache
        ' settings are repeated in every loader in this file.
        rsYGEIA_PLAN_KALYPS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsYGEIA_PLAN_KALYPS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsYGEIA_PLAN_KALYPS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsYGEIA_PLAN_KALYPS.ActiveConnection = connSERVER
        rsYGEIA_PLAN_KALYPS.CacheSize = 1
        rsYGEIA_PLAN_KALYPS.PageSize = 1

        ' Mid is 1-based, so Mid(item, 151, 3) takes characters 151 to 153. For an item whose tail
        ' is " 7 ", Trim gives "7", CDec gives 7, and the query filters on PLAN_CODE = 7. DISTINCT
        ' keeps one entry per amount even when several rows of the plan share it.
        rsYGEIA_PLAN_KALYPS.Open("SELECT DISTINCT PLAN_KEFAL" & _
                                 "               FROM   YGEIA_PLAN_KALYPS" & _
                                 "                 WHERE  PLAN_TYPE = " & TypeSovares & "   AND    PLAN_CODE = " & CDec(Trim(Mid(cmbSOVARES1_YGEIA.Items(cmbSOVARES1_YGEIA.SelectedIndex), 151, 3))) & " ORDER  BY PLAN_KEFAL  ASC                ")
        ' Amounts from a previously chosen plan are dropped before the new ones are added.
        cmbSOVKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                ' Each amount is stored as the trimmed text returned by number_format, not as a
                ' Decimal, so code reading the selection gets a formatted string.
                cmbSOVKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        ' Preselects the lowest amount, because the query orders ascending. With no rows the combo
        ' stays empty and has no selection.
        If cmbSOVKEFAL1_YGEIA.Items.Count > 0 Then cmbSOVKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

#End Region

#Region "Epidomar_Nosileia_kai_xeirourgeia"

    ''' <summary>
    ''' Follows the same pattern as Load_SovaresPosa but is driven by a check box and uses no plan
    ''' code, so every amount recorded for TypeEpidomNos is offered.
    ''' </summary>
    Private Sub Load_EpidomPosaNos()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset

        ' Unticking the box empties the amount list, so no amount stays on show for a cover that
        ' is switched off.
        If chk_EPIDOMNOS1_YGEIA.Checked = False Then
            cmbEPIDOMNOSKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If

        rsYGEIA_PLAN_KALYPS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsYGEIA_PLAN_KALYPS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsYGEIA_PLAN_KALYPS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsYGEIA_PLAN_KALYPS.ActiveConnection = connSERVER
        rsYGEIA_PLAN_KALYPS.CacheSize = 1
        rsYGEIA_PLAN_KALYPS.PageSize = 1

        ' Only PLAN_TYPE filters here, so amounts from all plan codes of this type are merged and
        ' DISTINCT removes repeats across them.
        rsYGEIA_PLAN_KALYPS.Open("SELECT DISTINCT PLAN_KEFAL" & _
                                 "                  FROM   YGEIA_PLAN_KALYPS" & _
                                 "                    WHERE  PLAN_TYPE = " & TypeEpidomNos & "    ORDER  BY PLAN_KEFAL  ASC                   ")
        cmbEPIDOMNOSKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                cmbEPIDOMNOSKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmbEPIDOMNOSKEFAL1_YGEIA.Items.Count > 0 Then cmbEPIDOMNOSKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Counterpart of Load_EpidomPosaNos for TypeEpidomXeir, gated by chk_EPIDOMXEIR1_YGEIA and
    ''' filling cmbEPIDOMXEIRKEFAL1_YGEIA.
    ''' </summary>
    Private Sub Load_EpidomPosaXeir()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset

        If chk_EPIDOMXEIR1_YGEIA.Checked = False Then
            cmbEPIDOMXEIRKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If

        rsYGEIA_PLAN_KALYPS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsYGEIA_PLAN_KALYPS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsYGEIA_PLAN_KALYPS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsYGEIA_PLAN_KALYPS.ActiveConnection = connSERVER
        rsYGEIA_PLAN_KALYPS.CacheSize = 1
        rsYGEIA_PLAN_KALYPS.PageSize = 1

        rsYGEIA_PLAN_KALYPS.Open("SELECT DISTINCT PLAN_KEFAL" & _
                                "                  FROM   YGEIA_PLAN_KALYPS" & _
                                "                    WHERE  PLAN_TYPE = " & TypeEpidomXeir & "   ORDER  BY PLAN_KEFAL  ASC                   ")
        cmbEPIDOMXEIRKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                cmbEPIDOMXEIRKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmbEPIDOMXEIRKEFAL1_YGEIA.Items.Count > 0 Then cmbEPIDOMXEIRKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

#End Region

#Region "Proswpiko_kai_bohtikes_xeirourgoi"

    ''' <summary>
    ''' Works like Load_SovaresPosa, but the plan code comes from the item chosen in cmbPROS1_YGEIA
    ''' and the type is TypeProswpiko. Index 0 again means no choice.
    ''' </summary>
    Private Sub Load_ProswpikoPosa()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset

        If cmbPROS1_YGEIA.SelectedIndex = 0 Then
            cmbPROSKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If

        rsYGEIA_PLAN_KALYPS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsYGEIA_PLAN_KALYPS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsYGEIA_PLAN_KALYPS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsYGEIA_PLAN_KALYPS.ActiveConnection = connSERVER
        rsYGEIA_PLAN_KALYPS.CacheSize = 1
        rsYGEIA_PLAN_KALYPS.PageSize = 1

        ' Characters 151 to 153 of the chosen item must hold a number, otherwise CDec fails before
        ' the query is sent.
        rsYGEIA_PLAN_KALYPS.Open("SELECT DISTINCT PLAN_KEFAL" & _
                                "                 FROM   YGEIA_PLAN_KALYPS" & _
                                "                   WHERE  PLAN_TYPE = " & TypeProswpiko & "   AND    PLAN_CODE = " & CDec(Trim(Mid(cmbPROS1_YGEIA.Items(cmbPROS1_YGEIA.SelectedIndex), 151, 3))) & " ORDER  BY PLAN_KEFAL  ASC                ")
        cmbPROSKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                cmbPROSKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmbPROSKEFAL1_YGEIA.Items.Count > 0 Then cmbPROSKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

#End Region

#Region "Apozimiwsi_zwhs"

    ''' <summary>
    ''' Driven by a check box like the allowance loaders: every distinct amount of TypeApolZwh is
    ''' offered while chk_PROSAPOLZWH1_YGEIA is ticked.
    ''' </summary>
    Private Sub Load_ApolZwhPosa()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset

        If chk_PROSAPOLZWH1_YGEIA.Checked = False Then
            cmb_PROSAPOLZWHKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If

        rsYGEIA_PLAN_KALYPS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsYGEIA_PLAN_KALYPS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsYGEIA_PLAN_KALYPS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsYGEIA_PLAN_KALYPS.ActiveConnection = connSERVER
        rsYGEIA_PLAN_KALYPS.CacheSize = 1
        rsYGEIA_PLAN_KALYPS.PageSize = 1

        rsYGEIA_PLAN_KALYPS.Open("SELECT DISTINCT PLAN_KEFAL" & _
                                 "              FROM   YGEIA_PLAN_KALYPS" & _
                                 "                 WHERE  PLAN_TYPE = " & TypeApolZwh & "   ORDER  BY PLAN_KEFAL  ASC                ")
        cmb_PROSAPOLZWHKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                cmb_PROSAPOLZWHKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmb_PROSAPOLZWHKEFAL1_YGEIA.Items.Count > 0 Then cmb_PROSAPOLZWHKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

#End Region

#Region "Apozimiwsi_eispraksis"

    ''' <summary>
    ''' Driven by a plan code like Load_ProswpikoPosa, reading the code from the chosen
    ''' cmb_PROSAPOLEIS1_YGEIA item and filtering on TypeApolEis.
    ''' </summary>
    Private Sub Load_ApolEisPosa()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset

        If cmb_PROSAPOLEIS1_YGEIA.SelectedIndex = 0 Then
            cmb_PROSAPOLEISKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If

        rsYGEIA_PLAN_KALYPS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsYGEIA_PLAN_KALYPS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsYGEIA_PLAN_KALYPS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsYGEIA_PLAN_KALYPS.ActiveConnection = connSERVER
        rsYGEIA_PLAN_KALYPS.CacheSize = 1
        rsYGEIA_PLAN_KALYPS.PageSize = 1

        ' The combined PLAN_TYPE and PLAN_CODE filter restricts the list to one plan. A code with
        ' no rows leaves the amount combo empty.
        rsYGEIA_PLAN_KALYPS.Open("SELECT DISTINCT PLAN_KEFAL" & _
                                 "                 FROM   YGEIA_PLAN_KALYPS" & _
                                 "                   WHERE  PLAN_TYPE = " & TypeApolEis & "    AND    PLAN_CODE = " & CDec(Trim(Mid(cmb_PROSAPOLEIS1_YGEIA.Items(cmb_PROSAPOLEIS1_YGEIA.SelectedIndex), 151, 3))) & " ORDER  BY PLAN_KEFAL  ASC                ")
        cmb_PROSAPOLEISKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                cmb_PROSAPOLEISKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmb_PROSAPOLEISKEFAL1_YGEIA.Items.Count > 0 Then cmb_PROSAPOLEISKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

#End Region

#Region "Katabolh_eisagwgh_asthenoys"

    ''' <summary>
    ''' Lists every amount of TypeKatEfAsth while chk_KATAVEFASTH1_YGEIA is ticked, with no age
    ''' limit, unlike Load_KatavPerAsthPosa below.
    ''' </summary>
    Private Sub Load_KatavEfAsthPosa()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset

        If chk_KATAVEFASTH1_YGEIA.Checked = False Then
            cmb_KATAVEFASTHKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If

        rsYGEIA_PLAN_KALYPS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsYGEIA_PLAN_KALYPS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsYGEIA_PLAN_KALYPS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsYGEIA_PLAN_KALYPS.ActiveConnection = connSERVER
        rsYGEIA_PLAN_KALYPS.CacheSize = 1
        rsYGEIA_PLAN_KALYPS.PageSize = 1

        rsYGEIA_PLAN_KALYPS.Open("SELECT DISTINCT PLAN_KEFAL" & _
                               "                FROM   YGEIA_PLAN_KALYPS" & _
                               "                  WHERE  PLAN_TYPE = " & TypeKatEfAsth & "  ORDER  BY PLAN_KEFAL  ASC                 ")
        cmb_KATAVEFASTHKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                cmb_KATAVEFASTHKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmb_KATAVEFASTHKEFAL1_YGEIA.Items.Count > 0 Then cmb_KATAVEFASTHKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Limits amounts by age: it derives the insured's age, looks up the highest amount allowed for
    ''' that age, and offers only the TypeKatPerAsth amounts that do not exceed it.
    ''' </summary>
    Private Sub Load_KatavPerAsthPosa()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset
        Dim MAX_HL_PER As Decimal

        Dim l_HL_ASF As Short

        If chk_KATAVPERASTH1_YGEIA.Checked = False Then
            cmb_KATAVPERASTHKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If
        ' l_HL_ASF starts at 0 and is then passed to FindAsfHlikia together with the date from
        ' txt_PYR_ASF_HM_AGOR1_YGEIA and p_hmenarks. Its value after that call is the age used in
        ' both bounds of the query.
        l_HL_ASF = 0
        MAX_HL_PER = 0
        'FindIlikia
        DECODE_EKDOSH.FindAsfHlikia(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText), p_hmenarks, l_HL_ASF, 0, 0)
        'End of finding age
        With rsYGEIA_PLAN_KALYPS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Picks the age band for plan code 1 whose PLAN_HL_APO to PLAN_HL_EOS range contains
            ' the age, with both ends inclusive. If bands overlap, ORDER BY PLAN_HL_APO with TOP 1
            ' takes the one starting lowest. For example, age 40 with bands 18-45 and 36-65 picks
            ' 18-45 and its PLAN_MAX_KEFAL.
            .Open("SELECT TOP 1 PLAN_MAX_KEFAL" & _
                  "                   FROM   YGEIA_PLAN_MAX_KEF" & _
                  "                     WHERE  PLAN_TYPE    = " & TypeKatPerAsth & "  AND    PLAN_CODE    = 1" & _
                  "                       AND    PLAN_HL_APO <= " & l_HL_ASF & "    AND    PLAN_HL_EOS >= " & l_HL_ASF & _
                  "    ORDER  BY PLAN_HL_APO ASC                     ")
            ' When no band contains the age, the user gets an out-of-range age error, the list is
            ' emptied and the box is unticked.
            If .EOF Then
                MessageBox.Show("Η ηλικία του ασφάλισμένου για την συγκεκριμένη παροχή είναι εκτός ορίων!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cmb_KATAVPERASTHKEFAL1_YGEIA.Items.Clear()
                ' Once the box is unticked, a later call returns at the Checked = False test, so
                ' the cover stays off until the user ticks it again.
                chk_KATAVPERASTH1_YGEIA.Checked = False
                .Close()
                Exit Sub
            Else
                ' MAX_HL_PER holds the cap for this age. It is read before Close, because the
                ' field cannot be read once the recordset is closed.
                MAX_HL_PER = .Fields("PLAN_MAX_KEFAL").Value
            End If
            .Close()

            ' The same Recordset object is reopened after Close, and its cursor and connection
            ' settings carry over. This second query returns all amounts of the type without any
            ' age filter, which is applied in the loop below.
            .Open("SELECT DISTINCT PLAN_KEFAL" & _
                  "                    FROM   YGEIA_PLAN_KALYPS" & _
                  "                      WHERE  PLAN_TYPE = " & TypeKatPerAsth & "     ORDER  BY PLAN_KEFAL  ASC                     ")
        End With
        cmb_KATAVPERASTHKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                ' Amounts arrive in ascending order, so the first one above the cap ends the loop
                ' and every later, larger one is skipped too. For example, a cap of 50000 with
                ' rows 10000, 30000, 60000 and 90000 lists only 10000 and 30000. A cap below the
                ' smallest amount leaves the list empty.
                If .Fields("PLAN_KEFAL").Value > MAX_HL_PER Then Exit Do
                cmb_KATAVPERASTHKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        ' When no amount is at or under the cap, nothing is selected, although the box stays
        ' ticked.
        If cmb_KATAVPERASTHKEFAL1_YGEIA.Items.Count > 0 Then cmb_KATAVPERASTHKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

#End Region

#Region "Katabolh_eisagwgh_MOA"

    ''' <summary>
    ''' Same as Load_KatavEfAsthPosa but for TypeKatEfMOA, driven by chk_KATAVEFMOA1_YGEIA and
    ''' filling cmb_KATAVEFMOAKEFAL1_YGEIA without an age limit.
    ''' </summary>
    Private Sub Load_KatavEfMOAPosa()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset

        If chk_KATAVEFMOA1_YGEIA.Checked = False Then
            cmb_KATAVEFMOAKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If

        rsYGEIA_PLAN_KALYPS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsYGEIA_PLAN_KALYPS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsYGEIA_PLAN_KALYPS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsYGEIA_PLAN_KALYPS.ActiveConnection = connSERVER
        rsYGEIA_PLAN_KALYPS.CacheSize = 1
        rsYGEIA_PLAN_KALYPS.PageSize = 1

        rsYGEIA_PLAN_KALYPS.Open("SELECT DISTINCT PLAN_KEFAL" & _
                                "                FROM   YGEIA_PLAN_KALYPS" & _
                                "                  WHERE  PLAN_TYPE = " & TypeKatEfMOA & "  ORDER  BY PLAN_KEFAL  ASC                 ")
        cmb_KATAVEFMOAKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                cmb_KATAVEFMOAKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmb_KATAVEFMOAKEFAL1_YGEIA.Items.Count > 0 Then cmb_KATAVEFMOAKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Mirror of Load_KatavPerAsthPosa for TypeKatPerMOA, with the same age lookup from
    ''' txt_PYR_ASF_HM_AGOR1_YGEIA and p_hmenarks, the same plan code 1 band query and the same cap
    ''' on the listed amounts.
    ''' </summary>
    Private Sub Load_KatavPerMOAPosa()
        Dim rsYGEIA_PLAN_KALYPS As New ADODB.Recordset
        Dim MAX_HL_PER As Decimal

        Dim l_HL_ASF As Short

        If chk_KATAVPERMOA1_YGEIA.Checked = False Then
            cmb_KATAVPERMOAKEFAL1_YGEIA.Items.Clear()
            Exit Sub
        End If
        l_HL_ASF = 0
        MAX_HL_PER = 0
        'FindIlikia
        DECODE_EKDOSH.FindAsfHlikia(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText), p_hmenarks, l_HL_ASF, 0, 0)
        'End of finding age
        With rsYGEIA_PLAN_KALYPS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PLAN_MAX_KEFAL" & _
                  "                   FROM   YGEIA_PLAN_MAX_KEF" & _
                  "                     WHERE  PLAN_TYPE    = " & TypeKatPerMOA & "  AND    PLAN_CODE    = 1" & _
                  "                       AND    PLAN_HL_APO <= " & l_HL_ASF & "    AND    PLAN_HL_EOS >= " & l_HL_ASF & _
                  "    ORDER  BY PLAN_HL_APO ASC                     ")
            ' When no band is found it unticks only chk_KATAVPERMOA1_YGEIA, so the two age-limited
            ' covers are switched off independently of each other.
            If .EOF Then
                MessageBox.Show("Η ηλικία του ασφάλισμένου για την συγκεκριμένη παροχή είναι εκτός ορίων!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cmb_KATAVPERMOAKEFAL1_YGEIA.Items.Clear()
                chk_KATAVPERMOA1_YGEIA.Checked = False
                .Close()
                Exit Sub
            Else
                MAX_HL_PER = .Fields("PLAN_MAX_KEFAL").Value
            End If
            .Close()

            .Open("SELECT DISTINCT PLAN_KEFAL" & _
                  "                    FROM   YGEIA_PLAN_KALYPS" & _
                  "                      WHERE  PLAN_TYPE = " & TypeKatPerMOA & "     ORDER  BY PLAN_KEFAL  ASC                     ")
        End With
        cmb_KATAVPERMOAKEFAL1_YGEIA.Items.Clear()
        With rsYGEIA_PLAN_KALYPS
            Do While Not .EOF
                ' Stops at the first amount above this cover's own cap, which may differ from the
                ' cap of the TypeKatPerAsth cover for the same age.
                If .Fields("PLAN_KEFAL").Value > MAX_HL_PER Then Exit Do
                cmb_KATAVPERMOAKEFAL1_YGEIA.Items.Add(Trim(NUMERIC_FUNCTIONS.number_format(CDec(.Fields("PLAN_KEFAL").Value), 0, 20, 1)))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmb_KATAVPERMOAKEFAL1_YGEIA.Items.Count > 0 Then cmb_KATAVPERMOAKEFAL1_YGEIA.SelectedIndex = 0

    End Sub

#End Region


    ''' <summary>
    ''' Shows the name looked up for the selected code. The label is blanked first, the trimmed item
    ''' text goes to get_praktora, and whatever is in l_PRA_ONOM after that call becomes the label
    ''' text.
    ''' </summary>
    Private Sub cmb_CAR_ASF_PRA_CIF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_PRA_CIF.SelectedIndexChanged
        lblPraOnom.Text = ""
        Dim l_PRA_ONOM As String = Nothing
        get_praktora(Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)), l_PRA_ONOM)
        lblPraOnom.Text = l_PRA_ONOM
    End Sub

    ''' <summary>
    ''' Re-runs Load_NosokomTheshApall whenever the selection in cmbNOSOKOM1_YGEIA changes.
    ''' </summary>
    Private Sub cmbNOSOKOM1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNOSOKOM1_YGEIA.SelectedIndexChanged
        Load_NosokomTheshApall()
    End Sub

    ''' <summary>
    ''' Any change of plan, including a return to index 0, rebuilds or empties the amount list
    ''' through Load_SovaresPosa.
    ''' </summary>
    Private Sub cmbSOVARES1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSOVARES1_YGEIA.SelectedIndexChanged
        Load_SovaresPosa()
    End Sub

    ''' <summary>
    ''' Ticking or unticking reloads or clears the amounts, because Load_EpidomPosaNos itself tests
    ''' Checked.
    ''' </summary>
    Private Sub chk_EPIDOMNOS1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_EPIDOMNOS1_YGEIA.CheckedChanged
        Load_EpidomPosaNos()
    End Sub

    ''' <summary>
    ''' Uses the same wiring for chk_EPIDOMXEIR1_YGEIA and Load_EpidomPosaXeir.
    ''' </summary>
    Private Sub chk_EPIDOMXEIR1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_EPIDOMXEIR1_YGEIA.CheckedChanged
        Load_EpidomPosaXeir()
    End Sub

    ''' <summary>
    ''' A new choice in cmbPROS1_YGEIA re-reads the plan code and rebuilds cmbPROSKEFAL1_YGEIA.
    ''' </summary>
    Private Sub cmbPROS1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPROS1_YGEIA.SelectedIndexChanged
        Load_ProswpikoPosa()
    End Sub

    ''' <summary>
    ''' Reloads or clears the TypeApolZwh amounts whenever chk_PROSAPOLZWH1_YGEIA changes.
    ''' </summary>
    Private Sub chk_PROSAPOLZWH1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_PROSAPOLZWH1_YGEIA.CheckedChanged
        Load_ApolZwhPosa()
    End Sub

End Class
