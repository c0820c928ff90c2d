' Fills the form's lookup lists and the coverage list from the server database, and checks
' coverage choices before they are used. Every query reads through a client-side, forward-only,
' read-only ADODB recordset on connSERVER. Its values land in combo boxes or in
' lvw_CAR_ASF_KALYPS, whose item Tag and four sub-item columns are shared by Load_Kalypseis,
' Arrange_Kalypseis and Validate_YPOXR_KALYPS. The duration radio buttons set the end date from a
' month count. When automatic calculation is on, they call Arrange_Kalypseis before Calculate_Asf.
' The handlers do nothing while EventWasRaisedByLoadDetails is set.
Imports ADODB

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

#Region "Var Declarations"

#End Region

#Region "Declarations_for_Parakolouthhsh_Ekdoshs"
    ''' <summary>
    ''' Returns True and puts the capital to use in KALYPS_SELECTED_KEF, or returns False and leaves
    ''' KALYPS_SELECTED_KEF unchanged. Limits are checked only when ChangeKalypsMeKef is set, and a
    ''' limit of 0 means no limit on that side. Example: min 1000, max 50000, typed 500 asks about
    ''' the minimum, and Yes gives 1000 and True. Typed 60000 asks about the maximum instead. Only
    ''' one prompt is shown, and the minimum is tested first.
    ''' </summary>
    Private Function ValidateChangeASF_KEF(ByVal KALYPS_AUTKEF As Int64, ByVal KALYPS_MINKEF As Int64, ByVal KALYPS_MAXKEF As Int64, ByRef KALYPS_SELECTED_KEF As Int64) As Boolean
        Dim rspMyAns As System.Windows.Forms.DialogResult

        If ChangeKalypsMeKef Then

            ' A zero capital is refused only on the checked path. With ChangeKalypsMeKef off, zero
            ' passes through to the last step.
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!")
                ValidateChangeASF_KEF = False
                Exit Function
            End If

            'KAYPS_AUTKEF = AUTOMATIC KEFALAIO

            If KALYPS_MINKEF <> 0 Then
                If txt_CAR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
                    rspMyAns = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.YesNo + MsgBoxStyle.Information, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")

                    ' The DialogResult returned by MsgBox is compared with MsgBoxResult.Yes cast
                    ' to a number, which works because both enums give Yes the same value.
                    If rspMyAns = CType(MsgBoxResult.Yes, Short) Then
                        KALYPS_SELECTED_KEF = KALYPS_MINKEF
                        ValidateChangeASF_KEF = True
                    Else
                        ValidateChangeASF_KEF = False
                    End If
                    Exit Function
                End If
            End If

            If KALYPS_MAXKEF <> 0 Then
                If txt_CAR_ASF_KEFAL.MyValue > KALYPS_MAXKEF Then
                    rspMyAns = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.YesNo + MsgBoxStyle.Information, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                    If rspMyAns = CType(MsgBoxResult.Yes, Short) Then
                        KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                        ValidateChangeASF_KEF = True
                    Else
                        ValidateChangeASF_KEF = False
                    End If
                    Exit Function
                End If
            End If

        End If

        ' Reached when limit checking is off or the typed value lies inside both limits, so the
        ' user's own figure is kept.
        KALYPS_SELECTED_KEF = txt_CAR_ASF_KEFAL.MyValue
        ValidateChangeASF_KEF = True
    End Function

    ''' <summary>
    ''' Returns True only when every coverage listed for the chosen usage in BASXRHB that also
    ''' appears in lvw_CAR_ASF_KALYPS is ticked. A required coverage missing from the list does not
    ''' cause a failure. On the first unticked one, it writes a message to lblStatus and returns
    ''' False.
    ''' </summary>
    Private Function Validate_YPOXR_KALYPS() As Boolean
        Dim cntr_Kalypsewn As Short
        Dim rsts As New ADODB.Recordset

        lblStatus.Text = ""

        ' The usage key is read from characters 101 to 110 of the selected combo item's text, so
        ' items must be built with the key at that fixed position. A combo with no selection
        ' (SelectedIndex -1) makes the indexer throw.
        cntr_Kalypsewn = CType(CType(Trim$(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)), Decimal), Short)

        'Αν δεν βρεθεί εκδοση σφαλμα και επιστροφη 

        Dim l_KasxKalyps As Decimal
        Dim l_Param1 As Short, l_Param2 As Short, l_Param3 As Boolean
        Dim l_EKDOSI_DE As String
        Dim l_EKDOSI_APO As Short
        Dim l_EKDOSI_EP_O As String
        Dim l_EKDOSI_EP_A As String
        Dim l_EKDOSI_EP_F As String
        Dim l_EKDOSI_EK_H As Short
        Dim l_EKDOSI_EK_M As String
        Dim l_EKDOSI_EK_R As Decimal

        Dim Sc_BasxrhA_Key As Short

        Sc_BasxrhA_Key = cntr_Kalypsewn

        ' The query below keys on l_Param1 as it stands after this call, not on the combo key
        ' itself.
        Call Find_Xrhsh_Details(Sc_BasxrhA_Key, _
                                l_EKDOSI_DE, _
                                l_EKDOSI_APO, _
                                l_EKDOSI_EP_O, _
                                l_Param1, _
                                l_EKDOSI_EP_A, _
                                l_EKDOSI_EP_F, _
                                l_EKDOSI_EK_R, _
                                l_EKDOSI_EK_H, _
                                l_Param2, _
                                l_Param3)


        With rsts
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM BASXRHA, BASXRHB" & _
                   "         WHERE BASXRHA_KEY = BASXRHB_KEY" & _
                   "        AND   BASXRHA_KEY = " & l_Param1 & "  ")


            ' No joined rows also gives False, but lblStatus stays empty because it was cleared
            ' above.
            If .EOF Then
                .Close()
                Validate_YPOXR_KALYPS = False
                Exit Function
            Else

                If .RecordCount > 0 Then .MoveFirst()

            End If

            Dim i As Short
            While Not .EOF

                ' Each item's text is converted to Decimal, so every list item must hold a numeric
                ' coverage code.
                For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1

                    If (CType(lvw_CAR_ASF_KALYPS.Items(i).Text, Decimal) = .Fields("BASXRHB_KALYPS").Value) Then
                        If Not lvw_CAR_ASF_KALYPS.Items(i).Checked Then
                            lblStatus.Text = "Δεν έχουν συμπερηλιφθεί όλες οι Υποχρεωτικές Καλύψεις για την επιλεγμένη Χρήση!"
                            .Close()
                            Validate_YPOXR_KALYPS = False
                            Exit Function
                        End If
                    End If

                Next i

                .MoveNext()
            End While
            .Close()
        End With

        Validate_YPOXR_KALYPS = True

    End Function
    ''' <summary>
    ''' CheckedChanged fires both on the button being cleared and on the one being set. Testing
    ''' Checked lets only the newly chosen duration act. The yearly option sets the end date 12
    ''' months on and locks the field.
    ''' </summary>
    Private Sub rdb_CAR_ASF_ETHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_ETHS.CheckedChanged

        If EventWasRaisedByLoadDetails Then Exit Sub

        If rdb_CAR_ASF_ETHS.Checked Then

            txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12S, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = False

            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Six-month option: same flow as the yearly handler with 6 months.
    ''' </summary>
    Private Sub rdb_CAR_ASF_EKSAM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_EKSAM.CheckedChanged

        If EventWasRaisedByLoadDetails Then Exit Sub

        If rdb_CAR_ASF_EKSAM.Checked Then

            txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6S, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = False

            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Three-month option: same flow with 3 months.
    ''' </summary>
    Private Sub rdb_CAR_ASF_TRIM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_TRIM.CheckedChanged

        If EventWasRaisedByLoadDetails Then Exit Sub

        If rdb_CAR_ASF_TRIM.Checked Then

            txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(3S, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = False

            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If

        End If
    End Sub

    ''' <summary>
    ''' User-defined duration starts from a 6-month end date but leaves the field enabled so the
    ''' user can edit it.
    ''' </summary>
    Private Sub rdb_CAR_ASF_USER_DIARK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_USER_DIARK.CheckedChanged
        If EventWasRaisedByLoadDetails Then Exit Sub

        If rdb_CAR_ASF_USER_DIARK.Checked Then

            txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6S, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = True

            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Dispatches the F4 lookup by the name of the last active control. A control not listed here
    ''' gets no lookup, only the focus step below.
    ''' </summary>
    Private Sub cmdf4_click()

        Select Case lastactivectrl.Name
            Case txt_PEL_CIF.Name
                txt_PEL_CIF_F4Pressed()

            Case txt_PEL_CODEPAG.Name
                txt_PEL_CODEPAG_F4Pressed()

            Case txt_ODHG1_CODEPAG.Name
                txt_ODHG1_CODEPAG_F4Pressed()

            Case txt_ODHG2_CODEPAG.Name
                txt_ODHG2_CODEPAG_F4Pressed()

            Case txt_ODHG3_CODEPAG.Name
                txt_ODHG3_CODEPAG_F4Pressed()

            Case txt_CAR_ASF_ARITH_KYKL.Name
                txt_CAR_ASF_ARITH_KYKL_F4Pressed()

        End Select

        ' Focus is given back only to a control that can take it, meaning one that is enabled and
        ' visible.
        If (lastactivectrl.Enabled = True) And (lastactivectrl.Visible = True) Then
            lastactivectrl.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Loads the distinct BM_BATH values of the highest BM_ETOS in BONMAL, in ascending order, into
    ''' the combo. It does this in two queries, because the year must be known before the second
    ''' query can filter on it.
    ''' </summary>
    Private Sub Load_BM()
        Dim rsBM As New Recordset
        Dim MaxBM_Etos As Short
        Dim i As Short

        'Find MAX BM_ETOS for LOAD OF 1st BM_BATH

        With rsBM
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT  TOP 1 BM_ETOS FROM BONMAL" & _
                  " ORDER BY BM_ETOS DESC             ")

            ' With an empty BONMAL, a single "0" entry is added and nothing is selected.
            If .EOF = True Then
                Me.cmb_CAR_ASF_BM_BATH.Items.Add("0")
                .Close()
                Exit Sub
            Else
                MaxBM_Etos = CType(.Fields("BM_ETOS").Value, Short)
            End If
            .Close()

            .Open("SELECT DISTINCT BM_BATH FROM BONMAL" & _
                  " WHERE " & " BM_ETOS = " & MaxBM_Etos & "    " & _
                  " ORDER BY BM_BATH ASC                ")

            cmb_CAR_ASF_BM_BATH.Items.Clear()
            While Not .EOF
                cmb_CAR_ASF_BM_BATH.Items.Add(.Fields("BM_BATH").Value)
                .MoveNext()
            End While
            .Close()

            ' Selects the entry equal to 10 if there is one, otherwise the first. Example: items
            ' 1, 5, 10, 14 select index 2, while items 1, 5, 14 stay on index 0.
            If cmb_CAR_ASF_BM_BATH.Items.Count > 0 Then
                cmb_CAR_ASF_BM_BATH.SelectedIndex = 0
                For i = 0 To cmb_CAR_ASF_BM_BATH.Items.Count - 1
                    If CType(cmb_CAR_ASF_BM_BATH.Items(i), Decimal) = 10 Then
                        cmb_CAR_ASF_BM_BATH.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If

        End With

    End Sub
    ''' <summary>
    ''' Loads colours whose ADRAN is not 1, in code order. Each item is the description sized to 40
    ''' by str_size followed by the code zero-padded to 10 digits.
    ''' </summary>
    Private Sub Load_Xroma()
        Dim rsts As New Recordset

        With rsts
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM XROMA" & _
                 "  WHERE    ADRAN <> 1  ORDER BY CODE ASC    ")

            cmb_CAR_ASF_XROMA.Items.Clear()

            ' A fixed "ΑΛΛΟ" entry with code 0 goes first. Because index 0 is selected at the end,
            ' it is the default colour.
            cmb_CAR_ASF_XROMA.Items.Add(str_size("ΑΛΛΟ", 40) & STRZERO(0, 10, ""))

            While Not .EOF
                cmb_CAR_ASF_XROMA.Items.Add(str_size(CType(.Fields("PERIGR").Value, String), 40) & STRZERO(CType(.Fields("CODE").Value, Long), 10, ""))
                .MoveNext()
            End While
            .Close()

            cmb_CAR_ASF_XROMA.SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Loads seats whose ADRAN is not 1, in code order. Each item is the 3-digit code, a dash, the
    ''' description sized to 36, then the code again padded to 10 digits. Unlike the colour list, no
    ''' default entry is added and nothing is selected.
    ''' </summary>
    Private Sub Load_Edres()
        Dim rsts As New Recordset

        With rsts
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM EDRA" & _
                  "   WHERE    ADRAN <> 1  ORDER BY CODE ASC    ")

            cmb_CAR_ASF_EDRA.Items.Clear()

            While Not .EOF
                cmb_CAR_ASF_EDRA.Items.Add(STRZERO(CType(.Fields("CODE").Value, Long), 3, "") & "-" & _
                                           str_size(CType(.Fields("PERIGR").Value, String), 36) & _
                                           STRZERO(CType(.Fields("CODE").Value, Long), 10, ""))
                .MoveNext()
            End While
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Builds the coverage list from active KALYPSEIS rows in code order, skipping any code for
    ''' which Kalypsh_In_BasxrhB returns True. Each new item gets four sub-items, in the columns 1
    ''' to 4 that Arrange_Kalypseis copies.
    ''' </summary>
    Private Sub Load_Kalypseis()
        Dim rsts As New ADODB.Recordset

        With rsts
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT SKA_KALYPS,SKA_PERIG FROM" & _
                  "   KALYPSEIS" & _
                  "            WHERE  SKA_ADRAN <> 1" & _
                  "       ORDER BY SKA_KALYPS ASC     ")

            lvw_CAR_ASF_KALYPS.Items.Clear()

            While Not .EOF

                If Kalypsh_In_BasxrhB(CType(.Fields("SKA_KALYPS").Value, Short)) = True Then
                    ' do_nothing
                Else

                    ' Str puts a leading space before a non-negative number, so Trim is needed for
                    ' the text to match codes compared as numbers elsewhere.
                    lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(.Fields("SKA_KALYPS").Value)))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red

                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Fields("SKA_PERIG").Value)

                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")

                    ' The Tag is the prefix of the sort key in Arrange_Kalypseis, so it decides
                    ' each item's group before its code does.
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"

                End If
                .MoveNext()
            End While
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the list with ticked coverages first, in green, then unticked ones, in red. Each
    ''' group is sorted by its Tag followed by a 3-digit code. When no items are ticked, the arrays
    ''' have an upper bound of -1 and are empty, so only the unticked loop adds rows. Every item
    ''' must have numeric text and four sub-items, or the copy steps throw.
    ''' </summary>
    Private Sub Arrange_Kalypseis()

        Dim i As Short

        Dim arrCheck(lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1) As Kal_Rec
        Dim arrNoCheck(lvw_CAR_ASF_KALYPS.Items.Count - lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1) As Kal_Rec
        Dim strChecK(lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1) As String
        Dim strNoChek(lvw_CAR_ASF_KALYPS.Items.Count - lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1) As String

        Dim CheckCntr As Short

        CheckCntr = 0

        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Checked() Then

                ' Sort key example: Tag "1" with code 7 gives "1007", and Tag "1" with code 12
                ' gives "1012". Padding to 3 digits makes string order match numeric order, so 7
                ' sorts before 12 rather than after it.
                strChecK(CheckCntr) = (lvw_CAR_ASF_KALYPS.Items(i).Tag & Trim(STRZERO(Convert.ToInt64(CType(lvw_CAR_ASF_KALYPS.Items(i).Text.ToString, Decimal)), 3, "")))

                arrCheck(CheckCntr).Kal_Code = CType(CType(lvw_CAR_ASF_KALYPS.Items(i).Text, Decimal), Short)
                arrCheck(CheckCntr).Kal_Perigr = lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text
                arrCheck(CheckCntr).Kal_Kefal = lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text
                arrCheck(CheckCntr).Kal_Kath = lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text
                arrCheck(CheckCntr).Kal_Paket = lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text
                arrCheck(CheckCntr).Kal_Tag = lvw_CAR_ASF_KALYPS.Items(i).Tag

                CheckCntr = CheckCntr + 1
            End If
        Next

        ' The counter is reset so the unticked items fill their own array from index 0.
        CheckCntr = 0

        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Checked() = False Then

                strNoChek(CheckCntr) = (lvw_CAR_ASF_KALYPS.Items(i).Tag & Trim(STRZERO(Convert.ToInt64(CType(lvw_CAR_ASF_KALYPS.Items(i).Text.ToString, Decimal)), 3, "")))

                arrNoCheck(CheckCntr).Kal_Code = CType(CType(lvw_CAR_ASF_KALYPS.Items(i).Text, Decimal), Short)
                arrNoCheck(CheckCntr).Kal_Perigr = lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text
                arrNoCheck(CheckCntr).Kal_Kefal = lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text
                arrNoCheck(CheckCntr).Kal_Kath = lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text
                arrNoCheck(CheckCntr).Kal_Paket = lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text
                arrNoCheck(CheckCntr).Kal_Tag = lvw_CAR_ASF_KALYPS.Items(i).Tag

                CheckCntr = CheckCntr + 1
            End If
        Next

        ' The list is cleared only after both arrays hold copies of every item, because the
        ' rebuild reads nothing back from the control.
        lvw_CAR_ASF_KALYPS.Items.Clear()

        ' Array.Sort with a keys array reorders the records in step with their keys, so each
        ' record stays paired with its own key.
        Array.Sort(strChecK, arrCheck)
        Array.Sort(strNoChek, arrNoCheck)

        For i = 0 To arrCheck.Length - 1
            ' Kal_Code is numeric, so the item text is rebuilt without padding, the same form
            ' Validate_YPOXR_KALYPS converts back with CType.
            lvw_CAR_ASF_KALYPS.Items.Add(arrCheck(i).Kal_Code)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(arrCheck(i).Kal_Perigr)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(arrCheck(i).Kal_Kefal)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(arrCheck(i).Kal_Kath)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(arrCheck(i).Kal_Paket)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = True
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Green
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = arrCheck(i).Kal_Tag
        Next

        For i = 0 To arrNoCheck.Length - 1
            lvw_CAR_ASF_KALYPS.Items.Add(arrNoCheck(i).Kal_Code)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(arrNoCheck(i).Kal_Perigr)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(arrNoCheck(i).Kal_Kefal)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(arrNoCheck(i).Kal_Kath)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(arrNoCheck(i).Kal_Paket)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = arrNoCheck(i).Kal_Tag
        Next

    End Sub
#End Region
End Class
