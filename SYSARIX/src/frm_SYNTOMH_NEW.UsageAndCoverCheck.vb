' Keeps the form's coverage list (lvw_CAR_ASF_KALYPS) and the lvw_CAR_ASF_EPIVAR list in step with
' the user's choices. Load_Xrhseis and Load_Paketa fill two combos from the database, with each
' entry ending in a key at a fixed position that a selection handler later cuts back out, and
' Load_Metav_Dikeo offers an integer range set by LicParameters. Choosing a usage swaps in that
' usage's coverages and tags every row by where it came from, then sorts, removes duplicates and
' recalculates. Ticking a coverage checks its capital first. The handlers share state only through
' row Tag values ("0", "1", "2"), the texts of columns 2 to 4 and the checkboxes chk_CAR_ASF_PAKET
' and chk_AUT_CALC.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds lvw_CAR_ASF_EPIVAR with every checked row first (green) and then every unchecked
    ''' row (red), each group ascending by code. For example, rows 5 (checked), 2 (unchecked) and 3
    ''' (checked) come back as 3, 5 in green, then 2 in red. With no rows, the ReDim to -1 gives
    ''' empty arrays and the list stays empty.
    ''' </summary>
    Private Sub Arrange_Epivarinseis()
        Dim Indx1 As Short
        Dim EpivInsArr() As Epiv_Rec
        Dim TmpArr() As Short
        ' The arrays are sized from the checked count and the unchecked count, so the two copy
        ' loops below fill them exactly.
        ReDim EpivInsArr(lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim TmpArr(lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        Dim Indx2 As Short
        Dim EpivMhInsArr() As Epiv_Rec
        Dim TmpArr2() As Short
        ReDim EpivMhInsArr(lvw_CAR_ASF_EPIVAR.Items.Count - lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim TmpArr2(lvw_CAR_ASF_EPIVAR.Items.Count - lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        Indx1 = 0
        For Indx2 = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(Indx2).Checked = True Then
                ' Row text is read as a decimal and then narrowed to Int16. TmpArr keeps the codes
                ' as separate sort keys for Array.Sort.
                TmpArr(Indx1) = Convert.ToInt16(CDec((lvw_CAR_ASF_EPIVAR.Items(Indx2).Text)))
                EpivInsArr(Indx1).Epiv_Code = Convert.ToInt16(CDec((lvw_CAR_ASF_EPIVAR.Items(Indx2).Text)))
                EpivInsArr(Indx1).Epiv_Perigr = lvw_CAR_ASF_EPIVAR.Items(Indx2).SubItems(1).Text
                EpivInsArr(Indx1).Epiv_Pososto = lvw_CAR_ASF_EPIVAR.Items(Indx2).SubItems(2).Text
                EpivInsArr(Indx1).Epiv_Poso = lvw_CAR_ASF_EPIVAR.Items(Indx2).SubItems(3).Text
                Indx1 = Indx1 + 1
            End If
        Next Indx2
        Indx1 = 0
        For Indx2 = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(Indx2).Checked = False Then
                TmpArr2(Indx1) = Convert.ToInt16(CDec((lvw_CAR_ASF_EPIVAR.Items(Indx2).Text)))
                EpivMhInsArr(Indx1).Epiv_Code = Convert.ToInt16(CDec((lvw_CAR_ASF_EPIVAR.Items(Indx2).Text)))
                EpivMhInsArr(Indx1).Epiv_Perigr = lvw_CAR_ASF_EPIVAR.Items(Indx2).SubItems(1).Text
                EpivMhInsArr(Indx1).Epiv_Pososto = lvw_CAR_ASF_EPIVAR.Items(Indx2).SubItems(2).Text
                EpivMhInsArr(Indx1).Epiv_Poso = lvw_CAR_ASF_EPIVAR.Items(Indx2).SubItems(3).Text
                Indx1 = Indx1 + 1
            End If
        Next Indx2
        ' The list is cleared only after both groups are copied out, because the copies are the
        ' only place the row data still lives.
        lvw_CAR_ASF_EPIVAR.Items.Clear()
        ' Array.Sort(keys, items) reorders the records by the same moves as their codes. That sort
        ' is not stable, so rows with equal codes may come back in either order.
        Array.Sort(TmpArr, EpivInsArr)
        Array.Sort(TmpArr2, EpivMhInsArr)
        For Indx2 = 0 To EpivInsArr.Length - 1
            lvw_CAR_ASF_EPIVAR.Items.Add(System.Convert.ToString(CInt(EpivInsArr(Indx2).Epiv_Code)))
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EpivInsArr(Indx2).Epiv_Perigr)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EpivInsArr(Indx2).Epiv_Pososto)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EpivInsArr(Indx2).Epiv_Poso)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = True
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = Color.Green
        Next Indx2
        For Indx2 = 0 To EpivMhInsArr.Length - 1
            lvw_CAR_ASF_EPIVAR.Items.Add(System.Convert.ToString(CInt(EpivMhInsArr(Indx2).Epiv_Code)))
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add((EpivMhInsArr(Indx2).Epiv_Perigr))
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EpivMhInsArr(Indx2).Epiv_Pososto)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EpivMhInsArr(Indx2).Epiv_Poso)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = False
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = Color.Red
        Next Indx2
    End Sub

    ''' <summary>
    ''' Fills cmb_CAR_ASF_XRH_KEY with one entry per XRHSEIS row in key order. The usage handler
    ''' reads the key back with Mid(text, 101, 10), so the 3-digit prefix, the dash and the 96-wide
    ''' description must take exactly 100 characters (3 + 1 + 96) for that read to land on the
    ''' trailing 10-digit key.
    ''' </summary>
    Private Sub Load_Xrhseis()
        'Φορτωση Δεδομενων ΞΡΗΣΕΩΝ
        Dim Rs_XRHS As New Recordset
        With Rs_XRHS
            ' Client-side, forward-only and read-only: the rows are read once, in order, and never
            ' written back.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT XRH_KEY,XRH_ANAL  FROM   XRHSEIS           ORDER BY XRH_KEY  ASC    ")
        End With
        cmb_CAR_ASF_XRH_KEY.Items.Clear()
        Do While Not Rs_XRHS.EOF
            cmb_CAR_ASF_XRH_KEY.Items.Add(NUMERIC_FUNCTIONS.STRZERO(Rs_XRHS.Fields("XRH_KEY").Value, 3, "") + "-" + _
            STRING_FUNCTIONS.str_size(Rs_XRHS.Fields("XRH_ANAL").Value, 96) + _
            NUMERIC_FUNCTIONS.STRZERO(Rs_XRHS.Fields("XRH_KEY").Value, 10, ""))
            Rs_XRHS.MoveNext()
        Loop
        ' The recordset is closed and released as soon as the combo is filled, so no cursor stays
        ' open on connSERVER.
        Rs_XRHS.Close()
        Rs_XRHS = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern as Load_Xrhseis for cmb_CAR_ASF_PAKET_KEY, leaving out rows whose SPA_ADRAN is
    ''' 1. Here the prefix takes 3 + 1 + 71 = 75 characters, so the 5-digit key starts at character
    ''' 76.
    ''' </summary>
    Private Sub Load_Paketa()
        Dim Rs_PAK As New Recordset
        With Rs_PAK
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT SPA_PAKET,SPA_PERIG FROM   PAKETAA             WHERE  SPA_ADRAN <> 1      ORDER BY SPA_PAKET  ASC    ")
        End With
        cmb_CAR_ASF_PAKET_KEY.Items.Clear()
        Do While Not Rs_PAK.EOF
            cmb_CAR_ASF_PAKET_KEY.Items.Add(NUMERIC_FUNCTIONS.STRZERO(Rs_PAK.Fields("SPA_PAKET").Value, 3, "") + "-" + _
            STRING_FUNCTIONS.str_size(Rs_PAK.Fields("SPA_PERIG").Value, 71) + _
            NUMERIC_FUNCTIONS.STRZERO(Rs_PAK.Fields("SPA_PAKET").Value, 5, ""))
            Rs_PAK.MoveNext()
        Loop
        Rs_PAK.Close()
        Rs_PAK = Nothing
    End Sub

    ''' <summary>
    ''' The label and combo start hidden and are shown only when the licence flag is on and the
    ''' range gave at least one item. If MIN_METAV_DIKEO is greater than MAX_METAV_DIKEO, nothing is
    ''' added and both stay hidden.
    ''' </summary>
    Private Sub Load_Metav_Dikeo()
        'Loads With Requested Continuos Values
        'from <MIN_METAV_DIKEO> to <MAX_METAV_DIKEO> - Only Integers
        Dim Indx As Int32
        'INIT
        lblMETAV_DIKEO.Visible = False
        cmbMETAV_DIKEO.Visible = False
        cmbMETAV_DIKEO.Items.Clear()
        If LicParameters.METAV_DIKEO Then
            ' Example: a minimum of 1, a maximum of 5 and AUT_METAV_DIKEO = 3 give items 1 to 5,
            ' and index 2 is selected. If no item equals the default, nothing is selected.
            For Indx = LicParameters.MIN_METAV_DIKEO To LicParameters.MAX_METAV_DIKEO
                cmbMETAV_DIKEO.Items.Add(Indx)
            Next
            If cmbMETAV_DIKEO.Items.Count > 0 Then
                'Default Selection
                For Indx = 0 To cmbMETAV_DIKEO.Items.Count - 1
                    If CDec(cmbMETAV_DIKEO.Items(Indx)) = LicParameters.AUT_METAV_DIKEO Then
                        cmbMETAV_DIKEO.SelectedIndex = Indx
                        Exit For
                    End If
                Next
                'SHOW
                lblMETAV_DIKEO.Visible = True
                cmbMETAV_DIKEO.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when a usage is chosen. It replaces the coverage rows that came from the previous usage
    ''' with those of the new one, re-tags the rows that remain, and then sorts, removes duplicates
    ''' and recalculates.
    ''' </summary>
    Private Sub cmb_CAR_ASF_OXHM_XRHSH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_XRH_KEY.SelectedIndexChanged
        Dim I_Xrhs_key As Short
        Dim Rs_CAR_ASF_XRHS As New ADODB.Recordset
        ' Characters 101 to 110 of the entry hold the trailing key that Load_Xrhseis wrote after
        ' the 100-character visible part.
        I_Xrhs_key = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
        'Vres metablites Xrhshs
        Dim XrhsKy As Short = I_Xrhs_key
        Dim XrhsAn As String = ""
        Dim Ay_IntDoc As Short = 0
        Dim Ay_Paket As String = ""
        Dim Sy_Age As Short
        Dim Ti_Xrhs As String
        Dim DatePrF As String = ""
        Dim PrampH_Paket As Decimal = 0
        Dim Sy_Megethous As Short = 0
        Dim Sy_Fyl As Short = 0
        Dim IsXaraktirizomenushXrhsh As Boolean = False
        ' Of all the values this call fills, the rest of the method uses only Sy_Age, which
        ' selects the BASXRHA/BASXRHB rows below.
        DECODE_EKDOSH.Find_Xrhsh_Details(XrhsKy, XrhsAn, Ay_IntDoc, Ay_Paket, Sy_Age, Ti_Xrhs, DatePrF, PrampH_Paket, Sy_Megethous, Sy_Fyl, IsXaraktirizomenushXrhsh)

        With Rs_CAR_ASF_XRHS
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM BASXRHA, BASXRHB         WHERE BASXRHA_KEY = BASXRHB_KEY        AND   BASXRHA_KEY = " & Sy_Age & "  ")
        End With
        ' If oy recordset ids einai adeio tote mhn sunexizeis tin allagh paketou
        If Rs_CAR_ASF_XRHS.EOF Then
            Rs_CAR_ASF_XRHS.Close()
            Exit Sub
        End If
        Dim I As Short
        ' Rows with Tag "0" were added by an earlier run of this handler, so they are dropped here
        ' and a new usage replaces them instead of adding to them.
        If My_ASFYSAE <> 1029 Then
            ' After RemoveAt the later rows shift down one index. Continue Do therefore restarts
            ' the scan at row 0, and Exit Do runs only after a full pass finds no Tag "0" row.
            Do
                For I = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If Trim(lvw_CAR_ASF_KALYPS.Items(I).Tag) = "0" Then
                        lvw_CAR_ASF_KALYPS.Items.RemoveAt(I)
                        Continue Do
                    End If
                Next I
                Exit Do
            Loop

        End If
        ' For My_ASFYSAE = 1029 the tag-based removal above is skipped, and
        ' Load_KalypseisFromXrhsh is called instead.
        If My_ASFYSAE = 1029 Then
            Load_KalypseisFromXrhsh()
        End If
        For I = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            'Ena' Safety Reset Se Opoiadhpote Periptosh 
            lvw_CAR_ASF_KALYPS.Items(I).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
            ' Surviving rows are tagged "2" when column 4 is empty and "1" otherwise. A single
            ' space (" "), which the ItemCheck handler writes on uncheck, counts as not empty
            ' here, so such a row gets "1".
            If lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text <> "" Then
                lvw_CAR_ASF_KALYPS.Items(I).Tag = "1"
            Else
                lvw_CAR_ASF_KALYPS.Items(I).Tag = "2"
            End If
        Next I

        'CHANGE xrhshs ==> Exariths kalyp
        Do While Not Rs_CAR_ASF_XRHS.EOF
            'Vres metablites Kalyvshs
            Dim XrhsKalypsh As Short

            ' Each BASXRHB_KALYPS code becomes one new row.
            XrhsKalypsh = Rs_CAR_ASF_XRHS.Fields("BASXRHB_KALYPS").Value
            Dim KalypsAN As String
            Dim AsfQty As Decimal
            Dim KalypsTY As String = ""
            Dim KalypsDT As Long = 0
            Dim KalypsKF As Long = 0
            Dim Ay_ApoKf As Long = AsfQty
            Dim AsfAtima As String = ""
            Dim Ay_Tm As Decimal = 0
            Dim Ay_Asf_Pc As Decimal = 0
            Dim PerMeta As Decimal = 0
            Dim KalypsOt As String = ""
            Dim OtAsf As Decimal = 0
            Dim OTPsy As Decimal = 0
            Dim OTMeta As Decimal = 0
            Dim KalypsEpDl As String = ""
            Dim EPDLasf As Decimal = 0
            Dim EpDlPsy As Decimal = 0
            Dim EpDlMet As Decimal = 0
            Dim KalypsAlt As String = ""
            Dim AltAsf As Decimal = 0
            Dim AltPsy As Decimal = 0
            Dim AltMet As Decimal = 0
            Dim Ay_BasMer As Short = 0
            Dim Ay_Imerol As Short = 0
            Dim Ay_Diagn As String = ""
            Dim IsMikto As Boolean = False
            Dim NoInt As Boolean = False
            Dim OtXmet As Decimal = 0
            Dim EpDlXmet As Decimal = 0
            Dim AltXmet As Decimal = 0
            Dim SumXmet As Decimal = 0
            Dim BufEpDlEKfr As String = ""
            Dim IsPerMetaSub As Boolean = False
            Dim IsOtMetaSub As Boolean = False
            Dim IsEpDlMetaSub As Boolean = False
            Dim IsSxedCHKd As Boolean = False
            Dim Ay_SumBalKind As Short = 0
            Dim IsOtPsyOnly As Boolean = False
            Dim EpikYpxrwsh As Short = 0
            Dim OtIsV09 As Boolean = False
            Dim EpDlIsV09 As Boolean = False
            Dim AltIsV09 As Boolean = False
            Dim IsOtSxedDATAkalyp As Boolean = False
            Dim EpDlIsSxedDatakalyp As Boolean = False
            Dim AltIsSxedDatakalyp As Boolean = False
            Dim IsOtPremSxVal As Boolean = False
            Dim IsEpDlPremSxVal As Boolean = False
            Dim IsAltPremSxVal As Boolean = False
            Dim IsOtExtraFlag As Boolean = False
            Dim IsEpDlExtraFlag As Boolean = False
            Dim IsAltExtraFlag As Boolean = False
            Dim OtSxetCode_num As Long = 0
            Dim OtValue As Decimal = 0
            Dim EpDlValue As Decimal = 0
            Dim IsAutPremOt As Boolean = False
            Dim Ay_TmFixed As Short = 0
            DECODE_EKDOSH.Find_Kalypsh_Details(XrhsKalypsh, KalypsAN, KalypsTY, KalypsDT, KalypsKF, Ay_ApoKf, AsfAtima, Ay_Tm, Ay_Asf_Pc, PerMeta, KalypsOt, OtAsf, OTPsy, OTMeta, KalypsEpDl, EPDLasf, EpDlPsy, EpDlMet, _
            KalypsAlt, AltAsf, AltPsy, AltMet, Ay_BasMer, Ay_Imerol, Ay_Diagn, IsMikto, NoInt, OtXmet, EpDlXmet, AltXmet, SumXmet, BufEpDlEKfr, _
            IsPerMetaSub, IsOtMetaSub, IsEpDlMetaSub, IsSxedCHKd, Ay_SumBalKind, IsOtPsyOnly, EpikYpxrwsh, OtIsV09, EpDlIsV09, AltIsV09, IsOtSxedDATAkalyp, EpDlIsSxedDatakalyp, AltIsSxedDatakalyp, _
            IsOtPremSxVal, IsEpDlPremSxVal, IsAltPremSxVal, IsOtExtraFlag, IsEpDlExtraFlag, IsAltExtraFlag, OtSxetCode_num, OtValue, EpDlValue, IsAutPremOt, Ay_TmFixed)
            ' Column 2 of the new row shows the value Ay_ApoKf holds after the
            ' Find_Kalypsh_Details call.
            AsfQty = Ay_ApoKf
            lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(Rs_CAR_ASF_XRHS.Fields("BASXRHB_KALYPS").Value)))
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = True
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Green
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalypsAN)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(AsfQty, 0, 10, 1))
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1))
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
            ' Tag "0" marks this row as coming from the usage, so the next usage change removes it
            ' in the loop above.
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "0"

            Rs_CAR_ASF_XRHS.MoveNext()
        Loop
        ' When a package is ticked, the package handler runs again so that it applies to the list
        ' as it now stands.
        If chk_CAR_ASF_PAKET.Checked = True Then
            cmb_CAR_ASF_PAKETO_SelectedIndexChanged(sender, e)
        End If
        ' Sorting and duplicate removal run after all rows are added, because a usage coverage may
        ' share its code with a row already in the list.
        Arrange_Kalypseis()
        Rs_CAR_ASF_XRHS.Close()
        Rs_CAR_ASF_XRHS = Nothing
        Eliminate_Duplicate_Kalypseis()
        ' The recalculation runs last so that it sees the final, de-duplicated list.
        If chk_AUT_CALC.Checked = True Then
            Calculate_Asf()
        End If
    End Sub

    ''' <summary>
    ''' A change of this combo triggers the same sort and recalculation, but only when automatic
    ''' calculation is on. The tooltip shows the first 40 characters of the chosen text.
    ''' </summary>
    Private Sub cmb_CAR_ASF_OXHM_EDRA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_EDRA.SelectedIndexChanged
        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If
        ' Any exception raised while setting the tooltip is swallowed, so the recalculation above
        ' is not undone by a tooltip failure.
        Try
            If cmb_CAR_ASF_EDRA.SelectedIndex <> -1 Then
                ToolTip1.SetToolTip(cmb_CAR_ASF_EDRA, Mid(cmb_CAR_ASF_EDRA.Text, 1, 40))
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Applies the effects of ticking or unticking a coverage row. Unticking a row that carries a
    ''' non-zero column 4 value while a package is on drops the whole package. Ticking asks for
    ''' coverage details and a valid capital, and cancels the tick if either check fails.
    ''' </summary>
    Private Sub lvw_CAR_ASF_KALYPS_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_KALYPS.ItemCheck
        ' Only a check made while the list itself has focus is handled. Checked changes made by
        ' code while another control is active, such as the rows the usage handler adds, get none
        ' of this handling.
        If Me.ActiveControl.Name <> lvw_CAR_ASF_KALYPS.Name Then Exit Sub

        If e.NewValue = CheckState.Unchecked Then
            If Trim(lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(4).Text) <> "" AndAlso CDec(Trim(lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(4).Text)) <> 0 AndAlso chk_CAR_ASF_PAKET.Checked = True Then
                ' The package checkbox is cleared first, so any ItemCheck raised by the Checked
                ' changes below fails this branch's package test and does not re-enter it.
                chk_CAR_ASF_PAKET.Checked = False
                cmb_CAR_ASF_PAKET_KEY.Visible = False
                Dim I As Short

                For I = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    ' Every row with a column 4 value other than empty or "0" is reset to
                    ' unchecked with zero in column 3, an empty column 4 and Tag "2", so that no
                    ' row keeps its package amount once the package is dropped.
                    If Trim(lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text) <> "" And Trim(lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text) <> "0" Then
                        lvw_CAR_ASF_KALYPS.Items(I).Checked = False
                        lvw_CAR_ASF_KALYPS.Items(I).ForeColor = Color.Red
                        lvw_CAR_ASF_KALYPS.Items(I).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                        lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text = ""
                        lvw_CAR_ASF_KALYPS.Items(I).Tag = "2"
                    End If
                Next
                If chk_AUT_CALC.Checked Then Calculate_Asf()
                ' Exit Sub skips the general uncheck block below, so the clicked row keeps its
                ' column 2 text.
                Exit Sub
            End If
        End If
        If e.NewValue = CheckState.Checked Then
            Dim KalypsQty As Long
            If Me.ActiveControl.Name = lvw_CAR_ASF_KALYPS.Name Then
                Dim KalypsKod As Short = CDec(lvw_CAR_ASF_KALYPS.Items(e.Index).Text)
                Dim KalypsAN As String = ""
                Dim KalypsTY As String
                Dim KalypsDT As Long
                Dim KalypsKF As Long
                Dim Ay_ApoKf As Long
                Dim AsfAtima As String = ""
                Dim Ay_Tm As Decimal = 0
                Dim Ay_Asf_Pc As Decimal = 0
                ' KalypsQty has not been assigned yet, so AsfQty goes into Find_Kalypsh_Details as
                ' 0.
                Dim AsfQty As Decimal = KalypsQty
                Dim KalypsOt As String = ""
                Dim OtAsf As Decimal = 0
                Dim OTPsy As Decimal = 0
                Dim OTMeta As Decimal
                Dim KalypsEpDl As String = ""
                Dim EPDLasf As Decimal = 0
                Dim EpDlPsy As Decimal = 0
                Dim EpDlMet As Decimal
                Dim KalypsAlt As String = ""
                Dim AltAsf As Decimal = 0
                Dim AltPsy As Decimal = 0
                Dim AltMet As Decimal
                Dim Ay_BasMer As Short = 0
                Dim Ay_Imerol As Short = 0
                Dim Ay_Diagn As String = ""
                Dim IsMikto As Boolean = False
                Dim NoInt As Boolean = False
                Dim OtXmet As Decimal = 0
                Dim EpDlXmet As Decimal = 0
                Dim AltXmet As Decimal = 0
                Dim SumXmet As Decimal = 0
                Dim BufEpDlEKfr As String = ""
                Dim IsPerMetaSub As Boolean = False
                Dim IsOtMetaSub As Boolean = False
                Dim IsEpDlMetaSub As Boolean = False
                Dim IsSxedCHKd As Boolean = False
                Dim Ay_SumBalKind As Short = 0
                Dim IsOtPsyOnly As Boolean = False
                Dim EpikYpxrwsh As Short = 0
                Dim OtIsV09 As Boolean = False
                Dim EpDlIsV09 As Boolean = False
                Dim AltIsV09 As Boolean = False
                Dim IsOtSxedDATAkalyp As Boolean = False
                Dim EpDlIsSxedDatakalyp As Boolean = False
                Dim AltIsSxedDatakalyp As Boolean = False
                Dim IsOtPremSxVal As Boolean = False
                Dim IsEpDlPremSxVal As Boolean = False
                Dim IsAltPremSxVal As Boolean = False
                Dim IsOtExtraFlag As Boolean = False
                Dim IsEpDlExtraFlag As Boolean = False
                Dim IsAltExtraFlag As Boolean = False
                Dim OtSxetCode_num As Long = 0
                Dim OtValue As Decimal = 0
                Dim EpDlValue As Decimal = 0
                Dim IsAutPremOt As Boolean = False
                Dim Ay_TmFixed As Short = 0
                DECODE_EKDOSH.Find_Kalypsh_Details(KalypsKod, KalypsAN, KalypsTY, KalypsDT, KalypsKF, Ay_ApoKf, AsfAtima, Ay_Tm, Ay_Asf_Pc, AsfQty, KalypsOt, OtAsf, OTPsy, OTMeta, KalypsEpDl, EPDLasf, EpDlPsy, EpDlMet, _
                KalypsAlt, AltAsf, AltPsy, AltMet, Ay_BasMer, Ay_Imerol, Ay_Diagn, IsMikto, NoInt, OtXmet, EpDlXmet, AltXmet, SumXmet, BufEpDlEKfr, _
                IsPerMetaSub, IsOtMetaSub, IsEpDlMetaSub, IsSxedCHKd, Ay_SumBalKind, IsOtPsyOnly, EpikYpxrwsh, OtIsV09, EpDlIsV09, AltIsV09, IsOtSxedDATAkalyp, EpDlIsSxedDatakalyp, AltIsSxedDatakalyp, _
                IsOtPremSxVal, IsEpDlPremSxVal, IsAltPremSxVal, IsOtExtraFlag, IsEpDlExtraFlag, IsAltExtraFlag, OtSxetCode_num, OtValue, EpDlValue, IsAutPremOt, Ay_TmFixed)
                KalypsQty = AsfQty
                ' Coverage types "1" and "3" need an insured capital. With zero in
                ' txt_CAR_ASF_KEFAL, the pending check is cancelled and focus moves to the
                ' capital box.
                If KalypsTY = "1" Or KalypsTY = "3" Then KalypsMeKef = True
                If KalypsMeKef = True AndAlso txt_CAR_ASF_KEFAL.MyValue = 0 Then
                    MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!")
                    e.NewValue = CheckState.Unchecked
                    ' Mono's ListView does not take NewValue back, so the row is also unchecked
                    ' once this event is over.
                    BeginInvoke(New MethodInvoker(Sub() lvw_CAR_ASF_KALYPS.Items(e.Index).Checked = False))
                    txt_CAR_ASF_KEFAL.Focus()
                    Exit Sub
                End If
                ' ValidateASF_KEF receives the Ay_ApoKf, KalypsDT and KalypsKF values that
                ' Find_Kalypsh_Details just produced.
                Dim KalypsKAra_Kef As Long
                ' On failure the pending check is cancelled the same way. On success column 2
                ' shows the capital that ValidateASF_KEF returns in KalypsKAra_Kef.
                Dim retval = ValidateASF_KEF(Ay_ApoKf, KalypsDT, KalypsKF, KalypsKAra_Kef)
                If Not retval Then
                    e.NewValue = CheckState.Unchecked
                    BeginInvoke(New MethodInvoker(Sub() lvw_CAR_ASF_KALYPS.Items(e.Index).Checked = False))
                    txt_CAR_ASF_KEFAL.Focus()
                    Exit Sub
                Else
                    lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(KalypsKAra_Kef, 0, 10, 1)
                End If
            End If
            ' Reached only when the tick was accepted, because both rejection paths above exit
            ' first.
            lvw_CAR_ASF_KALYPS.Items(e.Index).ForeColor = Color.Green
        End If
        ' An unticked row loses its capital and shows zero in column 3. Column 4 becomes a single
        ' space, which the Trim-based tests in this handler treat as empty.
        If e.NewValue = CheckState.Unchecked Then
            lvw_CAR_ASF_KALYPS.Items(e.Index).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(2).Text = ""
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(4).Text = " "

        End If
        ' The changed row is selected before the recalculation runs.
        lvw_CAR_ASF_KALYPS.Items(e.Index).Selected = True
        If chk_AUT_CALC.Checked = True Then
            Calculate_Asf()
        End If
    End Sub

    ''' <summary>
    ''' Selects the first row when the list gains focus, so the list is never entered with no row
    ''' selected. An empty list is left as it is.
    ''' </summary>
    Private Sub lvw_CAR_ASF_KALYPS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_CAR_ASF_KALYPS.Enter
        'ΠΑΕΙ ΓΙΑ .GOTFOCUS
        If lvw_CAR_ASF_KALYPS.Items.Count > 0 Then
            lvw_CAR_ASF_KALYPS.Items(0).Selected = True
        End If
    End Sub


End Class
