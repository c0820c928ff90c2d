' Checks an amount from txt_CAR_ASF_KEFAL against a coverage's minimum and maximum, checks that
' the coverages linked to the selected usage are ticked, and fills several combo boxes from
' client-side ADODB recordsets on connSERVER. The two bound-checking functions return the accepted
' amount through a ByRef argument. They use Yes/No prompts so the user can take the bound instead
' of the entered value. The four duration radio handlers share one pattern. Each skips while
' EventWasRaisedByLoadDetails is set, rewrites txt_CAR_ASF_HM_LHKS from Calculate_HM_LHKSHS, and,
' when chk_AUT_CALC is ticked, calls Arrange_Kalypseis before Calculate_Asf. Load_Modela filters
' on cmb_CAR_ASF_MARKA.Text, so that combo must be filled and set before it runs.
Option Strict Off
Option Explicit On

Imports ADODB
Imports C1.Win.C1FlexGrid
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when an amount is accepted and writes it to KALYPS_SELECTED_KEF. Returns False,
    ''' leaving KALYPS_SELECTED_KEF untouched, when the amount is zero or the user declines the
    ''' offered bound. When KalypsMeKef is False no check is made and the computed amount passes
    ''' straight through.
    ''' </summary>
    Private Function ValidateASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByRef KALYPS_SELECTED_KEF As Long, ByVal KALYPS_KEFPOS As Decimal) As Boolean
        Dim ANSWER As DialogResult
        Dim KEFALAIO As Decimal

        KEFALAIO = 0

        ' A non-zero KALYPS_KEFPOS scales the entered value as a percentage, so 20000 with 25
        ' gives 5000. Zero means the whole entered value is used.
        If KALYPS_KEFPOS <> 0 Then
            KEFALAIO = txt_CAR_ASF_KEFAL.MyValue * KALYPS_KEFPOS / 100
        Else
            KEFALAIO = txt_CAR_ASF_KEFAL.MyValue
        End If

        If KalypsMeKef Then
            ' Equal fixed, minimum and maximum values mean only one amount is allowed, so it is
            ' taken without looking at the entered value, even when that is zero. For example,
            ' 3000/3000/3000 returns True with 3000.
            If KALYPS_AUTKEF = KALYPS_MINKEF And KALYPS_AUTKEF = KALYPS_MAXKEF Then
                KALYPS_SELECTED_KEF = KALYPS_AUTKEF
                ValidateASF_KEF = True
                Exit Function
            Else
                ' The zero check only applies when the coverage has a range, not a single fixed
                ' value.
                If KEFALAIO = 0 Then
                    MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
                    ValidateASF_KEF = False
                    Exit Function
                End If

                ' A zero minimum means no lower limit. With minimum 5000 and amount 3000 the user
                ' is asked, and Yes yields 5000 while No rejects the amount.
                If KALYPS_MINKEF <> 0 Then
                    If KEFALAIO < KALYPS_MINKEF Then
                        ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                        If ANSWER = DialogResult.Yes Then
                            KALYPS_SELECTED_KEF = KALYPS_MINKEF
                            ValidateASF_KEF = True
                        Else
                            ValidateASF_KEF = False
                        End If
                        Exit Function
                    End If
                End If

                ' Reached only after the minimum test passed. A zero maximum means no upper limit,
                ' and with maximum 50000 an amount of 60000 prompts to use 50000.
                If KALYPS_MAXKEF <> 0 Then
                    If KEFALAIO > KALYPS_MAXKEF Then
                        ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                        If ANSWER = DialogResult.Yes Then
                            KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                            ValidateASF_KEF = True
                        Else
                            ValidateASF_KEF = False
                        End If
                        Exit Function
                    End If
                End If

            End If
        End If

        ' KEFALAIO is Decimal and the ByRef target is Long, so under Option Strict Off the value
        ' is rounded implicitly to a whole number, with halves going to even (1250.5 becomes
        ' 1250).
        KALYPS_SELECTED_KEF = KEFALAIO
        ValidateASF_KEF = True
    End Function

    ''' <summary>
    ''' Runs the same minimum and maximum prompts as ValidateASF_KEF, but only when
    ''' ChangeKalypsMeKef is set. It has no percentage scaling and no fixed-amount shortcut, because
    ''' it always tests the raw entered value.
    ''' </summary>
    Private Function ValidateChangeASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByRef KALYPS_SELECTED_KEF As Long) As Boolean
        Dim ANSWER As DialogResult

        If ChangeKalypsMeKef Then

            ' A zero entry is rejected before the bounds are tested, so a zero minimum or maximum
            ' never gets the chance to accept it.
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!")
                ValidateChangeASF_KEF = False
                Exit Function
            End If

            If KALYPS_MINKEF <> 0 Then
                If txt_CAR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
                    ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                    If ANSWER = DialogResult.Yes Then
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
                    ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                    If ANSWER = DialogResult.Yes Then
                        KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                        ValidateChangeASF_KEF = True
                    Else
                        ValidateChangeASF_KEF = False
                    End If
                    Exit Function
                End If
            End If

        End If

        ' Reached when ChangeKalypsMeKef is off or the value lies within the bounds. The Decimal
        ' value is rounded into the Long argument.
        KALYPS_SELECTED_KEF = txt_CAR_ASF_KEFAL.MyValue
        ValidateChangeASF_KEF = True
    End Function

#Region "VALIDATION"
    ''' <summary>
    ''' For every BASXRHB row under the KALYPS_KEY of the selected usage, each list item whose
    ''' numeric text equals BASXRHB_KALYPS must be checked. The function returns False with a
    ''' message in lblStatus at the first unchecked match. Rows with no matching list item are
    ''' ignored.
    ''' </summary>
    Private Function Validate_YPOXR_KALYPS() As Boolean
        Dim Rs3 As Recordset
        Dim I As Short
        Dim XRH_KEY As Short
        Dim KALYPS_KEY As Short
        Dim XRH_TEXT1 As String = ""
        Dim XRH_NUM1 As Short = 0
        Dim XRH_TEXT2 As String = ""
        Dim XRH_TEXT3 As String = ""
        Dim XRH_TEXT4 As String = ""
        Dim XRH_AMOUNT As Decimal = 0
        Dim XRH_NUM2 As Short = 0
        Dim XRH_NUM3 As Short = 0
        Dim XRH_FLAG As Boolean = False

        Rs3 = New ADODB.Recordset

        ' Clears any earlier message so a successful check leaves the status empty.
        lblStatus.Text = ""

        'Find selected XRH_KEY
        XRH_KEY = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))

        ' XRH_KEY comes from characters 101 to 110 of the selected combo item, so a valid
        ' SelectedIndex is required. Of the values filled by reference, only KALYPS_KEY is used
        ' here.
        DECODE_EKDOSH.Find_Xrhsh_Details(XRH_KEY, XRH_TEXT1, XRH_NUM1, XRH_TEXT2, KALYPS_KEY, XRH_TEXT3, XRH_TEXT4, XRH_AMOUNT, XRH_NUM2, XRH_NUM3, XRH_FLAG)

        With Rs3
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 ' Redefine the cache size to match Page size
            .PageSize = 1

            ' The numeric key is concatenated directly into the SQL. The join limits BASXRHB rows
            ' to those whose header row exists.
            .Open("SELECT * FROM BASXRHA, BASXRHB " & _
               "        WHERE BASXRHA_KEY = BASXRHB_KEY" & _
               "        AND   BASXRHA_KEY = " & KALYPS_KEY & "  ")


            ' No linked rows means nothing is required, so the check passes.
            If .EOF Then
                .Close()
                Validate_YPOXR_KALYPS = True
                Exit Function
            End If

            If .RecordCount > 0 Then .MoveFirst()

            Do Until .EOF
                ' Items are compared as numbers, so list text with leading zeros still matches.
                For I = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If CDec(lvw_CAR_ASF_KALYPS.Items(I).Text) = .Fields("BASXRHB_KALYPS").Value Then
                        If lvw_CAR_ASF_KALYPS.Items(I).Checked = False Then
                            lblStatus.Text = "Δεν έχουν συμπερηλιφθεί όλες οι Υποχρεωτικές Καλύψεις για την επιλεγμένη Χρήση!"
                            .Close()
                            Validate_YPOXR_KALYPS = False
                            Exit Function
                        End If
                    End If
                Next
                .MoveNext()
            Loop

            .Close()

        End With

        Validate_YPOXR_KALYPS = True

    End Function
#End Region


    ''' <summary>
    ''' Passes 3 to Calculate_HM_LHKSHS and locks the date field so the computed value stands.
    ''' Unchecking a radio also raises this event, which is why the Checked test follows.
    ''' </summary>
    Private Sub rdb_CAR_ASF_TRIM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_TRIM.CheckedChanged
        If EventWasRaisedByLoadDetails Then Exit Sub
        If rdb_CAR_ASF_TRIM.Checked Then
            txt_CAR_ASF_HM_LHKS.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(3, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = False

            If chk_AUT_CALC.Checked Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as the handler above, but passes 6.
    ''' </summary>
    Private Sub rdb_CAR_ASF_EKSAM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_EKSAM.CheckedChanged
        If EventWasRaisedByLoadDetails Then Exit Sub
        If rdb_CAR_ASF_EKSAM.Checked Then
            txt_CAR_ASF_HM_LHKS.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = False

            If chk_AUT_CALC.Checked Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as the handler above, but passes 12.
    ''' </summary>
    Private Sub rdb_CAR_ASF_ETHS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_ETHS.CheckedChanged
        If EventWasRaisedByLoadDetails Then Exit Sub
        If rdb_CAR_ASF_ETHS.Checked Then
            txt_CAR_ASF_HM_LHKS.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = False

            If chk_AUT_CALC.Checked Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If


        End If
    End Sub
    ''' <summary>
    ''' Starts from the same value as the handler passing 6, but leaves the date field enabled so
    ''' the user can edit it.
    ''' </summary>
    Private Sub rdb_CAR_ASF_USER_DIARK_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_USER_DIARK.CheckedChanged
        If EventWasRaisedByLoadDetails Then Exit Sub
        If rdb_CAR_ASF_USER_DIARK.Checked Then
            txt_CAR_ASF_HM_LHKS.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = True

            If chk_AUT_CALC.Checked Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Routes F4 to the lookup of whichever of three controls was last active. Any other control
    ''' only has focus returned to it.
    ''' </summary>
    Private Sub cmdf4_click()

        Dim lastctrlname As String

        lastctrlname = (lastactivectrl.Name)

        If lastctrlname = txt_PEL_CIF.Name Then
            txt_PEL_CIF_F4Pressed()
        ElseIf lastctrlname = txt_PEL_CODEPAG.Name Then
            txt_PEL_CODEPAG_F4Pressed()
        ElseIf lastctrlname = txt_CAR_ASF_ARITH_KYKL.Name Then
            txt_CAR_ASF_ARITH_KYKL_F4Pressed()
        End If

        ' Focus is restored only when the control can take it, since Focus on a hidden or disabled
        ' control does nothing useful.
        If lastactivectrl.Enabled = True And lastactivectrl.Visible = True Then
            lastactivectrl.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Finds the highest BM_ETOS, then lists that year's distinct BM_BATH values in ascending
    ''' order. It preselects 10 if present, otherwise the first value.
    ''' </summary>
    Private Sub Load_BM()
        Dim Rs2 As Recordset
        Dim ETOS As Short
        Dim I As Short

        Rs2 = New Recordset
        With Rs2
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 ' Redefine the cache size to match Page size
            .PageSize = 1

            .Open("SELECT  TOP 1 BM_ETOS FROM BONMAL ORDER BY BM_ETOS DESC             ")

            ' On an empty table a single "0" is added without clearing the list or setting a
            ' selection.
            If .EOF Then
                cmb_CAR_ASF_BM_BATH.Items.Add("0")
                .Close()
                Exit Sub
            End If

            ETOS = .Fields("BM_ETOS").Value

            .Close()

            ' Reopens the same recordset object, reusing the cursor and connection settings made
            ' above.
            .Open("SELECT DISTINCT BM_BATH FROM BONMAL WHERE  BM_ETOS = " & ETOS & "     ORDER BY BM_BATH ASC                ", , , -1)

            cmb_CAR_ASF_BM_BATH.Items.Clear()

            Do Until .EOF
                cmb_CAR_ASF_BM_BATH.Items.Add(.Fields("BM_BATH").Value)
                .MoveNext()
            Loop

            .Close()

            If cmb_CAR_ASF_BM_BATH.Items.Count > 0 Then
                cmb_CAR_ASF_BM_BATH.SelectedIndex = 0

                For I = 0 To cmb_CAR_ASF_BM_BATH.Items.Count - 1

                    ' Example: with values 5, 8, 10 and 12, the loop stops at index 2. Without a
                    ' 10, index 0 from the line above remains.
                    If CDec(cmb_CAR_ASF_BM_BATH.Items(I)) = 10 Then
                        cmb_CAR_ASF_BM_BATH.SelectedIndex = I
                        Exit For
                    End If
                Next
            End If

        End With

    End Sub

    ''' <summary>
    ''' Each item is the description padded to 40 characters followed by the code zero-padded to 10
    ''' digits. That fixed layout lets the code be cut out later. Rows with ADRAN 1 are skipped.
    ''' </summary>
    Private Sub Load_Xroma()

        Dim Rs2 As Recordset

        Rs2 = New Recordset
        With Rs2
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 ' Redefine the cache size to match Page size
            .PageSize = 1

            .Open("SELECT * FROM XROMA " & _
                  " WHERE    ADRAN <> 1  ORDER BY CODE ASC    ", , , -1)


            cmb_CAR_ASF_XROMA.Items.Clear()

            ' The entry with code 0 is always first and is the default selection, even when the
            ' table returns no rows.
            cmb_CAR_ASF_XROMA.Items.Add(str_size("ΑΛΛΟ", 40) & (STRZERO(0, 10, "")))
            Do Until .EOF
                cmb_CAR_ASF_XROMA.Items.Add(str_size(.Fields("PERIGR").Value, 40) & (STRZERO(.Fields("CODE").Value, 10, "")))

                .MoveNext()
            Loop
            .Close()

            cmb_CAR_ASF_XROMA.SelectedIndex = 0


        End With

    End Sub

    ''' <summary>
    ''' Here the layout is reversed: a 3-digit code, a dash, then the description padded to 36
    ''' characters. No item is preselected.
    ''' </summary>
    Private Sub Load_Edres()
        Dim Rs2 As Recordset

        Rs2 = New Recordset
        With Rs2
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 ' Redefine the cache size to match Page size
            .PageSize = 1

            .Open("SELECT * FROM EDRA  " & _
                  " WHERE    ADRAN <> 1  ORDER BY CODE ASC    ", , , -1)

            cmb_CAR_ASF_EDRA.Items.Clear()

            Do Until .EOF
                cmb_CAR_ASF_EDRA.Items.Add((STRZERO(.Fields("CODE").Value, 3, "")) & "-" & str_size(.Fields("PERIGR").Value, 36))

                .MoveNext()
            Loop
            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Fills the list with distinct MARKA_KEFAL values and selects the first one if any exist.
    ''' </summary>
    Private Sub Load_Markes()
        Dim Rs2 As Recordset

        Rs2 = New Recordset
        With Rs2
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 ' Redefine the cache size to match Page size
            .PageSize = 1

            .Open("SELECT DISTINCT MARKA_KEFAL " &
                     "         FROM   CARKEY " &
                     "         ORDER BY MARKA_KEFAL ASC             ", , , -1)

            cmb_CAR_ASF_MARKA.Items.Clear()

            Do Until .EOF
                cmb_CAR_ASF_MARKA.Items.Add(.Fields("MARKA_KEFAL").Value)
                .MoveNext()
            Loop
            .Close()

            If cmb_CAR_ASF_MARKA.Items.Count > 0 Then
                cmb_CAR_ASF_MARKA.SelectedIndex = 0
            End If

        End With

    End Sub

    Private Sub Load_Modela()
        Dim Rs2 As Recordset
        Dim sSql As String

        Rs2 = New Recordset

        ' Single quotes in the combo text are doubled so the value stays a valid SQL string
        ' literal.
        sSql = "SELECT DISTINCT SEIRA " & _
               "                FROM   CARKEY " & _
               "                WHERE  MARKA_KEFAL = '" & Replace(cmb_CAR_ASF_MARKA.Text, "'", "''") & "' "

        ' A blank or "0" entry skips the TAX_IPPOI filter. Any other text goes through CDec, so
        ' non-numeric text raises a conversion error.
        If txt_CAR_ASF_IPPOI.MyText.Trim() <> "0" And txt_CAR_ASF_IPPOI.MyText.Trim() <> "" Then
            sSql = sSql & "AND TAX_IPPOI =  " & CDec(txt_CAR_ASF_IPPOI.MyText.Trim()) & "  "
        End If

        With Rs2
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 ' Redefine the cache size to match Page size
            .PageSize = 1

            .Open(sSql & "ORDER BY SEIRA ASC                                    ", , , -1)

            cmb_CAR_ASF_MODEL.Items.Clear()

            Do Until .EOF
                cmb_CAR_ASF_MODEL.Items.Add(.Fields("SEIRA").Value)
                .MoveNext()
            Loop
            .Close()
            ' The fixed entry is appended after the query rows, so the list is never empty and the
            ' Count test always passes. With no matching rows, that entry becomes the selection.
            cmb_CAR_ASF_MODEL.Items.Add("ΑΛΛΟ ΜΟΝΤΕΛΟ")
            If cmb_CAR_ASF_MODEL.Items.Count > 0 Then
                cmb_CAR_ASF_MODEL.SelectedIndex = 0
            End If

        End With

    End Sub

    ''' <summary>
    ''' Uses the same 40-plus-10 character layout and leading code-0 default as Load_Xroma, but
    ''' orders the rows by description rather than code.
    ''' </summary>
    Private Sub Load_Kausima()
        Dim Rs2 As Recordset

        Rs2 = New Recordset
        With Rs2
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 ' Redefine the cache size to match Page size
            .PageSize = 1

            .Open("SELECT * FROM KAUSIMA  " & _
                  "WHERE    ADRAN <> 1   " & _
                  " ORDER BY PERIGR ASC   ", , , -1)


            cmb_CAR_ASF_KAUSIMA.Items.Clear()

            cmb_CAR_ASF_KAUSIMA.Items.Add(str_size("ΑΛΛΟ", 40) & (STRZERO(0, 10, "")))
            Do Until .EOF
                cmb_CAR_ASF_KAUSIMA.Items.Add(str_size(.Fields("PERIGR").Value, 40) & (STRZERO(.Fields("CODE").Value, 10, "")))
                .MoveNext()
            Loop
            .Close()

            cmb_CAR_ASF_KAUSIMA.SelectedIndex = 0

        End With

    End Sub

End Class
