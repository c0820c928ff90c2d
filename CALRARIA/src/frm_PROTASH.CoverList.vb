' Keeps the form's coverage list in step with the chosen use, the package box, the seat and the
' capital box. Picking a use does several things in order: it drops the rows a previous use added
' and retags the rows that remain. It then adds one ticked green row for each coverage linked to
' the use in BASXRHA/BASXRHB, reapplies the package when its box is ticked, and finishes with
' Arrange_Kalypseis, Eliminate_Duplicate_Kalypseis and, with automatic calculation on,
' Calculate_Asf. Each row holds the coverage key as its text, a capital in column 2, a value
' cleared to a formatted zero in column 3 and a package marker in column 4. Its Tag is "0" for
' rows added from a use, "1" for rows with a package marker and "2" for the rest. Hand ticks
' validate capital, unticking a package row clears the whole package, and clearing the package box
' re-runs the use handler.
Imports ADODB

Partial Public Class frm_PROTASH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the coverage rows for the newly selected use; the package handler and the
    ''' package-box handler both lean on this to restore the use's coverages.
    ''' </summary>
    Private Sub cmb_CAR_ASF_OXHM_XRHSH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_XRH_KEY.SelectedIndexChanged
        Dim Recordset As ADODB.Recordset = New ADODB.Recordset
        ' The use key sits in characters 101 to 110 of the combo item's text, so every item must
        ' carry a number there; e.g. a trimmed "12" gives key 12.
        Dim xrhsh_key As Short = Convert.ToInt16(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))))
        ' These locals are filled by Find_Xrhsh_Details; only asfalistras_key is read afterwards,
        ' to pick the linked coverages.
        Dim KodikosEtairias As String = "" : Dim KodikosXrhshs As Short = 0 : Dim PerigrafhXrhshs As String = "" : Dim KatigoriaPakKod As String
        Dim asfalistras_key As Short : Dim KatigoriaXrhshs As String = "" : Dim XronosIsxuos As Decimal = 0.0#
        Dim EtaisiaAnanewsi As Short : Dim MhnesAnanewshs As Short : Dim DoseisAnanewshs As Boolean
        ' Starts at zero and is then carried from one coverage row to the next in the loop below.
        Dim KefalaioPaketo As Decimal
        '---------------------------------------------------
        DECODE_EKDOSH.Find_Xrhsh_Details(xrhsh_key, KodikosEtairias, KodikosXrhshs, PerigrafhXrhshs, asfalistras_key, KatigoriaPakKod, KatigoriaXrhshs, XronosIsxuos, EtaisiaAnanewsi, MhnesAnanewshs, DoseisAnanewshs)
        '---------------------------------------------------
        With Recordset
            ' A client-side, read-only, forward-only cursor; the rows are read once, in order, and
            ' never written back.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            ' Runs on the shared connSERVER connection, which must already be open.
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Joins the two tables on their key and keeps the rows of this use's asfalistras_key;
            ' each row's BASXRHB_KALYPS is one coverage key to add. The key is a Short, so only
            ' digits and a sign reach the SQL text.
            .Open("SELECT * FROM BASXRHA, BASXRHB " & _
                  "        WHERE BASXRHA_KEY = BASXRHB_KEY" & _
                  "        AND   BASXRHA_KEY = " & asfalistras_key & "  ")

        End With
        ' With no rows the coverages of the previous use are still removed below, and none are
        ' added.
        '------------------------------------------------------------------------
        If My_ASFYSAE <> 1029 Then
            '------------------------------------------------------------------------
            Dim ii As Short
            '----------------------------------------
UpdateFilt:
            '--Διαγραφή όλων των Καλύψεων εκτός από αυτές που επέλεξε ο χρήστης και -
            '--που δεν συμμετέχουν στο συγκεκριμένο Χρηματοδοτικό ------------------
            '----------------------------------------
            For ii = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                ' Tag "0" marks rows added from a use's recordset, so this removes the previous
                ' use's coverages and keeps rows tagged "1" or "2".
                If Trim(lvw_CAR_ASF_KALYPS.Items.Item(ii).Tag) = "0" Then
                    ' The loop's upper bound was fixed when the loop started, so after a removal
                    ' the later indexes would run past the shorter list.
                    lvw_CAR_ASF_KALYPS.Items.RemoveAt(ii)
                    ' Restarting re-reads the count. Example: tags [0,2,0] become [2,0], then [2],
                    ' and the last pass finds no "0" and ends.
                    GoTo UpdateFilt
                End If
            Next
            '----------------------------------------
        End If
        '------------------------------------------------------------------------
        If My_ASFYSAE = 1029 Then
            ' In this case the "0" rows are not removed here; Load_KalypseisFromXrhsh runs
            ' instead.
            Load_KalypseisFromXrhsh()
        End If
        '------------------------------------------------------------------------
        Dim count As Short
        '------------------------------------------
        For count = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            ' Every surviving row gets column 3 reset to the same formatted zero used wherever
            ' this column is cleared.
            lvw_CAR_ASF_KALYPS.Items(count).SubItems(3).Text = number_format(0.0#, 2, 7, 1)
            ' A non-blank column 4 marks a package row; a single space counts as blank because of
            ' the Trim.
            If Trim(lvw_CAR_ASF_KALYPS.Items(count).SubItems(4).Text) <> "" Then
                ' Retagging leaves no "0" rows before the new use rows are added, so only the rows
                ' added next are removable on the next use change.
                lvw_CAR_ASF_KALYPS.Items(count).Tag = "1"
            Else
                lvw_CAR_ASF_KALYPS.Items(count).Tag = "2"
            End If
        Next
        '------------------------------------------
        Do While Not Recordset.EOF
            '------------------------------------------
            Dim kalypsh_key As Short = Recordset.Fields("BASXRHB_KALYPS").Value
            '--------------------------
            Dim PERKAL As String : Dim KODIKOSKEFALAIOY As String = "" : Dim KODKAL As Long = 0 : Dim KEFALAIO_ORIO As Long = 0
            ' KEFALAIO is seeded from the previous row's result (zero for the first row), so if
            ' the lookup leaves it unchanged, the previous row's capital is shown again.
            Dim KEFALAIO As Long = KefalaioPaketo : Dim KATKAL As String = "" : Dim AXRHSTA As Decimal = 0.0# : Dim TIMASFTIK As Decimal = 0.0#
            Dim NTKEFALAIO As Decimal = 0.0# : Dim NTDIARKEIA As String = "" : Dim ETEKSAGP As Decimal = 0.0# : Dim POSOSTOSKENEXEGGVER As Decimal = 0.0#
            Dim NTDIAEXEGGV As Decimal = 0.0# : Dim ETEXEGGV As String = "" : Dim NTDIANAKEX As Decimal = 0.0# : Dim NTDIANAKEXHM As Decimal = 0.0#
            Dim POSOSTOKALYPT As Decimal = 0.0# : Dim PERANAKEX As String = "" : Dim TOKOSANAKEX As Decimal = 0.0# : Dim TIMTOKANAKEX As Decimal = 0.0#
            Dim ELACHISTH As Decimal = 0.0#
            Dim ORGANISMOS As Short = 0 : Dim KODORGAN As Short = 0 : Dim ORGANISMOS_DESCR As String = ""
            Dim TIMKEF As Boolean = False : Dim ELAXRHSH As Boolean = False
            Dim ELA As Decimal = 0.0# : Dim SXETIKO As Decimal = 0.0# : Dim TOKOS As Decimal = 0.0# : Dim POSOSTO_APAIT As Decimal = 0.0# : Dim NOMISMA As String = ""
            Dim M_OMIL_ELA As Boolean = False : Dim M_OMIL_POSOSTA As Boolean = False
            Dim M_ETEKSAGP As Boolean = False : Dim M_POSOST_KALYP As Boolean = False
            Dim METABL_IDIA_EXTENSION As Short = 0 : Dim MEMIKR_KALY As Boolean = False : Dim MONTO_EXTENSION As Short = 0
            Dim MONTO_EKK As Boolean = False : Dim MONTO_EKK_M_II_KATHK As Boolean = False : Dim MONTO_EKK_I_KATHG As Boolean = False
            Dim PROGRAM_EXTENSION_ANANEWSH As Boolean = False : Dim AUT_ANANEWSH As Boolean = False : Dim AUT_EPANEKDOSH As Boolean = False
            Dim FLG_FIXED_VALUES As Boolean = False : Dim FLG_MIN_VALUES As Boolean = False : Dim FLG_MAX_VALUES As Boolean = False
            Dim FLG_SAA As Boolean = False : Dim FLG_SEA As Boolean = False : Dim FLG_SALE_OUT As Boolean = False
            Dim KODIKOS_PARTIDA As Long = 0 : Dim WARRANTY_VALUE As Decimal = 0.0# : Dim VALUE_GUARANTEE As Decimal = 0.0#
            Dim WARRANTY_TYPE As Boolean = False : Dim USER_WARRANTY_TYPE As Short = 0
            '---------------------------------------------------
            DECODE_EKDOSH.Find_Kalypsh_Details(kalypsh_key, PERKAL, KODIKOSKEFALAIOY, KODKAL, KEFALAIO_ORIO, KEFALAIO, _
                                               KATKAL, AXRHSTA, TIMASFTIK, NTKEFALAIO, NTDIARKEIA, _
                                               ETEKSAGP, POSOSTOSKENEXEGGVER, NTDIAEXEGGV, ETEXEGGV, NTDIANAKEX, _
                                               NTDIANAKEXHM, POSOSTOKALYPT, PERANAKEX, TOKOSANAKEX, TIMTOKANAKEX, ELACHISTH, _
                                               ORGANISMOS, KODORGAN, ORGANISMOS_DESCR, TIMKEF, ELAXRHSH, _
                                               ELA, SXETIKO, TOKOS, POSOSTO_APAIT, NOMISMA, _
                                               M_OMIL_ELA, M_OMIL_POSOSTA, M_ETEKSAGP, M_POSOST_KALYP, _
                                               METABL_IDIA_EXTENSION, MEMIKR_KALY, MONTO_EXTENSION, _
                                               MONTO_EKK, MONTO_EKK_M_II_KATHK, MONTO_EKK_I_KATHG, _
                                               PROGRAM_EXTENSION_ANANEWSH, AUT_ANANEWSH, AUT_EPANEKDOSH, _
                                               FLG_FIXED_VALUES, FLG_MIN_VALUES, FLG_MAX_VALUES, FLG_SAA, FLG_SEA, FLG_SALE_OUT, _
                                               KODIKOS_PARTIDA, WARRANTY_VALUE, VALUE_GUARANTEE, WARRANTY_TYPE, USER_WARRANTY_TYPE)
            ' Carries this row's capital into the next row's seed and into column 2 just below;
            ' the Decimal-to-Long conversions round any fraction.
            KefalaioPaketo = KEFALAIO
            '-------------------------------------------------------------------
            lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(Recordset.Fields("BASXRHB_KALYPS").Value)))
            '-------------------------------------------------------------------
            lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = True
            ' Setting Checked on the lines above raises ItemCheck; that handler returns at once
            ' here because the use combo, not the list, has focus.
            lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Green
            ' Column 1 holds PERKAL as returned by the lookup.
            lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(PERKAL)
            ' Columns 2, 3 and 4 get the carried capital, a zero and an empty package marker, so
            ' the new row reads as a non-package row.
            lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(KefalaioPaketo, 0, 10, 1))
            lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0.0#, 2, 7, 1))
            lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
            ' Tag "0" lets the removal loop find this row when the use changes again.
            lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "0"
            'Fortosh kalypsewn apo ton xrhsth--------------
            Recordset.MoveNext()
        Loop
        '---------------------------------------------------------------
        If chk_CAR_ASF_PAKET.Checked = True Then cmb_CAR_ASF_PAKETO_SelectedIndexChanged(sender, e)
        '---------------------------------------------------------------
        Arrange_Kalypseis()
        ' Kept rows tagged "1" or "2" can share keys with rows just added from the use, so
        ' duplicates are removed after the whole list is built.
        Recordset.Close() : Recordset = Nothing
        Eliminate_Duplicate_Kalypseis()
        ' Recalculates only when the automatic calculation box is ticked; otherwise the values
        ' stay as they are until calculated elsewhere.
        If chk_AUT_CALC.Checked Then Calculate_Asf()
        '----------------------------------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' A new seat only re-sorts and recalculates the list, and only with automatic calculation on.
    ''' </summary>
    Private Sub cmb_CAR_ASF_OXHM_EDRA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_EDRA.SelectedIndexChanged
        If chk_AUT_CALC.Checked Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If
        Try
            ' With nothing selected the tooltip is left as it was; otherwise it shows the first 40
            ' characters of the seat text.
            If cmb_CAR_ASF_EDRA.SelectedIndex <> -1 Then
                ToolTip1.SetToolTip(cmb_CAR_ASF_EDRA, Mid(cmb_CAR_ASF_EDRA.Text, 1, 40))
            End If
        Catch : End Try
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the Checked state changes, so everything here, including
    ''' Calculate_Asf, runs while the row still has its old state.
    ''' </summary>
    Private Sub lvw_CAR_ASF_KALYPS_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_KALYPS.ItemCheck
        ' ItemCheck is also raised when code sets Checked, as in plan loading and package
        ' clearing. Only changes made while the list holds focus go past this line.
        If Me.ActiveControl.Name <> lvw_CAR_ASF_KALYPS.Name Then Exit Sub
        '----------------------------------------------------------------------------------------------------------------------------------------
        If e.NewValue = CheckState.Unchecked Then
            ' A package row is one whose trimmed column 4 is non-blank and converts to a non-zero
            ' number.
            If Trim(lvw_CAR_ASF_KALYPS.Items.Item(e.Index).SubItems(4).Text) <> "" Then
                If CDec(Trim(lvw_CAR_ASF_KALYPS.Items.Item(e.Index).SubItems(4).Text)) <> 0 Then
                    ' Unticking any one package row while the package box is ticked dissolves the
                    ' whole package rather than just that row.
                    If chk_CAR_ASF_PAKET.Checked = True Then
                        ' The package box is cleared first. Each Checked change in the loop below
                        ' re-enters this handler while the list still has focus, so those nested
                        ' calls take the plain untick path instead of this branch.
                        chk_CAR_ASF_PAKET.Checked = False
                        cmb_CAR_ASF_PAKET_KEY.Visible = False
                        Dim count As Short
                        For count = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                            ' Clears every row whose marker is non-blank and not "0", including
                            ' the row the user is unticking.
                            If Trim(lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(4).Text) <> "" And Trim(lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(4).Text) <> "0" Then
                                lvw_CAR_ASF_KALYPS.Items.Item(count).Checked = False
                                lvw_CAR_ASF_KALYPS.Items.Item(count).ForeColor = Color.Red
                                lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(3).Text = number_format(0.0#, 2, 7, 1)
                                lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(4).Text = ""
                                ' Tag "2" keeps these rows through the next use change, because
                                ' only "0" rows are removed there.
                                lvw_CAR_ASF_KALYPS.Items.Item(count).Tag = "2"
                            End If
                        Next
                        If chk_AUT_CALC.Checked Then Calculate_Asf()
                        ' Returns before the general untick handling below, because the loop has
                        ' already reset these rows.
                        Exit Sub
                    End If
                End If
            End If
        End If
        '------------------------------------------------------------------------
        If e.NewValue = CheckState.Checked Then
            ' Only hand ticks reach this point, so this branch validates capital just for rows the
            ' user ticks.
            If Me.ActiveControl.Name = lvw_CAR_ASF_KALYPS.Name Then
                ' The row text is the coverage key written when the row was added.
                Dim ntkalypsh_key As Short = Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items.Item(e.Index).Text))
                Dim KefalaioPaketo As Long
                Dim PERKAL As String = "" : Dim KODIKOSKEFALAIOY As String : Dim KODKAL As Long : Dim KEFALAIO_ORIO As Long : Dim KEFALAIO As Long
                ' KefalaioPaketo is a fresh local here, so NTKEFALAIO always starts the lookup at
                ' zero.
                Dim KATKAL As String = "" : Dim AXRHSTA As Decimal = 0.0# : Dim TIMASFTIK As Decimal = 0.0# : Dim NTKEFALAIO As Decimal = KefalaioPaketo
                Dim NTDIARKEIA As String = "" : Dim ETEKSAGP As Decimal = 0.0# : Dim POSOSTOSKENEXEGGVER As Decimal = 0.0# : Dim NTDIAEXEGGV As Decimal
                Dim ETEXEGGV As String = "" : Dim NTDIANAKEX As Decimal = 0.0# : Dim NTDIANAKEXHM As Decimal = 0.0# : Dim POSOSTOKALYPT As Decimal
                Dim PERANAKEX As String = "" : Dim TOKOSANAKEX As Decimal = 0.0# : Dim TIMTOKANAKEX As Decimal = 0.0# : Dim ELACHISTH As Decimal
                Dim ORGANISMOS As Short = 0 : Dim KODORGAN As Short = 0 : Dim ORGANISMOS_DESCR As String = ""
                Dim TIMKEF As Boolean = False : Dim ELAXRHSH As Boolean = False
                Dim ELA As Decimal = 0.0# : Dim SXETIKO As Decimal = 0.0# : Dim TOKOS As Decimal = 0.0# : Dim POSOSTO_APAIT As Decimal = 0.0# : Dim NOMISMA As String = ""
                Dim M_OMIL_ELA As Boolean = False : Dim M_OMIL_POSOSTA As Boolean = False
                Dim M_ETEKSAGP As Boolean = False : Dim M_POSOST_KALYP As Boolean = False
                Dim METABL_IDIA_EXTENSION As Short = 0 : Dim MEMIKR_KALY As Boolean = False : Dim MONTO_EXTENSION As Short = 0
                Dim MONTO_EKK As Boolean = False : Dim MONTO_EKK_M_II_KATHK As Boolean = False : Dim MONTO_EKK_I_KATHG As Boolean = False
                Dim PROGRAM_EXTENSION_ANANEWSH As Boolean = False : Dim AUT_ANANEWSH As Boolean = False : Dim AUT_EPANEKDOSH As Boolean = False
                Dim FLG_FIXED_VALUES As Boolean = False : Dim FLG_MIN_VALUES As Boolean = False : Dim FLG_MAX_VALUES As Boolean = False
                Dim FLG_SAA As Boolean = False : Dim FLG_SEA As Boolean = False : Dim FLG_SALE_OUT As Boolean = False
                Dim KODIKOS_PARTIDA As Long = 0 : Dim WARRANTY_VALUE As Decimal = 0.0# : Dim VALUE_GUARANTEE As Decimal = 0.0#
                Dim WARRANTY_TYPE As Boolean = False : Dim USER_WARRANTY_TYPE As Short = 0
                '---------------------------------------------------
                DECODE_EKDOSH.Find_Kalypsh_Details(ntkalypsh_key, PERKAL, KODIKOSKEFALAIOY, KODKAL, KEFALAIO_ORIO, KEFALAIO, _
                                                   KATKAL, AXRHSTA, TIMASFTIK, NTKEFALAIO, NTDIARKEIA, _
                                                   ETEKSAGP, POSOSTOSKENEXEGGVER, NTDIAEXEGGV, ETEXEGGV, NTDIANAKEX, _
                                                   NTDIANAKEXHM, POSOSTOKALYPT, PERANAKEX, TOKOSANAKEX, TIMTOKANAKEX, ELACHISTH, _
                                                   ORGANISMOS, KODORGAN, ORGANISMOS_DESCR, TIMKEF, ELAXRHSH, _
                                                   ELA, SXETIKO, TOKOS, POSOSTO_APAIT, NOMISMA, _
                                                   M_OMIL_ELA, M_OMIL_POSOSTA, M_ETEKSAGP, M_POSOST_KALYP, _
                                                   METABL_IDIA_EXTENSION, MEMIKR_KALY, MONTO_EXTENSION, _
                                                   MONTO_EKK, MONTO_EKK_M_II_KATHK, MONTO_EKK_I_KATHG, _
                                                   PROGRAM_EXTENSION_ANANEWSH, AUT_ANANEWSH, AUT_EPANEKDOSH, _
                                                   FLG_FIXED_VALUES, FLG_MIN_VALUES, FLG_MAX_VALUES, FLG_SAA, FLG_SEA, FLG_SALE_OUT, _
                                                   KODIKOS_PARTIDA, WARRANTY_VALUE, VALUE_GUARANTEE, WARRANTY_TYPE, USER_WARRANTY_TYPE)
                KefalaioPaketo = NTKEFALAIO
                '------------------------------------------------------------------------
                KalypsMeKef = False
                ' KalypsMeKef is a form field, reset before each tick; capital codes "1" and "3"
                ' mark a coverage that needs insured capital.
                If KODIKOSKEFALAIOY = "1" Or KODIKOSKEFALAIOY = "3" Then KalypsMeKef = True
                '------------------------------------------------------------------------
                If KalypsMeKef = True Then
                    ' A coverage that needs capital cannot be ticked while the capital box is
                    ' zero. The tick is undone and focus moves to the box. Mono applies a tick
                    ' whatever NewValue holds, so the tick is also taken back after the event.
                    If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                        MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!")
                        e.NewValue = e.CurrentValue : BeginInvoke(New MethodInvoker(Sub() lvw_CAR_ASF_KALYPS.Items(e.Index).Checked = False)) : txt_CAR_ASF_KEFAL.Focus() : Exit Sub
                    End If
                End If
                '------------------------------------------------------------------------
                Dim ValidKefal As Long = 0
                ' This runs for every hand-ticked coverage, whether or not it needs capital. On
                ' failure the tick is undone the same way as above; on success ValidKefal becomes
                ' the row's capital.
                If Not ValidateASF_KEF(KEFALAIO, KODKAL, KEFALAIO_ORIO, ValidKefal) Then
                    e.NewValue = e.CurrentValue : BeginInvoke(New MethodInvoker(Sub() lvw_CAR_ASF_KALYPS.Items(e.Index).Checked = False)) : txt_CAR_ASF_KEFAL.Focus() : Exit Sub
                End If
                ' Column 2 shows the validated capital, not the one from the lookup.
                lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(2).Text = number_format(ValidKefal, 0, 10, 1)
                '------------------------------------------------------------------------
            End If
            ' Green marks a ticked row and red an unticked one, matching the colours used when
            ' rows are added or cleared.
            lvw_CAR_ASF_KALYPS.Items(e.Index).ForeColor = Color.Green
        End If
        '------------------------------------------------------------------------
        If e.NewValue = CheckState.Unchecked Then
            ' The row's capital and column 3 value are cleared, so an unticked row carries no
            ' amounts into the calculation.
            lvw_CAR_ASF_KALYPS.Items(e.Index).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(2).Text = ""
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(3).Text = number_format(0.0#, 2, 7, 1)
            ' A single space reads as empty to the trimmed tests on this form.
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(4).Text = " "
        End If
        '----------------------------------------------------------------------------------------------------------------------------------------
        lvw_CAR_ASF_KALYPS.Items(e.Index).Selected = True
        If chk_AUT_CALC.Checked Then Calculate_Asf()
    End Sub

    ''' <summary>
    ''' Selecting the first row on entry means the capital button always finds a selected row once
    ''' the list has been entered.
    ''' </summary>
    Private Sub lvw_CAR_ASF_KALYPS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_CAR_ASF_KALYPS.Enter
        If lvw_CAR_ASF_KALYPS.Items.Count > 0 Then lvw_CAR_ASF_KALYPS.Items.Item(0).Selected = True
    End Sub

    ''' <summary>
    ''' Re-validates the capital of the first selected row, which must be ticked, and writes the
    ''' result to column 2.
    ''' </summary>
    Private Sub cmdCAR_ASF_CHANGE_KEFAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASFKEF.Click
        lblStatus.Text = ""
        ' ChangeKalypsMeKef is a form field, cleared first so the result of a previous click
        ' cannot carry over.
        ChangeKalypsMeKef = False
        '----------------------------------------------------------------------------------------------------------------------------------------
        '---ΕΠΙΛΕΞΤΕ ΠΡΩΤΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ ΓΙΑ ΑΛΛΑΓΗ ΤΟΥ ΚΕΦΑΛΑΙΟΥ ΤΗΣ---
        '----------------------------------------------------------------------------------------------------------------------------------------
        If lvw_CAR_ASF_KALYPS.SelectedItems.Count = 0 Then
            ' Without a selection there is no row to change, so only a status message is shown.
            lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου!" : Exit Sub
        End If
        '----------------------------------------------------------------------------------------------------------------------------------------
        Dim count As Short
        ' Left at zero only if no row is selected, which the check above rules out.
        Dim index As Int16
        For count = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            ' With several rows selected, the first one in list order is used.
            If lvw_CAR_ASF_KALYPS.Items.Item(count).Selected = True Then
                If lvw_CAR_ASF_KALYPS.Items.Item(count).Checked = False Then
                    ' An unticked row has no capital to change; the "[2]" suffix tells this
                    ' message apart from the one above.
                    lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου![2]" : Exit Sub
                End If
                index = count
                Exit For
            End If
        Next
        '----------------------------------------------------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------
        If chk_CAR_ASF_PAKET.Checked = True Then
            ' Package rows may refuse a capital change; the package type is the number in column
            ' 4.
            If Trim(lvw_CAR_ASF_KALYPS.Items.Item(index).SubItems(4).Text) <> "" Then
                If CDec(Trim(lvw_CAR_ASF_KALYPS.Items.Item(index).SubItems(4).Text)) <> 0 Then
                    ' Example: a column 4 of " 3" trims to "3" and gives package type 3.
                    Dim pakettype As Short = Convert.ToInt16(CDec(Trim(lvw_CAR_ASF_KALYPS.Items.Item(index).SubItems(4).Text)))
                    Dim ntkalypsh_key As Short = Convert.ToInt16(CDec(Trim(lvw_CAR_ASF_KALYPS.Items.Item(index).Text)))
                    ' Paket_Kalyps_Autkef decides, from the package type and the coverage key,
                    ' whether this coverage's capital is locked within the package.
                    If Paket_Kalyps_Autkef(pakettype, ntkalypsh_key) = True Then
                        lblStatus.Text = "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ Η ΑΛΛΑΓΗ ΚΕΦΑΛΑΙΟΥ ΣΤΗΝ ΣΥΓΚΕΡΙΜΕΝΗ ΚΑΛΥΨΗ !" : Exit Sub
                    End If
                End If
            End If
        End If
        '------------------------------------------------------------------------
        Dim KalKod As Short = Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items.Item(index).Text))
        Dim PERKAL As String = "" : Dim KODIKOSKEFALAIOY As String : Dim KODKAL As Long : Dim KEFALAIO_ORIO As Long : Dim KEFALAIO As Long
        Dim KATKAL As String = "" : Dim AXRHSTA As Decimal = 0.0# : Dim TIMASFTIK As Decimal = 0.0# : Dim NTKEFALAIO As Decimal = 0.0#
        Dim NTDIARKEIA As String = "" : Dim ETEKSAGP As Decimal = 0.0# : Dim POSOSTOSKENEXEGGVER As Decimal = 0.0# : Dim NTDIAEXEGGV As Decimal = 0.0#
        Dim ETEXEGGV As String = "" : Dim NTDIANAKEX As Decimal = 0.0# : Dim NTDIANAKEXHM As Decimal = 0.0# : Dim POSOSTOKALYPT As Decimal = 0.0#
        Dim PERANAKEX As String = "" : Dim TOKOSANAKEX As Decimal = 0.0# : Dim TIMTOKANAKEX As Decimal = 0.0# : Dim ELACHISTH As Decimal = 0.0#
        Dim ORGANISMOS As Short = 0 : Dim KODORGAN As Short = 0 : Dim ORGANISMOS_DESCR As String = ""
        Dim TIMKEF As Boolean = False : Dim ELAXRHSH As Boolean = False
        Dim ELA As Decimal = 0.0# : Dim SXETIKO As Decimal = 0.0# : Dim TOKOS As Decimal = 0.0# : Dim POSOSTO_APAIT As Decimal = 0.0# : Dim NOMISMA As String = ""
        Dim M_OMIL_ELA As Boolean = False : Dim M_OMIL_POSOSTA As Boolean = False
        Dim M_ETEKSAGP As Boolean = False : Dim M_POSOST_KALYP As Boolean = False
        Dim METABL_IDIA_EXTENSION As Short = 0 : Dim MEMIKR_KALY As Boolean = False : Dim MONTO_EXTENSION As Short = 0
        Dim MONTO_EKK As Boolean = False : Dim MONTO_EKK_M_II_KATHK As Boolean = False : Dim MONTO_EKK_I_KATHG As Boolean = False
        Dim PROGRAM_EXTENSION_ANANEWSH As Boolean = False : Dim AUT_ANANEWSH As Boolean = False : Dim AUT_EPANEKDOSH As Boolean = False
        Dim FLG_FIXED_VALUES As Boolean = False : Dim FLG_MIN_VALUES As Boolean = False : Dim FLG_MAX_VALUES As Boolean = False
        Dim FLG_SAA As Boolean = False : Dim FLG_SEA As Boolean = False : Dim FLG_SALE_OUT As Boolean = False
        Dim KODIKOS_PARTIDA As Long = 0 : Dim WARRANTY_VALUE As Decimal = 0.0# : Dim VALUE_GUARANTEE As Decimal = 0.0#
        Dim WARRANTY_TYPE As Boolean = False : Dim USER_WARRANTY_TYPE As Short = 0
        '---------------------------------------------------
        DECODE_EKDOSH.Find_Kalypsh_Details(KalKod, PERKAL, KODIKOSKEFALAIOY, KODKAL, KEFALAIO_ORIO, KEFALAIO, _
                                           KATKAL, AXRHSTA, TIMASFTIK, NTKEFALAIO, NTDIARKEIA, _
                                           ETEKSAGP, POSOSTOSKENEXEGGVER, NTDIAEXEGGV, ETEXEGGV, NTDIANAKEX, _
                                           NTDIANAKEXHM, POSOSTOKALYPT, PERANAKEX, TOKOSANAKEX, TIMTOKANAKEX, ELACHISTH, _
                                           ORGANISMOS, KODORGAN, ORGANISMOS_DESCR, TIMKEF, ELAXRHSH, _
                                           ELA, SXETIKO, TOKOS, POSOSTO_APAIT, NOMISMA, _
                                           M_OMIL_ELA, M_OMIL_POSOSTA, M_ETEKSAGP, M_POSOST_KALYP, _
                                           METABL_IDIA_EXTENSION, MEMIKR_KALY, MONTO_EXTENSION, _
                                           MONTO_EKK, MONTO_EKK_M_II_KATHK, MONTO_EKK_I_KATHG, _
                                           PROGRAM_EXTENSION_ANANEWSH, AUT_ANANEWSH, AUT_EPANEKDOSH, _
                                           FLG_FIXED_VALUES, FLG_MIN_VALUES, FLG_MAX_VALUES, FLG_SAA, FLG_SEA, FLG_SALE_OUT, _
                                           KODIKOS_PARTIDA, WARRANTY_VALUE, VALUE_GUARANTEE, WARRANTY_TYPE, USER_WARRANTY_TYPE)
        '-----------------------------------------------------
        If KODIKOSKEFALAIOY = "1" Or KODIKOSKEFALAIOY = "3" Then ChangeKalypsMeKef = True
        '----------------------------------------------------------------------------------------------------------------------------------------
        If ChangeKalypsMeKef = True Then
            ' Coverages with capital code "1" or "3" cannot change capital while the capital box
            ' is zero. No tick is undone here, so a status message is enough.
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                lblStatus.Text = "Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!" : txt_CAR_ASF_KEFAL.Focus() : Exit Sub

            End If
        End If
        '----------------------------------------------------------------------------------------------------------------------------------------
        Dim ValidKefal As Long = 0
        ' Uses ValidateChangeASF_KEF rather than the tick-time validator; on failure the row's
        ' capital is left unchanged.
        If Not ValidateChangeASF_KEF(KEFALAIO, KODKAL, KEFALAIO_ORIO, ValidKefal) Then
            txt_CAR_ASF_KEFAL.Focus() : Exit Sub
        End If
        ' Only column 2 of the chosen row changes; Calculate_Asf is left to apply the new capital
        ' to the totals.
        lvw_CAR_ASF_KALYPS.Items(index).SubItems(2).Text = number_format(ValidKefal, 0, 10, 1)
        If chk_AUT_CALC.Checked Then Calculate_Asf()
        '----------------------------------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Ticking the box applies the first package in the list; unticking it strips package rows and
    ''' restores the use's own coverages.
    ''' </summary>
    Private Sub chk_CAR_ASF_PAKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_CAR_ASF_PAKET.Click
        lblStatus.Text = ""
        If chk_CAR_ASF_PAKET.Checked = True Then
            ' A package needs insured capital, so the tick is taken back while the capital box is
            ' zero.
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                lblStatus.Text = "Παρακαλώ Εισάγεται το Ασφαλιζόμενο Κεφάλαιο για τις Καλύψεις του Πακέτου!"
                chk_CAR_ASF_PAKET.Checked = False : txt_CAR_ASF_KEFAL.Focus() : Exit Sub
            End If
            cmb_CAR_ASF_PAKET_KEY.Visible = True
            If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
                ' Selects the first package and then calls the package loader directly, so the
                ' package is applied even when the index was already zero.
                cmb_CAR_ASF_PAKET_KEY.SelectedIndex = 0
                cmb_CAR_ASF_PAKETO_SelectedIndexChanged(sender, e)
            End If
            If chk_AUT_CALC.Checked Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        Else
            ' The rows are reset by hand because the checkbox, not the list, has focus, so the
            ' ItemCheck handler returns early for the Checked changes made here.
            cmb_CAR_ASF_PAKET_KEY.Visible = False
            Dim count As Short
            For count = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                ' Same package-row test as in ItemCheck: a trimmed column 4 that is non-blank and
                ' not "0".
                If Trim(lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(4).Text) <> "" And Trim(lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(4).Text) <> "0" Then
                    lvw_CAR_ASF_KALYPS.Items.Item(count).Checked = False
                    lvw_CAR_ASF_KALYPS.Items.Item(count).ForeColor = Color.Red
                    ' Unlike the reset in ItemCheck, this path clears the capital column directly,
                    ' since no nested handler does it.
                    lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(2).Text = ""
                    lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(3).Text = number_format(0.0#, 2, 7, 1)
                    lvw_CAR_ASF_KALYPS.Items.Item(count).SubItems(4).Text = ""
                    ' Tag "2" lets these rows survive the use rebuild that follows.
                    lvw_CAR_ASF_KALYPS.Items.Item(count).Tag = "2"
                End If
            Next
            ' Rebuilding the use's rows brings back coverages the package had displaced. The
            ' package box is already clear, so the rebuild does not reapply the package.
            cmb_CAR_ASF_OXHM_XRHSH_SelectedIndexChanged(sender, e)
            ' Runs even with automatic calculation off, so the list order is restored after the
            ' rebuild.
            Arrange_Kalypseis()
            If chk_AUT_CALC.Checked Then Calculate_Asf()
        End If

    End Sub

End Class
