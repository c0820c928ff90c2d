' Supports the customer, driver and coverage parts of frm_PROTASH_NEW. It checks the birth and
' licence dates typed into the form, and it fills or clears the customer fields from the PELCIF
' table by customer number over connPROTAS. It builds the coverage list view lvw_CAR_ASF_KALYPS
' from the KALYPSEIS table over connSERVER. That list holds either the coverages for the selected
' XRH key, minus those listed in BASXRHB, or a chosen package's coverages plus its optional ones
' for that key. Eliminate_Duplicate_Kalypseis uses the shared DuplKalInList array, filled through
' SetDuplKal_ArrayElement, to remove repeated coverage codes from the list. LoadVisualEffect
' applies the common visual style and colours to the form's controls.
Imports System.Convert
Imports PRITARA.PRITARA_MODULE
Imports PRITARA.OXHMA_FUNCTIONS
Imports PRITARA.KALYPSEIS_FUNCTIONS
Imports PRITARA.DECODE_EKDOSH
Imports PRITARA.RELOAD_FORM
Imports PRITARA.NUMERIC_FUNCTIONS
Imports PRITARA.DATE_FUNCTIONS
Imports PRITARA.STRING_FUNCTIONS

Imports PRITARA.PRIVATE_VARIABLES
Imports PRITARA.DECODE_CORPORATE_TABLES

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lblStatus is cleared first so an earlier message does not linger. When the text converted by
    ''' CTOS is eight zeros, the field is accepted without any date check. Any other value must pass
    ''' check_date; otherwise a message is put in lblStatus and False is returned.
    ''' </summary>
    Private Function validate_HMGEN() As Boolean
        lblStatus.Text = ""
        If CTOS(txt_PEL_HMGEN.MyText) = "00000000" Then
            Return True
        ElseIf Not check_date(txt_PEL_HMGEN.MyText) Then
            lblStatus.Text = "Μη έγκυρη ημερομηνία γεννήσεως"
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The result of validate_HM_ADEIAS is discarded and e.Cancel is not set. An invalid date
    ''' therefore only shows a message in lblStatus, and focus can still leave the field.
    ''' </summary>
    Private Sub txt_PEL_HM_ADEIAS_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_HM_ADEIAS.Validating
        validate_HM_ADEIAS()
    End Sub

    ''' <summary>
    ''' Accepts the eight-zero value first, then checks that the licence date is itself a valid
    ''' date, then compares it with the birth date: a Date_Diff of birth date and licence date below
    ''' 16 is rejected. The birth date field is read as it stands, without running validate_HMGEN
    ''' again.
    ''' </summary>
    Private Function validate_HM_ADEIAS() As Boolean
        lblStatus.Text = ""

        If CTOS(txt_PEL_HM_ADEIAS.MyText) = "00000000" Then
            Return True
        ElseIf Not check_date(txt_PEL_HM_ADEIAS.MyText) Then
            lblStatus.Text = "Μη έγκυρη Ημερομηνία Αδείας"
            Return False
        ElseIf Date_Diff(CTOS(txt_PEL_HMGEN.MyText), CTOS(txt_PEL_HM_ADEIAS.MyText)) < 16 Then
            lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Looks up one customer row in PELCIF by the number in txt_PEL_CIF and copies its columns into
    ''' the customer and driver controls. The number goes through CDec, so text that is not numeric
    ''' raises an error before the query runs. When no row matches, init_PEL_ODHG_details clears the
    ''' fields and the customer number stays as typed.
    ''' </summary>
    Private Sub load_PEL_details()

        Dim RsPel As New ADODB.Recordset

        Dim tmpODO_ONOM As String

        With RsPel
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' TOP 1 with a page size of 1 reads at most the first matching row.
            .Open("SELECT TOP 1 * FROM PELCIF                               " & _
                  "WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " ")

            If .EOF Then
                Call init_PEL_ODHG_details()
                .Close()
                Exit Sub
            End If

            txt_PEL_CIF.MyText = .Fields("PEL_CIF").Value
            txt_PEL_EPON.MyText = .Fields("PEL_EPON").Value
            txt_PEL_ONOM.MyText = .Fields("PEL_ONOM").Value
            txt_PEL_PATRON.MyText = .Fields("PEL_PATRON").Value
            txt_PEL_ODOS.MyText = .Fields("PEL_ODOS").Value
            txt_PEL_ODARI.MyText = .Fields("PEL_ODARI").Value
            txt_PEL_POLIS.MyText = .Fields("PEL_POLIS").Value
            txt_PEL_PERIOX.MyText = .Fields("PEL_PERIOX").Value
            txt_PEL_TAXKO.MyText = .Fields("PEL_TAXKO").Value
            txt_PEL_AFM.MyText = .Fields("PEL_AFM").Value
            txt_PEL_ADT.MyText = .Fields("PEL_ADT").Value
            txt_PEL_DOY_ONOM.MyText = .Fields("PEL_DOY_ONOM").Value
            txt_PEL_CODEPAG.MyText = .Fields("PEL_CODEPAG").Value
            ' The occupation code is read again as an Integer so get_epage_perigr can look up its
            ' description. That description comes back in tmpODO_ONOM and is shown in
            ' lbl_EPAGE_PERIGR; the tmpPerigMEFO argument passed with it is not used here.
            Dim CodeEpag As Integer = .Fields("PEL_CODEPAG").Value
            Dim tmpPerigMEFO As Short = 0
            Call get_epage_perigr(CodeEpag, tmpODO_ONOM, tmpPerigMEFO)
            lbl_EPAGE_PERIGR.Text = tmpODO_ONOM
            txt_PEL_THLEF.MyText = .Fields("PEL_THLEF").Value
            txt_PEL_FAX.MyText = .Fields("PEL_FAX").Value
            txt_PEL_MOBILE.MyText = .Fields("PEL_MOBILE").Value
            ' Stored dates are passed through STOC for display, the same way init_PEL_ODHG_details
            ' uses STOC("00000000") for the cleared state.
            txt_PEL_HMGEN.MyText = STOC(.Fields("PEL_HMGEN").Value)
            ' The stored codes are used directly as combo indexes. Each combo's item order must
            ' therefore match the codes kept in PELCIF, and a code beyond the item count raises an
            ' error.
            cmb_PEL_OIK_KATAST.SelectedIndex = .Fields("PEL_OIK_KATAST").Value
            cmb_PEL_CODE_TEKN.SelectedIndex = .Fields("PEL_CODE_TEKN").Value
            cmb_PEL_FYLO.SelectedIndex = .Fields("PEL_FYLO").Value
            txt_PEL_HM_ADEIAS.MyText = STOC(.Fields("PEL_HM_ADEIAS").Value)
            txt_PEL_ARI_DIPLOM.MyText = .Fields("PEL_ARI_DIPLOM").Value
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Resets every customer field except txt_PEL_CIF. Dates are set to the eight-zero value that
    ''' validate_HMGEN and validate_HM_ADEIAS accept, and each combo is set to its first item.
    ''' </summary>
    Private Sub init_PEL_ODHG_details()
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
        txt_PEL_HMGEN.MyText = STOC("00000000")
        cmb_PEL_OIK_KATAST.SelectedIndex = 0
        cmb_PEL_CODE_TEKN.SelectedIndex = 0
        cmb_PEL_FYLO.SelectedIndex = 0
        txt_PEL_HM_ADEIAS.MyText = STOC("00000000")
        txt_PEL_ARI_DIPLOM.MyText = ""
    End Sub

    ''' <summary>
    ''' Removes repeated coverage codes from lvw_CAR_ASF_KALYPS so each code appears once, with its
    ''' first row kept. Every row is first counted per code in DuplKalInList. Then, for any code
    ''' counted more than once, rows are removed from the end of the list.
    ''' </summary>
    Private Sub Eliminate_Duplicate_Kalypseis()

        Erase DuplKalInList
        Dim iLoopCn1, iLoopCn2 As Short
        Dim Ischeck1 As Boolean
        Dim SkaKey As Short
        Dim position As Short

        'ΕΛΕΓΧΟΣ ΓΙΑ ΔΙΠΛΟΥΣ ΚΑΛΥΨΕΙΣ ΚΑΙ ΑΦΑΙΡΕΣΗ ΤΟΥΣ ΑΠΟ ΤΗΝ ΛΙΣΤΑ ΤΩΝ ΚΑΛΥΨΕΩΝ
        For iLoopCn1 = 0 To CShort(lvw_CAR_ASF_KALYPS.Items.Count - 1)

            ' The item text must be numeric and fit in a Short, otherwise the conversion raises an
            ' error.
            SkaKey = Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items(iLoopCn1).Text.Trim()))
            position = iLoopCn1
            Ischeck1 = CBool(lvw_CAR_ASF_KALYPS.Items(iLoopCn1).Checked)

            Call SetDuplKal_ArrayElement(SkaKey, position, Ischeck1)

        Next

        ' Example: rows with codes 5, 7, 5, 5 give code 5 a count of 3. The first pass lowers it
        ' to 2 and removes row 3, and the next pass lowers it to 1 and removes row 2. The third
        ' pass finds no count above 1 and exits, leaving 5, 7.
        Do

            ' If the list view had no rows, nothing was added after Erase and the array is still
            ' Nothing, so there is nothing to remove.
            If IsNothing(DuplKalInList) Then
                Exit Sub
            End If

            For iLoopCn2 = 0 To UBound(DuplKalInList)

                If DuplKalInList(iLoopCn2).Kal_Count > 1 Then
                    ' The count drops by one per removal, so a key keeps losing rows until only
                    ' one is left, and the jump restarts the scan from the first entry; a full
                    ' pass with no count above 1 ends the loop.
                    DuplKalInList(iLoopCn2).Kal_Count = DuplKalInList(iLoopCn2).Kal_Count - 1
                    ' Each removal shifts later items up by one, so the last item holding this key
                    ' is found again by searching the list from the end, which gives its current
                    ' index.
                    lvw_CAR_ASF_KALYPS.Items.RemoveAt(Last_Kal_Index(DuplKalInList(iLoopCn2).Kal_Key))
                    GoTo EnableLoop
                End If

            Next
            Exit Do
EnableLoop:
        Loop

    End Sub

    ''' <summary>
    ''' Scans upward from the bottom of the list for the last row whose numeric text equals SkaKey
    ''' and returns that row's current index. Returns -1 when no row holds the code.
    ''' </summary>
    Private Function Last_Kal_Index(ByVal SkaKey As Short) As Short
        Dim iLoop As Short
        For iLoop = CShort(lvw_CAR_ASF_KALYPS.Items.Count - 1) To 0 Step -1
            If Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items(iLoop).Text.Trim())) = SkaKey Then
                Return iLoop
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Finds the DuplKalInList entry for SkaKey by a linear search, or appends a zeroed entry,
    ''' creating the array when it is Nothing. It then stores the key, adds one to the count and
    ''' records the list position and checked state of the latest row seen. The ByRef arguments are
    ''' only read. Example: calls for codes 5, 7, 5 leave two entries, code 5 with count 2 and
    ''' position 2, and code 7 with count 1.
    ''' </summary>
    Private Sub SetDuplKal_ArrayElement(ByRef SkaKey As Short, ByRef ListPosition As Short, ByRef IsChecked As Boolean)

        Dim iLoopCn1, DuplArrayPosition As Short

        If DuplKalInList Is Nothing Then
            DuplArrayPosition = 0
            ReDim Preserve DuplKalInList(DuplArrayPosition)
            DuplKalInList(DuplArrayPosition).Kal_Key = 0
            DuplKalInList(DuplArrayPosition).Kal_Position = 0
            DuplKalInList(DuplArrayPosition).Kal_Count = 0
            DuplKalInList(DuplArrayPosition).Kal_Checked = False

        Else
            For iLoopCn1 = 0 To UBound(DuplKalInList)
                If DuplKalInList(iLoopCn1).Kal_Key = SkaKey Then
                    DuplArrayPosition = iLoopCn1
                    ' Jumping past the append branch stops an existing code from getting a second
                    ' entry, so its count keeps growing instead.
                    GoTo EnableLoop
                End If
            Next
            DuplArrayPosition = UBound(DuplKalInList) + 1
            ReDim Preserve DuplKalInList(DuplArrayPosition)
            DuplKalInList(DuplArrayPosition).Kal_Key = 0
            DuplKalInList(DuplArrayPosition).Kal_Position = 0
            DuplKalInList(DuplArrayPosition).Kal_Count = 0
            DuplKalInList(DuplArrayPosition).Kal_Checked = False

        End If

EnableLoop:
        DuplKalInList(DuplArrayPosition).Kal_Key = SkaKey
        DuplKalInList(DuplArrayPosition).Kal_Position = ListPosition
        DuplKalInList(DuplArrayPosition).Kal_Count = CShort(DuplKalInList(DuplArrayPosition).Kal_Count + 1)
        DuplKalInList(DuplArrayPosition).Kal_Checked = IsChecked

    End Sub

    ''' <summary>
    ''' Fills the coverage list for the XRH key selected in cmb_CAR_ASF_XRH_KEY, read from
    ''' characters 101 to 110 of the combo item text. Find_Xrhsh_Details is called to fill
    ''' tmpBASXRH. Each coverage with SKA_ADRAN other than 1 is then listed, unless
    ''' Kalypsh_In_BasxrhB_Prot finds it in BASXRHB under that value.
    ''' </summary>
    Private Sub Load_KalypseisFromXrhsh()

        Dim RsLoadKal As New ADODB.Recordset
        Dim tmpBASXRH As Short
        Dim SXR_XRON As Short = Convert.ToInt16(CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10))))

        Call DECODE_EKDOSH.Find_Xrhsh_Details(SXR_XRON, "", Nothing, "", tmpBASXRH, "", "", Nothing, Nothing, Nothing, Nothing)

        With RsLoadKal
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT SKA_KALYPS,SKA_PERIG FROM   KALYPSEIS            " &
                  "WHERE  SKA_ADRAN <> 1       " &
                  "ORDER BY SKA_KALYPS ASC     ")

            ' The list is cleared before the loop, so earlier rows are replaced rather than
            ' merged.
            lvw_CAR_ASF_KALYPS.Items.Clear()
            Do Until .EOF

                ' This costs one extra query per coverage row. The GoTo skips adding the row but
                ' still reaches MoveNext, so the loop keeps advancing.
                If Kalypsh_In_BasxrhB_Prot(tmpBASXRH, .Fields("SKA_KALYPS").Value) Then
                    GoTo NEXTKALYPS
                End If

                ' Each row gets the code as its text and four sub-items: the description, a blank,
                ' a zero formatted by number_format, and a blank. It is also left unchecked,
                ' coloured black and tagged "1", the same layout Load_KalypPackXrhOptional builds.
                lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(.Fields("SKA_KALYPS").Value)))
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Black
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Fields("SKA_PERIG").Value)
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"

NEXTKALYPS:

                .MoveNext()

            Loop

            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Reports whether BASXRHB has a row for the given key and coverage code. TOP 1 limits the read
    ''' to a single row.
    ''' </summary>
    Private Function Kalypsh_In_BasxrhB_Prot(ByVal tmpBASXRH As Short, ByVal Kal_Kalyps As Short) As Boolean

        Dim tmpRs As New ADODB.Recordset

        With tmpRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 * FROM BASXRHB                 " &
                  "WHERE  BASXRHB_KEY    = " & tmpBASXRH & "  " &
                  "AND    BASXRHB_KALYPS = " & Kal_Kalyps & "  ")

            If .EOF Then
                Kalypsh_In_BasxrhB_Prot = False
                .Close()
                Exit Function
            End If

            Kalypsh_In_BasxrhB_Prot = True

            .Close()

        End With

    End Function

    ''' <summary>
    ''' PCODE is taken from characters 76 to 80 of the package combo item when the package box is
    ''' checked and an item is selected. Otherwise it stays 0 and the list is simply cleared. The
    ''' XRH key is read from its combo the same way as in Load_KalypseisFromXrhsh.
    ''' </summary>
    Private Sub Load_KalypPackXrhOptional()

        Dim RsLoadKalPaketoXrhOptKalyps As New ADODB.Recordset
        Dim PCODE As Short
        Dim XRHCODE As Short = Convert.ToInt16(CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10))))

        PCODE = 0
        If chk_CAR_ASF_PAKET.Checked = True And cmb_CAR_ASF_PAKET_KEY.SelectedIndex >= 0 Then
            PCODE = Convert.ToInt16(CDec(Trim(Mid(CStr(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex)), 76, 5))))
        End If

        If PCODE = 0 Then
            lvw_CAR_ASF_KALYPS.Items.Clear()
            Exit Sub
        End If

        With RsLoadKalPaketoXrhOptKalyps
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' UNION joins the package's own coverages from PAKETAB with the optional coverages for
            ' this package and XRH key, dropping identical rows. ORDER BY sorts the combined
            ' result by coverage code.
            .Open("SELECT SKA_KALYPS,SKA_PERIG FROM   KALYPSEIS            " &
                  "WHERE  SKA_ADRAN <> 1       " &
                  "AND    SKA_KALYPS IN (SELECT SPAB_KALYPS FROM PAKETAB WHERE SPAB_PAKET = " & PCODE & " ) " &
                  "UNION                       " &
                  "SELECT SKA_KALYPS,SKA_PERIG FROM   KALYPSEIS            " &
                  "WHERE  SKA_ADRAN <> 1       " &
                  "AND    SKA_KALYPS IN (SELECT SKA_KALYPS  FROM KALYPS_PACKAGE_XRH_OPTIONAL " &
                                        "WHERE  SKA_PAKET = " & PCODE & " " &
                                        "AND SKA_XRH     = " & XRHCODE & ") " &
                  "ORDER BY SKA_KALYPS ASC     ")

            ' With no matching coverages, the recordset is closed first and Load_Kalypseis is
            ' called instead. This method does not clear the list on that path.
            If .EOF Then
                .Close()
                Call Load_Kalypseis()
                Exit Sub
            End If

            ' The list is cleared only once the result is known to have rows.
            lvw_CAR_ASF_KALYPS.Items.Clear()
            Do Until .EOF

                lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(.Fields("SKA_KALYPS").Value)))
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Black
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Fields("SKA_PERIG").Value)
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"

                .MoveNext()

            Loop

            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Gives the tab, toolbar and command controls the shared ArrangedVS style and sets the CL fore
    ''' colour on frames and labels. The form, its frames and its labels are painted with
    ''' TabMaster's tab area background colour. Some labels receive only the fore colour and some
    ''' only the background.
    ''' </summary>
    Public Sub LoadVisualEffect()

        TabMaster.VisualStyle = ArrangedVS
        FENMEDORStandardToolBar.VisualStyle = ArrangedVS
        C1CommandHolder.VisualStyle = ArrangedVS
        cmdArrangeKalypseis.VisualStyle = ArrangedVS
        cmdASFKEF.VisualStyle = ArrangedVS
        cmdAnalytika.VisualStyle = ArrangedVS
        cmdSAVEPEL.VisualStyle = ArrangedVS
        cmdSAVESYMV.VisualStyle = ArrangedVS

        frmDIARKEIA.ForeColor = CL
        frmKALYPSEIS.ForeColor = CL
        frmSTOIXEIAOXHM.ForeColor = CL
        frm_EKPTOS.ForeColor = CL
        frm_EPIVAR.ForeColor = CL
        frm_ANAL.ForeColor = CL
        frmSYNERGA.ForeColor = CL
        frmPELATHS.ForeColor = CL
        lblPLHTH_KALYPS.ForeColor = CL
        lbl_CAR_ASF_PLHTH_KALYPS.ForeColor = CL
        lblKATHARA.ForeColor = CL
        lbl_CAR_ASF_OXHM_KATHARA.ForeColor = CL
        lblOLIKA.ForeColor = CL
        lbl_CAR_ASF_OXHM_OLIKA.ForeColor = CL
        chk_CAR_ASF_PAKET.ForeColor = CL
        lblASF_KEFAL.ForeColor = CL
        lblARITHPROSF.ForeColor = CL
        lblHmeromhnia.ForeColor = CL

        Me.BackColor = TabMaster.TabAreaBackColor
        frmDIARKEIA.BackColor = TabMaster.TabAreaBackColor
        frmKALYPSEIS.BackColor = TabMaster.TabAreaBackColor
        frmSTOIXEIAOXHM.BackColor = TabMaster.TabAreaBackColor
        frm_EKPTOS.BackColor = TabMaster.TabAreaBackColor
        frm_EPIVAR.BackColor = TabMaster.TabAreaBackColor
        frm_ANAL.BackColor = TabMaster.TabAreaBackColor
        frmSYNERGA.BackColor = TabMaster.TabAreaBackColor
        frmPELATHS.BackColor = TabMaster.TabAreaBackColor
        lblPLHTH_KALYPS.BackColor = TabMaster.TabAreaBackColor
        lblKATHARA.BackColor = TabMaster.TabAreaBackColor
        lblOLIKA.BackColor = TabMaster.TabAreaBackColor
        chk_CAR_ASF_PAKET.BackColor = TabMaster.TabAreaBackColor
        lblASF_KEFAL.BackColor = TabMaster.TabAreaBackColor
        lblARITHPROSF.BackColor = TabMaster.TabAreaBackColor
        lblHmeromhnia.BackColor = TabMaster.TabAreaBackColor
        lbl_HMADEIAS.BackColor = TabMaster.TabAreaBackColor
        lbl_HMGENN.BackColor = TabMaster.TabAreaBackColor

    End Sub

End Class
