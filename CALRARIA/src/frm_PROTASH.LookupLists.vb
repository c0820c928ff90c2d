' Loads the form's lookup lists from the server and checks the coverage and capital choices a user
' makes. Each Load_ routine opens a read-only, forward-only ADODB recordset on connSERVER and
' copies its rows into a combo box or into the coverage list view. Load_Kalypseis adds every
' coverage unchecked, red and tagged "1". Arrange_Kalypseis rebuilds that list with checked
' coverages first (green) and unchecked ones after (red); the period radio handlers call it before
' Calculate_Asf whenever automatic calculation is on. Validate_YPOXR_KALYPS checks the list
' against the chosen usage's mandatory coverages, and ValidateChangeASF_KEF settles which capital
' amount to use.
Option Strict Off
Option Explicit On

Imports System.data.SqlClient
Imports ADODB
Imports CALRARIA.CALRARIA_MODULE
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frm_PROTASH
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Decides the capital for a coverage from txt_CAR_ASF_KEFAL and returns it through
    ''' KALYPS_SELECTED_KEF. True means the caller may go on with that amount. False means the user
    ''' was stopped or declined, and KALYPS_SELECTED_KEF is then left untouched.
    ''' </summary>
    Private Function ValidateChangeASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByRef KALYPS_SELECTED_KEF As Long) As Boolean

        Dim writehist As DialogResult

        ' When ChangeKalypsMeKef is off, none of the checks run and the typed value is taken as it
        ' stands at the end.
        If ChangeKalypsMeKef Then
            ' A zero capital is always refused, whatever the limits are.
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!")
                Return False
            ElseIf KALYPS_MINKEF <> 0 AndAlso txt_CAR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
                ' A minimum of 0 means no lower limit. Example: minimum 5000 and 3000 typed; Yes
                ' returns True with 5000 selected, and No returns False.
                writehist = CType(MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbNewLine & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!"), DialogResult)
                If writehist = Windows.Forms.DialogResult.Yes Then
                    KALYPS_SELECTED_KEF = KALYPS_MINKEF
                    Return True
                Else
                    Return False
                End If

            ElseIf KALYPS_MAXKEF <> 0 AndAlso txt_CAR_ASF_KEFAL.MyValue > KALYPS_MAXKEF Then

                ' A maximum of 0 means no upper limit. Only one bound can trigger, because the
                ' minimum test comes first in the ElseIf chain.
                writehist = CType(MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbNewLine & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!"), DialogResult)
                If writehist = Windows.Forms.DialogResult.Yes Then
                    KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                    Return True
                Else
                    Return False
                End If

            End If
        End If


        ' Reached when the flag is off or the value lies within the limits.
        KALYPS_SELECTED_KEF = txt_CAR_ASF_KEFAL.MyValue
        Return True

    End Function


    ''' <summary>
    ''' Returns True only if the usage chosen in cmb_CAR_ASF_XRH_KEY has rows in BASXRHA/BASXRHB and
    ''' every listed coverage matching those rows is checked. On failure it leaves a message in
    ''' lblStatus.
    ''' </summary>
    Private Function Validate_YPOXR_KALYPS() As Boolean

        Dim i As Short
        Dim rsYPOX As New Recordset


        ' Clears any earlier message so that a passing check leaves no stale warning.
        lblStatus.Text = ""


        ' The usage code is read from characters 101 to 110 of the selected item's text, so the
        ' combo items must keep that fixed layout. A selection must exist, because index -1 fails
        ' here.
        Dim CAR_ASF_XRH_KEY As Short = CShort(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))))
        Dim BasXrhA_Key As Short
        Dim BasxrhA_Descr As String = ""
        Dim BasXrhA_XronosType As Short = 0
        Dim BasXrhA_P1 As String = ""
        Dim BasXrhA_P2 As String = ""
        Dim BasXrhA_P3 As String = ""
        Dim BasXrhA_MeFpaTim As Decimal = 0
        Dim Basxrha_ZeroFpa As Short = 0
        Dim Basxrha_AgrotFpa As Short = 0
        Dim Basxrha_SearchAdrCode As Boolean = False

        ' The query below uses BasXrhA_Key as it stands after this call, not the combo code
        ' itself.
        DECODE_EKDOSH.Find_Xrhsh_Details(CAR_ASF_XRH_KEY, BasxrhA_Descr, BasXrhA_XronosType, BasXrhA_P1, BasXrhA_Key, BasXrhA_P2, BasXrhA_P3, BasXrhA_MeFpaTim, Basxrha_ZeroFpa, Basxrha_AgrotFpa, Basxrha_SearchAdrCode)


        With rsYPOX
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Each joined row names one mandatory coverage in BASXRHB_KALYPS for that usage key.
            .Open("SELECT * FROM BASXRHA, BASXRHB " _
            & "        WHERE BASXRHA_KEY = BASXRHB_KEY        AND   BASXRHA_KEY = " & CStr(BasXrhA_Key) & "  ")

            ' No mandatory rows for the usage counts as a failure, not as nothing to check.
            If Not .EOF Then
                If .RecordCount > 0 Then .MoveFirst()
                Do While Not .EOF
                    For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                        ' Codes are compared numerically, so list text "07" and a field value of 7
                        ' match. A mandatory coverage that has no row in the list view is not
                        ' flagged.
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = !BASXRHB_KALYPS Then
                            If lvw_CAR_ASF_KALYPS.Items(i).Checked = False Then
                                ' The recordset is closed before the early exit, because the
                                ' normal close further down is skipped.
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
                rsYPOX = Nothing
                Validate_YPOXR_KALYPS = True
            Else
                .Close()
                Validate_YPOXR_KALYPS = False
            End If
        End With

    End Function


    ''' <summary>
    ''' Fills cmb_CAR_ASF_BM_BATH with the distinct BM_BATH values of the latest BM_ETOS year in
    ''' BONMAL, then preselects 10 if it is among them.
    ''' </summary>
    Private Sub Load_BM()

        Dim i, j As Short
        Dim rs As Recordset

        '' define i recordset gia to file me ta pragmatika dedomena
        rs = New Recordset
        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' TOP 1 with a descending sort yields the single highest year.
            .Open("SELECT  TOP 1 BM_ETOS FROM BONMAL ORDER BY BM_ETOS DESC             ")

            ' With an empty table a lone "0" is appended, without clearing earlier items, and the
            ' routine ends.
            If .EOF Then
                cmb_CAR_ASF_BM_BATH.Items.Add("0")
                .Close()
                Exit Sub
            Else
                i = !BM_ETOS
            End If
        End With

        '' paroysa thn megalyteri xronologia, diabazw oles tis exeis me ayth thn xronologia
        With rs
            .Close()
            ' The year is converted to text and joined into the SQL.
            .Open("SELECT DISTINCT BM_BATH FROM BONMAL WHERE  BM_ETOS = " & CStr(i) & "     " _
                & "ORDER BY BM_BATH ASC                ")

            '' kanw load thn lista thw comboxBM_bath
            cmb_CAR_ASF_BM_BATH.Items.Clear()
            Do While Not .EOF
                cmb_CAR_ASF_BM_BATH.Items.Add(!BM_BATH.Value)
                .MoveNext()
            Loop

            .Close()
            '' allazw to default tis combos, na einai o 1ow kwdikos
            If cmb_CAR_ASF_BM_BATH.Items.Count > 0 Then
                ' The first value is the fallback selection. Example: values 1, 5, 10, 12 end with
                ' index 2 selected; values 1, 5, 12 keep index 0.
                cmb_CAR_ASF_BM_BATH.SelectedIndex = 0
                For j = 0 To cmb_CAR_ASF_BM_BATH.Items.Count - 1
                    If CDec(cmb_CAR_ASF_BM_BATH.Items(j)) = 10 Then
                        cmb_CAR_ASF_BM_BATH.SelectedIndex = j
                        Exit For
                    End If
                Next
            End If
            '' telos an yparxei bonus malus asf 

            rs = Nothing
            Exit Sub
        End With

    End Sub

    ''' <summary>
    ''' Fills cmb_CAR_ASF_XROMA from XROMA rows whose ADRAN is not 1, in CODE order, after a leading
    ''' "ΑΛΛΟ" entry with code 0.
    ''' </summary>
    Private Sub Load_Xroma()

        Dim rs As Recordset

        '' define i recordset gia to file me ta pragmatika dedomena
        rs = New Recordset
        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM XROMA  WHERE    ADRAN <> 1  ORDER BY CODE ASC    ")

            cmb_CAR_ASF_XROMA.Items.Clear()
            ' This fixed first entry is always present, so index 0 below exists even when the
            ' table returns no rows.
            cmb_CAR_ASF_XROMA.Items.Add(str_size("ΑΛΛΟ", 40) & STRZERO(0, 10, ""))
            Do While Not .EOF

                ' Description and code are concatenated into one item string, so readers of this
                ' combo must split it by position.
                cmb_CAR_ASF_XROMA.Items.Add(str_size(!PERIGR, 40) & STRZERO(CLng(!CODE), 10, ""))

                .MoveNext()
            Loop

            .Close()

            ' The form starts on the "ΑΛΛΟ" entry.
            cmb_CAR_ASF_XROMA.SelectedIndex = 0

            rs = Nothing
            Exit Sub
        End With

    End Sub

    ''' <summary>
    ''' Fills cmb_CAR_ASF_EDRA from EDRA rows whose ADRAN is not 1, ordered by CODE. No item is
    ''' preselected.
    ''' </summary>
    Private Sub Load_Edres()

        Dim rs As Recordset

        '' define i recordset gia to file me ta pragmatika dedomena
        rs = New Recordset
        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM EDRA   WHERE    ADRAN <> 1  ORDER BY CODE ASC    ")

            cmb_CAR_ASF_EDRA.Items.Clear()
            Do While Not .EOF

                ' The code appears twice: once before the dash for display, and again at the end
                ' for position-based reading.
                cmb_CAR_ASF_EDRA.Items.Add(STRZERO(CLng(!CODE), 3, "") & "-" & str_size(!PERIGR, 36) & STRZERO(CLng(!CODE), 10, ""))
                .MoveNext()

            Loop

            .Close()

            rs = Nothing
            Exit Sub

        End With

    End Sub


    ''' <summary>
    ''' Rebuilds lvw_CAR_ASF_KALYPS from KALYPSEIS rows whose SKA_ADRAN is not 1. Coverages for
    ''' which CAR_TIMOL_ASSIST.Kalypsh_In_BasxrhB returns True are left out.
    ''' </summary>
    Private Sub Load_Kalypseis()

        Dim rs As Recordset

        '' define i recordset gia to file me ta pragmatika dedomena
        rs = New Recordset
        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT SKA_KALYPS,SKA_PERIG FROM   KALYPSEIS            WHERE  SKA_ADRAN <> 1       ORDER BY SKA_KALYPS ASC     ")

            lvw_CAR_ASF_KALYPS.Items.Clear()
            Do While Not .EOF
                ' The empty Then branch means only rows where the call returns False are added.
                If CAR_TIMOL_ASSIST.Kalypsh_In_BasxrhB(!SKA_KALYPS) = True Then
                Else
                    ' Str puts a leading space before positive numbers, so Trim is needed before
                    ' the text is parsed with CDec elsewhere.
                    lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(!SKA_KALYPS)))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red
                    ' The sub-items land at positions 1 to 4 (description, capital, the formatted
                    ' zero, package), which are exactly the indices Arrange_Kalypseis reads back.
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(!SKA_PERIG)
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                    ' Tag "1" becomes the first part of the sort key in Arrange_Kalypseis.
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"
                End If
                .MoveNext()
            Loop
            .Close()
            rs = Nothing
            Exit Sub
        End With

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both on the button being cleared and on the one being set, so only the
    ''' newly checked button acts. Nothing happens while EventWasRaisedByLoadDetails marks a
    ''' programmatic load.
    ''' </summary>
    Private Sub rdb_CAR_ASF_ETHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_ETHS.CheckedChanged
        If Not EventWasRaisedByLoadDetails Then
            If rdb_CAR_ASF_ETHS.Checked Then
                ' Passes 12 to Calculate_HM_LHKSHS, where the EKSAM and TRIM handlers pass 6 and
                ' 3. The end date field is locked because it is derived.
                txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
                txt_CAR_ASF_HM_LHKS.Enabled = False
                If chk_AUT_CALC.Checked Then
                    ' Arranging comes before Calculate_Asf so the calculation sees the regrouped
                    ' list.
                    Arrange_Kalypseis()
                    Calculate_Asf()
                End If
            End If
        End If
    End Sub

    Private Sub rdb_CAR_ASF_EKSAM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_EKSAM.CheckedChanged
        If Not EventWasRaisedByLoadDetails Then
            If rdb_CAR_ASF_EKSAM.Checked Then
                txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
                txt_CAR_ASF_HM_LHKS.Enabled = False
                If chk_AUT_CALC.Checked Then
                    Arrange_Kalypseis()
                    Calculate_Asf()
                End If
            End If
        End If
    End Sub

    Private Sub rdb_CAR_ASF_TRIM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_TRIM.CheckedChanged
        If Not EventWasRaisedByLoadDetails Then
            If rdb_CAR_ASF_TRIM.Checked Then
                txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(3, tmpmeres, tmpet_mer))
                txt_CAR_ASF_HM_LHKS.Enabled = False
                If chk_AUT_CALC.Checked Then
                    Arrange_Kalypseis()
                    Calculate_Asf()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other period buttons, seeded with 6. The end date field stays enabled here,
    ''' so the user can type a different date.
    ''' </summary>
    Private Sub rdb_CAR_ASF_USER_DIARK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_USER_DIARK.CheckedChanged
        If Not EventWasRaisedByLoadDetails Then
            If rdb_CAR_ASF_USER_DIARK.Checked Then
                txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
                txt_CAR_ASF_HM_LHKS.Enabled = True
                If chk_AUT_CALC.Checked Then
                    Arrange_Kalypseis()
                    Calculate_Asf()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Routes F4 to the lookup routine of the last active field. For any other field nothing is
    ''' dispatched, but focus is still restored.
    ''' </summary>
    Private Sub cmdf4_click()

        '' if the focus falls on a textbox, then the F4 must be treated as a function key with specific keybm

        Select Case lastactivectrl.Name

            Case Me.txt_PEL_CIF.Name
                Me.txt_PEL_CIF_F4Pressed()
            Case Me.txt_PEL_CODEPAG.Name
                Me.txt_PEL_CODEPAG_F4Pressed()
            Case Me.txt_ODHG1_CODEPAG.Name
                Me.txt_ODHG1_CODEPAG_F4Pressed()
            Case Me.txt_ODHG2_CODEPAG.Name
                Me.txt_ODHG2_CODEPAG_F4Pressed()
            Case Me.txt_ODHG3_CODEPAG.Name
                Me.txt_ODHG3_CODEPAG_F4Pressed()
            Case Me.txt_CAR_ASF_ARITH_KYKL.Name
                Me.txt_CAR_ASF_ARITH_KYKL_F4Pressed()

        End Select

        ' The lookup may move focus away, so it is handed back only to a control that can take it.
        If lastactivectrl.Enabled And lastactivectrl.Visible Then
            lastactivectrl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Splits the coverage list into checked and unchecked records, sorts each group by Tag and
    ''' then by code, and refills the list with checked items first (green) and unchecked items
    ''' after (red).
    ''' </summary>
    Private Sub Arrange_Kalypseis()

        Dim Kalypseis_Agr(), Kalypseis_Alloi() As Kal_Rec
        Dim Sorted_Kalypseis() As String
        Dim Sorted_Kalypseis_Alloi() As String
        Dim i, j As Short


        ' When nothing is checked the bound is -1, which gives an empty array, so the checked loop
        ' below simply does not run.
        ReDim Kalypseis_Agr(lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)
        ReDim Sorted_Kalypseis(lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)
        ReDim Kalypseis_Alloi(lvw_CAR_ASF_KALYPS.Items.Count - lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)
        ReDim Sorted_Kalypseis_Alloi(lvw_CAR_ASF_KALYPS.Items.Count - lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)


        j = 0
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Checked = True Then
                ' The sort key is the Tag followed by the code through STRZERO with width 3. Items
                ' with different Tags group apart before codes are compared, using the default
                ' string comparer.
                Sorted_Kalypseis(j) = lvw_CAR_ASF_KALYPS.Items(i).Tag & Trim(STRZERO(CLng(CDec(lvw_CAR_ASF_KALYPS.Items(i).Text.ToString)), 3, ""))
                Kalypseis_Agr(j).Kal_Code = CDec(lvw_CAR_ASF_KALYPS.Items(i).Text)
                Kalypseis_Agr(j).Kal_Perigr = lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text
                Kalypseis_Agr(j).Kal_Kefal = lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text
                Kalypseis_Agr(j).Kal_Kath = lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text
                Kalypseis_Agr(j).Kal_Paket = lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text
                Kalypseis_Agr(j).Kal_Tag = CStr(lvw_CAR_ASF_KALYPS.Items(i).Tag)
                j = j + 1
            End If
        Next

        j = 0
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Checked = False Then
                Sorted_Kalypseis_Alloi(j) = lvw_CAR_ASF_KALYPS.Items(i).Tag & Trim(STRZERO(CLng(CDec(lvw_CAR_ASF_KALYPS.Items(i).Text.ToString)), 3, ""))
                Kalypseis_Alloi(j).Kal_Code = CDec(lvw_CAR_ASF_KALYPS.Items(i).Text)
                Kalypseis_Alloi(j).Kal_Perigr = lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text
                Kalypseis_Alloi(j).Kal_Kefal = lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text
                Kalypseis_Alloi(j).Kal_Kath = lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text
                Kalypseis_Alloi(j).Kal_Paket = lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text
                Kalypseis_Alloi(j).Kal_Tag = CStr(lvw_CAR_ASF_KALYPS.Items(i).Tag)
                j = j + 1
            End If
        Next

        ' The list is cleared only after both groups are copied out, since the records are the
        ' only copy left.
        lvw_CAR_ASF_KALYPS.Items.Clear()

        ' Array.Sort with two arrays reorders the records in step with their keys.
        Array.Sort(Sorted_Kalypseis, Kalypseis_Agr)
        Array.Sort(Sorted_Kalypseis_Alloi, Kalypseis_Alloi)

        ' The text is rebuilt from the numeric Kal_Code, so its format may differ from the text
        ' loaded originally.
        For i = 0 To Kalypseis_Agr.Length - 1
            lvw_CAR_ASF_KALYPS.Items.Add(Kalypseis_Agr(i).Kal_Code)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_Agr(i).Kal_Perigr)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_Agr(i).Kal_Kefal)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_Agr(i).Kal_Kath)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_Agr(i).Kal_Paket)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = True
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Green
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = Kalypseis_Agr(i).Kal_Tag
        Next

        ' Unchecked items follow all checked ones, keeping their Tag for the next rearrangement.
        For i = 0 To Kalypseis_Alloi.Length - 1
            lvw_CAR_ASF_KALYPS.Items.Add(Kalypseis_Alloi(i).Kal_Code)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_Alloi(i).Kal_Perigr)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_Alloi(i).Kal_Kefal)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_Alloi(i).Kal_Kath)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_Alloi(i).Kal_Paket)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = Kalypseis_Alloi(i).Kal_Tag
        Next

    End Sub

End Class
