' Keeps the cover list lvw_PYR_ASF_KALYPS in step with the form's package, discount, surcharge and
' capital controls. Choosing a package in cmb_PYR_ASF_PAKETO reads that package's rows from
' PYRPAKETAB over connSERVER. Each matching cover row gets capital, start period and the package's
' rates, is checked and tagged "1", and column 10 records the package code. Rows holding another
' package's code are reset and tagged "2". Index 0 of the combo, or unticking chk_PYR_ASF_PAKETO,
' resets package rows instead, and these paths end with Arrange_Kalypseis. Unchecking a discount
' or surcharge row reloads its defaults, and the category combos and chk_AUT_YPOL rerun
' Calculate_Kefalaia.
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports ADODB

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Ticking shows the package combo and reapplies the package already chosen. Unticking hides
    ''' the combo and resets only the rows whose column 10 holds a package code: they are unchecked
    ''' and turned red, a leading "!" is removed from column 1, columns 2 to 4 and 10 to 11 are
    ''' blanked, column 9 is set to a space, columns 5 to 8 get formatted zeros, and the tag becomes
    ''' "2".
    ''' </summary>
    Private Sub chk_PYR_ASF_PAKETO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_PYR_ASF_PAKETO.Click

        ' The status text is cleared before the load guard, so it is reset even when the rest of
        ' the handler is skipped.
        lblStatus.Text = ""

        ' While EventWasRaisedByLoadDetails is set the handler returns here, so changes made under
        ' that flag do not run the package logic.
        If EventWasRaisedByLoadDetails Then Exit Sub

        If chk_PYR_ASF_PAKETO.Checked = True Then

            cmb_PYR_ASF_PAKETO.Visible = True

            If cmb_PYR_ASF_PAKETO.Items.Count > 0 Then
                ' The direct call reruns the package fill for the package already chosen. Index 0
                ' is the no-package entry, so nothing is filled or cleared while it is selected.
                If cmb_PYR_ASF_PAKETO.SelectedIndex > 0 Then
                    ' sender and e are passed on as they are; the combo handler reads the combo
                    ' directly and does not use either.
                    cmb_PYR_ASF_PAKETO_SelectedIndexChanged(sender, e)
                End If
            End If

        Else

            cmb_PYR_ASF_PAKETO.Visible = False

            ' The Int16 counter limits the loop to 32767 rows before it would overflow.
            For KAL As Int16 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1

                ' A non-blank column 10 marks a row that was filled from a package, and only such
                ' rows are reset.
                If Trim(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text) <> "" Then

                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).Checked = False
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).ForeColor = Color.Red

                    ' Mid takes the first character of the trimmed text, and a leading "!" is cut
                    ' off with the rest retrimmed. For example, "!ABC" becomes "ABC".
                    If Trim(Mid(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text.Trim, 1, 1)) = "!" Then
                        lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text = Trim(Mid(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text.Trim, 2))
                    End If

                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(2).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(3).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(4).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(0, 5, 10, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(9).Text = " "
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(11).Text = ""
                    ' Tag "2" marks a reset row; the combo handler tags package-filled rows "1".
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).Tag = "2"

                End If

                ' Column 7 is zeroed for every row, including rows not in a package, so the values
                ' written there for free rows by the combo handler are also dropped.
                lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)

            Next

            ' Runs once, after every row has been handled.
            Arrange_Kalypseis()

        End If

    End Sub

    ''' <summary>
    ''' Applies the selected package to the cover list. Index 0 clears all package rows. For any
    ''' other index, each list item is matched by cover code against the package rows. A match gets
    ''' its capital, start period and rates from the row. A checked row that has no package code
    ''' gets only column 7 updated. A final pass then resets rows that still carry a different
    ''' package's code.
    ''' </summary>
    Private Sub cmb_PYR_ASF_PAKETO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PYR_ASF_PAKETO.SelectedIndexChanged

        ' The recordset is created before the guard, so on the early exits it is never opened.
        Dim rs As New Recordset

        If EventWasRaisedByLoadDetails Then
            Exit Sub
        End If

        ' Setting Checked in code raises CheckedChanged, not Click, so neither branch re-enters
        ' chk_PYR_ASF_PAKETO_Click.
        If cmb_PYR_ASF_PAKETO.SelectedIndex = 0 Then
            chk_PYR_ASF_PAKETO.Checked = False
            ClearPaketKalyps()
            Exit Sub
        Else
            chk_PYR_ASF_PAKETO.Checked = True
        End If

        lblStatus.Text = ""

        With rs
            ' A client-side cursor keeps the rows locally as a static set, so MoveFirst below can
            ' rewind them for every list item even though forward-only is requested.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The package code is the five characters starting at position 205 of the selected
            ' item's text, converted with CDec. CDec throws if they are not numeric. Rows are
            ' limited to branch DIAFKLADOS and sorted by cover code.
            .Open("SELECT * FROM PYRPAKETAB                                                                                             " & _
                  "WHERE    PYRSPAB_PAKET  = " & CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5))) & _
                        "  AND      PYRSPAB_KLADOS = " & DIAFKLADOS & _
                  "                                                                          ORDER    BY PYRSPAB_KALYPS ASC                                                                                       ")
        End With

        ' Declared outside the loops and recomputed for each matching row.
        Dim COMM_TOTAL_VALUE As Decimal
        ' These three are declared once, and the same variables are passed to every
        ' Get_PyrInit_Timol_A call in the loop.
        Dim TIMOL_ARIT1 As Long
        Dim TIMOL_ARIT2 As Long
        Dim TIMOL_ARIT3 As Long

        ' For each list item the whole package set is scanned. With 10 items and 4 package rows,
        ' that makes 40 comparisons.
        For KAL As Int16 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1

            ' The rewind is skipped on an empty set, which has no first row; the Do loop then does
            ' not run at all.
            If rs.RecordCount > 0 Then
                rs.MoveFirst()
            End If

            Do While Not rs.EOF

                ' The item text is the cover code, compared as a decimal with the row's
                ' PYRSPAB_KALYPS.
                If CDec(lvw_PYR_ASF_KALYPS.Items.Item(KAL).Text) = rs.Fields("PYRSPAB_KALYPS").Value Then

                    'ΒΡΕΣΕ ΤΙΣ ΣΥΜΜΕΤΟΧΕΣ
                    Dim PAR01_KODIK As String = ""
                    Dim PAR02_KODIK As String = ""
                    Dim PAR03_KEF_APO As Long
                    Dim PAR04_KEF_EOS As Long
                    Dim PAR05_ARIT As Long = 0
                    Dim PAR06_ONOMA As String = ""
                    Dim PAR07_POSO As Decimal = 0
                    Dim PAR08_POSO As Decimal = 0
                    Dim PAR09_POSO As Decimal = 0
                    Dim PAR10_ONOMA As String = ""
                    Dim PAR11_POSO As Decimal = 0
                    Dim PAR12_POSO As Decimal = 0
                    Dim PAR13_POSO As Decimal = 0
                    Dim PAR14_ONOMA As String = ""
                    Dim PAR15_POSO As Decimal = 0
                    Dim PAR16_POSO As Decimal = 0
                    Dim PAR17_POSO As Decimal = 0
                    Dim PAR18_ONOMA As String = ""
                    Dim PAR19_POSO As Decimal = 0
                    Dim PAR20_POSO As Decimal = 0
                    Dim PAR21_POSO As Decimal = 0
                    Dim PAR22_IDX As Int16 = 0
                    Dim PAR23_IDX As Int16
                    Dim PAR24_IDX As Int16 = 0
                    Dim PAR25_FLAG As Boolean = False
                    Dim PAR26_FLAG As Boolean = False
                    Dim PAR27_POSO As Decimal = 0
                    Dim PAR28_POSO As Decimal = 0
                    Dim PAR29_ACFR As String
                    Dim PAR30_ONOMA As String = ""
                    Dim PAR31_FLAG As Boolean = False
                    Dim PAR32_IDX As Int16 = 0
                    Dim PAR33_ARIT As Integer = 0
                    Dim PAR34_FLAG As Boolean = False
                    Dim PAR35_C_IDX As Int16
                    Dim PAR36_FLAG As Boolean = False
                    Dim PAR37_POSO As Decimal = 0
                    Dim PAR38_IDX As Int16 = 0
                    Dim PAR39_IDX As Int16 = 0
                    Dim PAR40_FLAG As Boolean = False
                    Dim PAR41_FLAG As Boolean = False
                    Dim PAR42_FLAG As Boolean = False
                    Dim PAR43_PER_NAVLOSIAS As Decimal
                    Dim PAR44_FLAG As Boolean
                    Dim PAR45_FLAG As Boolean = False
                    Dim PAR46_FLAG As Boolean = False
                    Dim PAR47_FLAG As Boolean = False
                    Dim PAR48_FLAG As Boolean = False
                    Dim PAR49_FLAG As Boolean = False
                    Dim PAR50_FLAG As Boolean = False
                    Dim PAR51_FLAG As Boolean = False
                    Dim PAR52_FLAG As Boolean = False
                    Dim PAR53_FLAG As Boolean = False
                    Dim PAR54_FLAG As Boolean = False
                    Dim PAR55_FLAG As Boolean = False

                    ' This fills the PAR outputs for the cover. Of these, this branch uses only
                    ' PAR03, PAR04, PAR23, PAR29, PAR35 and PAR43.
                    DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, rs.Fields("PYRSPAB_KALYPS").Value, PAR01_KODIK, PAR02_KODIK, PAR03_KEF_APO, PAR04_KEF_EOS, _
                                                    PAR05_ARIT, PAR06_ONOMA, PAR07_POSO, PAR08_POSO, PAR09_POSO, _
                                                    PAR10_ONOMA, PAR11_POSO, PAR12_POSO, PAR13_POSO, _
                                                    PAR14_ONOMA, PAR15_POSO, PAR16_POSO, PAR17_POSO, _
                                                    PAR18_ONOMA, PAR19_POSO, PAR20_POSO, PAR21_POSO, _
                                                    PAR22_IDX, PAR23_IDX, PAR24_IDX, PAR25_FLAG, PAR26_FLAG, _
                                                    PAR27_POSO, PAR28_POSO, PAR29_ACFR, PAR30_ONOMA, PAR31_FLAG, _
                                                    PAR32_IDX, PAR33_ARIT, PAR34_FLAG, PAR35_C_IDX, PAR36_FLAG, _
                                                    PAR37_POSO, PAR38_IDX, PAR39_IDX, PAR40_FLAG, PAR41_FLAG, _
                                                    PAR42_FLAG, PAR43_PER_NAVLOSIAS, PAR44_FLAG, PAR45_FLAG, PAR46_FLAG, _
                                                    PAR47_FLAG, PAR48_FLAG, PAR49_FLAG, PAR50_FLAG, PAR51_FLAG, _
                                                    PAR52_FLAG, PAR53_FLAG, PAR54_FLAG, PAR55_FLAG)

                    ' The capital base is the sum of the five value boxes.
                    COMM_TOTAL_VALUE = Me.txt_PYR_ASF_COMM_VALUE.MyValue + Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyValue + Me.txt_PYR_ASF_LEMB_AKSIA.MyValue + Me.txt_PYR_ASF_EKSOPL_AKSIA.MyValue + Me.txt_PYR_ASF_PRANT_AKSIA.MyValue

                    ' A non-zero PAR43 scales the base as a percentage, and zero leaves it
                    ' unscaled. For example, a total of 14000 with PAR43 = 50 becomes 7000.
                    If PAR43_PER_NAVLOSIAS <> 0 Then
                        COMM_TOTAL_VALUE = COMM_TOTAL_VALUE * PAR43_PER_NAVLOSIAS / 100
                    End If

                    ' The per-value figure is scaled by the same percentage as the total.
                    Dim PER_COMM_VALUE As Decimal = Me.txt_PYR_ASF_PER_COMM_VALUE.MyValue
                    If PAR43_PER_NAVLOSIAS <> 0 Then
                        PER_COMM_VALUE = PER_COMM_VALUE * PAR43_PER_NAVLOSIAS / 100
                    End If

                    Dim KEF_COMM As Long

                    ' Types "K" and "N" use the scaled total. A non-zero PYRSPAB_KEF in the
                    ' package row replaces the computed figure outright.
                    If PAR29_ACFR = "K" Or PAR29_ACFR = "N" Then
                        If rs.Fields("PYRSPAB_KEF").Value = 0 Then
                            ' The total is clamped to the PAR03..PAR04 range. With a range of
                            ' 1000..5000, a total of 600 gives 1000, 7000 gives 5000 and 3000
                            ' stays 3000. Assigning to a Long rounds away any fraction.
                            If COMM_TOTAL_VALUE < PAR03_KEF_APO Then
                                KEF_COMM = PAR03_KEF_APO
                            ElseIf COMM_TOTAL_VALUE > PAR04_KEF_EOS Then
                                KEF_COMM = PAR04_KEF_EOS
                            Else
                                KEF_COMM = COMM_TOTAL_VALUE
                            End If
                        Else
                            KEF_COMM = rs.Fields("PYRSPAB_KEF").Value
                        End If
                    End If

                    ' Type "P" applies the same clamp and override, but to PER_COMM_VALUE.
                    If PAR29_ACFR = "P" Then
                        If rs.Fields("PYRSPAB_KEF").Value = 0 Then
                            If PER_COMM_VALUE < PAR03_KEF_APO Then
                                KEF_COMM = PAR03_KEF_APO
                            ElseIf PER_COMM_VALUE > PAR04_KEF_EOS Then
                                KEF_COMM = PAR04_KEF_EOS
                            Else
                                KEF_COMM = PER_COMM_VALUE
                            End If
                        Else
                            KEF_COMM = rs.Fields("PYRSPAB_KEF").Value
                        End If
                    End If

                    If Trim(Mid(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text.Trim, 1, 1)) = "!" Then
                        lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text = Trim(Mid(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text.Trim, 2))
                    End If

                    ' CTOS turns the start date text into a string. Its first four characters go
                    ' to MHNAS_EX and the next two to XRONOS_EX, each through CDec into Int16.
                    Dim MHNAS_EX As Int16 = CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText), 1, 4)))
                    Dim XRONOS_EX As Int16 = CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText), 5, 2)))

                    ' C_IDX is always passed as 0 here.
                    Dim C_IDX As Int16 = 0

                    ' When the call returns True, column 2 shows XRONOS_EX through STRZERO with
                    ' width 2, a slash, and then MHNAS_EX. Otherwise the column gets the fixed
                    ' "00/0000".
                    If (PYR_TIMOL_ASSIST.Get_PyrInit_Timol_A(DIAFKLADOS, C_IDX, PAR23_IDX, TIMOL_ARIT1, MHNAS_EX, XRONOS_EX, TIMOL_ARIT2, TIMOL_ARIT3)) Then
                        lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(2).Text = NUMERIC_FUNCTIONS.STRZERO(XRONOS_EX, 2, "") & "/" & MHNAS_EX.ToString()
                    Else
                        lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(2).Text = "00/0000"
                    End If

                    ' Column 4 shows KEF_COMM when it is non-zero. Otherwise it shows the
                    ' unclamped value for the type, and a type other than K, N or P leaves the
                    ' column unchanged.
                    If KEF_COMM <> 0 Then
                        lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(KEF_COMM, 0, 14, 1)
                    ElseIf PAR29_ACFR = "K" Or PAR29_ACFR = "N" Then
                        lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(COMM_TOTAL_VALUE, 0, 14, 1)
                    ElseIf PAR29_ACFR = "P" Then
                        lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(PER_COMM_VALUE, 0, 14, 1)
                    End If

                    ' Columns 5 to 8 come straight from the package row's PYRSPAB_APAL,
                    ' PYRSPAB_ASF, PYRSPAB_EKPTOS and PYRSPAB_EPIVAR fields.
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(CDec(rs.Fields("PYRSPAB_APAL").Value), 0, 10, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(CDec(rs.Fields("PYRSPAB_ASF").Value), 5, 10, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(CDec(rs.Fields("PYRSPAB_EKPTOS").Value), 2, 7, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(CDec(rs.Fields("PYRSPAB_EPIVAR").Value), 2, 7, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(9).Text = ""
                    ' The package code written to column 10 is what the final pass and the
                    ' checkbox handler test.
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text = rs.Fields("PYRSPAB_PAKET").Value
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(11).Text = PAR35_C_IDX
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).Tag = "1"
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).Checked = True
                Else
                    ' This branch runs for every package row that does not match the item, and
                    ' only on checked rows with no package code. Each pass writes column 7 from
                    ' the same lookups.
                    If lvw_PYR_ASF_KALYPS.Items.Item(KAL).Checked = True And Trim(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text) = "" Then
                        ' If the package lists this cover, column 7 takes the package's discount
                        ' from Find_PyrPaketo_Ekptosi. Otherwise it takes PAR17_POSO from the
                        ' cover's own details.
                        If PYR_TIMOL_ASSIST.Find_PyrProKal_Ekptos(DIAFKLADOS, CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5))), CDec(lvw_PYR_ASF_KALYPS.Items.Item(KAL).Text)) Then
                            Dim EWEKPTOSI As Decimal
                            PYR_TIMOL_ASSIST.Find_PyrPaketo_Ekptosi(DIAFKLADOS, CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5))), EWEKPTOSI)
                            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(EWEKPTOSI, 2, 7, 1)
                        Else

                            Dim PAR01_KODIK As String = ""
                            Dim PAR02_KODIK As String = ""
                            Dim PAR03_KEF_APO As Long = 0
                            Dim PAR04_KEF_EOS As Long = 0
                            Dim PAR05_ARIT As Long = 0
                            Dim PAR06_ONOMA As String = ""
                            Dim PAR07_POSO As Decimal = 0
                            Dim PAR08_POSO As Decimal = 0
                            Dim PAR09_POSO As Decimal = 0
                            Dim PAR10_ONOMA As String = ""
                            Dim PAR11_POSO As Decimal = 0
                            Dim PAR12_POSO As Decimal = 0
                            Dim PAR13_POSO As Decimal = 0
                            Dim PAR14_ONOMA As String = ""
                            Dim PAR15_POSO As Decimal = 0
                            Dim PAR16_POSO As Decimal = 0
                            Dim PAR17_POSO As Decimal
                            Dim PAR18_ONOMA As String = ""
                            Dim PAR19_POSO As Decimal = 0
                            Dim PAR20_POSO As Decimal = 0
                            Dim PAR21_POSO As Decimal = 0
                            Dim PAR22_IDX As Int16 = 0
                            Dim PAR23_IDX As Int16 = 0
                            Dim PAR24_IDX As Int16 = 0
                            Dim PAR25_FLAG As Boolean = False
                            Dim PAR26_FLAG As Boolean = False
                            Dim PAR27_POSO As Decimal = 0
                            Dim PAR28_POSO As Decimal = 0
                            Dim PAR29_ACFR As String = ""
                            Dim PAR30_ONOMA As String = ""
                            Dim PAR31_FLAG As Boolean = False
                            Dim PAR32_IDX As Int16 = 0
                            Dim PAR33_ARIT As Integer = 0
                            Dim PAR34_FLAG As Boolean = False
                            Dim PAR35_C_IDX As Int16 = 0
                            Dim PAR36_FLAG As Boolean = False
                            Dim PAR37_POSO As Decimal = 0
                            Dim PAR38_IDX As Int16 = 0
                            Dim PAR39_IDX As Int16 = 0
                            Dim PAR40_FLAG As Boolean = False
                            Dim PAR41_FLAG As Boolean = False
                            Dim PAR42_FLAG As Boolean = False
                            Dim PAR43_PER_NAVLOSIAS As Decimal = 0
                            Dim PAR44_FLAG As Boolean = False
                            Dim PAR45_FLAG As Boolean = False
                            Dim PAR46_FLAG As Boolean = False
                            Dim PAR47_FLAG As Boolean = False
                            Dim PAR48_FLAG As Boolean = False
                            Dim PAR49_FLAG As Boolean = False
                            Dim PAR50_FLAG As Boolean = False
                            Dim PAR51_FLAG As Boolean = False
                            Dim PAR52_FLAG As Boolean = False
                            Dim PAR53_FLAG As Boolean = False
                            Dim PAR54_FLAG As Boolean = False
                            Dim PAR55_FLAG As Boolean = False

                            DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, CDec(lvw_PYR_ASF_KALYPS.Items.Item(KAL).Text), PAR01_KODIK, PAR02_KODIK, PAR03_KEF_APO, PAR04_KEF_EOS, _
                                                            PAR05_ARIT, PAR06_ONOMA, PAR07_POSO, PAR08_POSO, PAR09_POSO, _
                                                            PAR10_ONOMA, PAR11_POSO, PAR12_POSO, PAR13_POSO, _
                                                            PAR14_ONOMA, PAR15_POSO, PAR16_POSO, PAR17_POSO, _
                                                            PAR18_ONOMA, PAR19_POSO, PAR20_POSO, PAR21_POSO, _
                                                            PAR22_IDX, PAR23_IDX, PAR24_IDX, PAR25_FLAG, PAR26_FLAG, _
                                                            PAR27_POSO, PAR28_POSO, PAR29_ACFR, PAR30_ONOMA, PAR31_FLAG, _
                                                            PAR32_IDX, PAR33_ARIT, PAR34_FLAG, PAR35_C_IDX, PAR36_FLAG, _
                                                            PAR37_POSO, PAR38_IDX, PAR39_IDX, PAR40_FLAG, PAR41_FLAG, _
                                                            PAR42_FLAG, PAR43_PER_NAVLOSIAS, PAR44_FLAG, PAR45_FLAG, PAR46_FLAG, _
                                                            PAR47_FLAG, PAR48_FLAG, PAR49_FLAG, PAR50_FLAG, PAR51_FLAG, _
                                                            PAR52_FLAG, PAR53_FLAG, PAR54_FLAG, PAR55_FLAG)

                            ' PAR17_POSO is the only output of this call that is used.
                            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(PAR17_POSO, 2, 7, 1)

                        End If
                    End If
                End If

                rs.MoveNext()

            Loop

        Next

        ' The recordset is closed and released before the final pass, which needs only the list
        ' and the combo.
        rs.Close()
        rs = Nothing

        ' Rows whose column 10 holds a package code other than the selected one are reset and
        ' unchecked. Rows with the selected code are left as filled.
        For KAL As Int16 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If Trim(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text) <> "" Then
                ' The text is compared with a Decimal, so the comparison is numeric; "12" and 12
                ' count as equal.
                If Trim(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text) <> CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5))) Then
                    If Trim(Mid(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text.Trim, 1, 1)) = "!" Then
                        lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text = Trim(Mid(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text.Trim, 2))
                    End If
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(2).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(3).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(4).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(0, 5, 10, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(9).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(11).Text = ""
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).Tag = "2"
                    lvw_PYR_ASF_KALYPS.Items.Item(KAL).Checked = False
                End If
            End If
        Next

        ' Runs after both passes, once the list is in its final state.
        Arrange_Kalypseis()

    End Sub

    ''' <summary>
    ''' Resets every row, whatever its column 10 holds. Each row is unchecked and turned red, a
    ''' leading "!" is cut from column 1, columns 2 to 4 and 10 to 11 are blanked, column 9 is set
    ''' to a space, columns 5 to 8 get formatted zeros, and the tag becomes "2". Arrange_Kalypseis
    ''' is then called.
    ''' </summary>
    Private Sub ClearPaketKalyps()

        For KAL As Int16 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1

            lvw_PYR_ASF_KALYPS.Items.Item(KAL).Checked = False
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).ForeColor = Color.Red

            If Trim(Mid(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text.Trim, 1, 1)) = "!" Then
                lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text = Trim(Mid(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(1).Text.Trim, 2))
            End If

            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(2).Text = ""
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(3).Text = ""
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(4).Text = ""
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(0, 5, 10, 1)
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(9).Text = " "
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text = ""
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(11).Text = ""
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).Tag = "2"
            lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
        Next

        Arrange_Kalypseis()

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the state changes, so e.NewValue is the pending state. Checking turns
    ''' the row green and returns. Unchecking turns it red and reloads the row's defaults. An
    ''' Indeterminate value keeps the colour but still reloads.
    ''' </summary>
    Private Sub lvw_PYR_ASF_EKPTOS_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_PYR_ASF_EKPTOS.ItemCheck

        If e.NewValue = CheckState.Checked Then
            lvw_PYR_ASF_EKPTOS.Items.Item(e.Index).ForeColor = Color.Green
            Exit Sub
        ElseIf e.NewValue = CheckState.Unchecked Then
            lvw_PYR_ASF_EKPTOS.Items.Item(e.Index).ForeColor = Color.Red
        End If

        Dim PAR1_EKPTOS As Decimal
        Dim PAR1_ARITH As Decimal
        Dim PAR4_IDX As Int16
        Dim PAR6_ONOMA As String
        Dim PAR7_IS_FPA As Boolean
        Dim PAR12_FLAG As Boolean
        Dim PAR13_FLAG As Boolean
        Dim PAR8_ONOMA As String = ""
        Dim PAR9_NOMISMA As Decimal = 0
        Dim PAR10_ISPE As Decimal = 0
        Dim PAR11_K_HM As Boolean = False

        ' The row text is the key, converted with CDec into the Int16 PAR4_IDX.
        PAR4_IDX = CDec(Me.lvw_PYR_ASF_EKPTOS.Items(e.Index).Text)
        ' The lookup fills the outputs, and only PAR1_EKPTOS and PAR1_ARITH are shown, in columns
        ' 2 and 3.
        DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(PAR4_IDX, DIAFKLADOS, PAR7_IS_FPA, PAR12_FLAG, PAR13_FLAG, PAR6_ONOMA, PAR8_ONOMA, PAR9_NOMISMA, PAR10_ISPE, PAR1_EKPTOS, PAR1_ARITH, PAR11_K_HM)

        Me.lvw_PYR_ASF_EKPTOS.Items(e.Index).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(PAR1_EKPTOS, 2, 7, 1)
        Me.lvw_PYR_ASF_EKPTOS.Items(e.Index).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(PAR1_ARITH, 0, 10, 1)
        ' Column 4 is blanked whenever the defaults are reloaded.
        Me.lvw_PYR_ASF_EKPTOS.Items(e.Index).SubItems(4).Text = ""

    End Sub

    ''' <summary>
    ''' Selects the first row when the list gains focus. An empty list is skipped because it has no
    ''' row 0.
    ''' </summary>
    Private Sub lvw_PYR_ASF_EKPTOS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_PYR_ASF_EKPTOS.Enter

        If Me.lvw_PYR_ASF_EKPTOS.Items.Count > 0 Then
            Me.lvw_PYR_ASF_EKPTOS.Items(0).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Works the same way as the discount list's handler, using the same lookup: checking turns the
    ''' row green, and unchecking turns it red and reloads columns 2 to 4.
    ''' </summary>
    Private Sub lvw_PYR_ASF_EPIVAR_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_PYR_ASF_EPIVAR.ItemCheck

        If e.NewValue = CheckState.Checked Then
            lvw_PYR_ASF_EPIVAR.Items.Item(e.Index).ForeColor = Color.Green
            Exit Sub
        ElseIf e.NewValue = CheckState.Unchecked Then
            lvw_PYR_ASF_EPIVAR.Items.Item(e.Index).ForeColor = Color.Red
        End If

        Dim PAR1_EKPTOS As Decimal
        Dim PAR1_ARITH As Decimal
        Dim PAR4_IDX As Int16
        Dim PAR6_ONOMA As String
        Dim PAR7_IS_FPA As Boolean
        Dim PAR12_FLAG As Boolean
        Dim PAR13_FLAG As Boolean
        Dim PAR8_ONOMA As String = ""
        Dim PAR9_NOMISMA As Decimal = 0
        Dim PAR10_ISPE As Decimal = 0
        Dim PAR11_K_HM As Boolean = False

        PAR4_IDX = CDec(Me.lvw_PYR_ASF_EPIVAR.Items(e.Index).Text)
        DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(PAR4_IDX, DIAFKLADOS, PAR7_IS_FPA, PAR12_FLAG, PAR13_FLAG, PAR6_ONOMA, PAR8_ONOMA, PAR9_NOMISMA, PAR10_ISPE, PAR1_EKPTOS, PAR1_ARITH, PAR11_K_HM)

        Me.lvw_PYR_ASF_EPIVAR.Items(e.Index).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(PAR1_EKPTOS, 2, 7, 1)
        Me.lvw_PYR_ASF_EPIVAR.Items(e.Index).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(PAR1_ARITH, 0, 10, 1)
        Me.lvw_PYR_ASF_EPIVAR.Items(e.Index).SubItems(4).Text = ""

    End Sub

    ''' <summary>
    ''' Selects the first surcharge row on focus, if the list has any rows.
    ''' </summary>
    Private Sub lvw_PYR_ASF_EPIVAR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_PYR_ASF_EPIVAR.Enter

        If Me.lvw_PYR_ASF_EPIVAR.Items.Count > 0 Then
            Me.lvw_PYR_ASF_EPIVAR.Items(0).Selected = True
        End If

    End Sub

#Region " COMBOS "

    ''' <summary>
    ''' There is no load guard here, so Calculate_Kefalaia also runs when the index is changed in
    ''' code.
    ''' </summary>
    Private Sub cmb_PYR_ASF_EIDKATAS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PYR_ASF_EIDKATAS.SelectedIndexChanged

        'ΔΙΟΡΘΩΣΕ ΣΥΜΜΕΤΟΧΗ
        Calculate_Kefalaia()

    End Sub

    ''' <summary>
    ''' There is no load guard here either; any index change reruns Calculate_Kefalaia.
    ''' </summary>
    Private Sub cmb_PYR_ASF_PIOTKATAS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PYR_ASF_PIOTKATAS.SelectedIndexChanged

        'ΔΙΟΡΘΩΣΕ ΠΟΙΟΤΗΤΑ
        Calculate_Kefalaia()

    End Sub

#End Region

    ''' <summary>
    ''' Calculate_Kefalaia runs only when the box becomes checked. Unticking it leaves the computed
    ''' values as they are.
    ''' </summary>
    Private Sub chk_AUT_YPOL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AUT_YPOL.Click

        If chk_AUT_YPOL.Checked = True Then
            'ΔΙΟΡΘΩΣΕ ΑΥΤΟΥΠΟΛΕΙΠΟ
            Calculate_Kefalaia()
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

End Class
