' Fills the form's list views and combo boxes from tables read over connSERVER, and reorders the
' two checkable lists so that checked rows come first. Load_Ekptoseis and Load_Epivarinseis load
' EKPTOS_EPIVAR rows for branch pubKLADOS into lvw_CAR_ASF_EKPTOS and lvw_CAR_ASF_EPIVAR, with
' every row unchecked and red. Arrange_Ekptoseis and Arrange_Epivarinseis then read those lists
' back, so they need the four-column layout the loaders build. They refill each list with checked
' rows in green, then unchecked rows in red, each group sorted by code. The remaining loaders fill
' combo boxes from XRHSEIS, PAKETAA, PRAKTORESB and the licence parameters.
Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form

	'------------------------------------------------------------------------------------------------------------
    Private Sub Load_Ekptoseis()

        ' Client-side, forward-only, read-only recordset that is read once from start to end and
        ' then closed.
        Dim rsEST As New ADODB.Recordset
        With rsEST
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Keeps only rows of the current branch pubKLADOS with EKP_EPI_ADRAN not -1 and
            ' IS_EKPTOS equal to -1. Ordering by EKP_EPI_KEY fixes the initial row order of the
            ' list.
            .Open("SELECT * FROM EKPTOS_EPIVAR " & _
                    "                  WHERE  EKP_EPI_KLAD_KEY =   " & pubKLADOS & " AND  " & _
                    "  EKP_EPI_ADRAN <> -1     " & _
                    "               AND    IS_EKPTOS     =  -1 " & _
                    "                   ORDER BY EKP_EPI_KEY  ASC   " & _
                  "                  ")

            ' Clearing first means that calling this again replaces the list instead of appending
            ' to it, and it also drops any checks the user made.
            lvw_CAR_ASF_EKPTOS.Items.Clear()
            Do While Not .EOF
                lvw_CAR_ASF_EKPTOS.Items.Add(.Fields("EKP_EPI_KEY").Value)
                ' Every loaded row starts unchecked and red. Only Arrange_Ekptoseis turns checked
                ' rows green.
                lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = False
				lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
				lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(.Fields("EKP_EPI_ONOM").Value)
                ' The third and fourth columns hold EKP_EPI_POSOSTO and EKP_EPI_POSO after
                ' number_format. Arrange_Ekptoseis copies this formatted text back unchanged and
                ' does not format it again.
                lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(CDec(.Fields("EKP_EPI_POSOSTO").Value), 2, 7, 1))
                lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(CDec(.Fields("EKP_EPI_POSO").Value), 0, 10, 1))
                .MoveNext()
            Loop
            .Close()
        End With

    End Sub
    '------------------------------------------------------------------------------------------------------------
    Private Sub Arrange_Ekptoseis()

        ' EKPTOS1 and TA1 collect checked rows and EKPTOS0 and TA0 collect unchecked rows. Each TA
        ' array holds the numeric codes used as sort keys for its Ekpt_Rec array.
        Dim EKPTOS1(), EKPTOS0() As Ekpt_Rec
        Dim TA1(), TA0() As Int16
        Dim XA, XA1 As Int16

        ' The arrays are sized exactly from the counts. For example, 5 items with 2 checked give
        ' EKPTOS1 indexes 0..1 and EKPTOS0 indexes 0..2. With no checked items, ReDim to -1 yields
        ' an empty array and the later loops do nothing.
        ReDim EKPTOS1(lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)
        ReDim TA1(lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)
        ReDim EKPTOS0(lvw_CAR_ASF_EKPTOS.Items.Count - lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)
        ReDim TA0(lvw_CAR_ASF_EKPTOS.Items.Count - lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)

        XA1 = 0
        ' XA1 is the next free slot in the checked arrays. It only advances on checked rows, so it
        ' ends equal to CheckedItems.Count.
        For XA = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(XA).Checked Then
                ' The item text must convert to a number within Int16 range, or CShort throws
                ' before the list is cleared. The same code goes into the key array and the record
                ' so the two stay paired.
                TA1(XA1) = CShort(CDec(lvw_CAR_ASF_EKPTOS.Items(XA).Text))
                EKPTOS1(XA1).Ekpt_Code = CShort(CDec(lvw_CAR_ASF_EKPTOS.Items(XA).Text))
                EKPTOS1(XA1).Ekpt_Perigr = lvw_CAR_ASF_EKPTOS.Items(XA).SubItems(1).Text
                EKPTOS1(XA1).Ekpt_Pososto = lvw_CAR_ASF_EKPTOS.Items(XA).SubItems(2).Text
                EKPTOS1(XA1).Ekpt_Poso = lvw_CAR_ASF_EKPTOS.Items(XA).SubItems(3).Text
                XA1 += 1
            End If
        Next XA

        ' A second pass with XA1 reset fills the unchecked arrays in the same way.
        XA1 = 0
        For XA = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(XA).Checked = False Then
                TA0(XA1) = CShort(CDec(lvw_CAR_ASF_EKPTOS.Items(XA).Text))
                EKPTOS0(XA1).Ekpt_Code = CShort(CDec(lvw_CAR_ASF_EKPTOS.Items(XA).Text))
                EKPTOS0(XA1).Ekpt_Perigr = lvw_CAR_ASF_EKPTOS.Items(XA).SubItems(1).Text
                EKPTOS0(XA1).Ekpt_Pososto = lvw_CAR_ASF_EKPTOS.Items(XA).SubItems(2).Text
                EKPTOS0(XA1).Ekpt_Poso = lvw_CAR_ASF_EKPTOS.Items(XA).SubItems(3).Text
                XA1 += 1
            End If
        Next XA

        ' The list is cleared only after both passes have copied every row, because the rows are
        ' rebuilt solely from the arrays.
        lvw_CAR_ASF_EKPTOS.Items.Clear()

        ' Array.Sort with a key array reorders the records to match the sorted codes. For example,
        ' checked codes 7, 3, 5 come out as 3, 5, 7. The order of rows with equal codes is not
        ' guaranteed.
        Array.Sort(TA1, EKPTOS1)
        Array.Sort(TA0, EKPTOS0)

        ' Checked rows are re-added first, ticked and green, so they sit at the top of the list.
        For XA = 0 To EKPTOS1.Length - 1
            lvw_CAR_ASF_EKPTOS.Items.Add(CStr(EKPTOS1(XA).Ekpt_Code))
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EKPTOS1(XA).Ekpt_Perigr)
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EKPTOS1(XA).Ekpt_Pososto)
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EKPTOS1(XA).Ekpt_Poso)
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = True
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Green
        Next XA

        ' Unchecked rows follow, unticked and red, after all checked rows.
        For XA = 0 To EKPTOS0.Length - 1
            lvw_CAR_ASF_EKPTOS.Items.Add(CStr(EKPTOS0(XA).Ekpt_Code))
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EKPTOS0(XA).Ekpt_Perigr)
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EKPTOS0(XA).Ekpt_Pososto)
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EKPTOS0(XA).Ekpt_Poso)
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = False
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
        Next XA

    End Sub
    '------------------------------------------------------------------------------------------------------------
    Private Sub Load_Epivarinseis()

        Dim rsEV As New ADODB.Recordset
        With rsEV
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Same filter as Load_Ekptoseis, except that it selects rows with IS_EPIVAR equal to
            ' -1 for lvw_CAR_ASF_EPIVAR.
            .Open("SELECT * FROM EKPTOS_EPIVAR " & _
                    "                WHERE  EKP_EPI_KLAD_KEY = " & pubKLADOS & " AND  " & _
                    "  EKP_EPI_ADRAN <> -1   " & _
                    "               AND    IS_EPIVAR     =  -1 " & _
                    "                 ORDER BY EKP_EPI_KEY  ASC " & _
                  "                  ")

            lvw_CAR_ASF_EPIVAR.Items.Clear()
            Do While Not .EOF
                lvw_CAR_ASF_EPIVAR.Items.Add(.Fields("EKP_EPI_KEY").Value)
                lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(.Fields("EKP_EPI_ONOM").Value)
                lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(CDec(.Fields("EKP_EPI_POSOSTO").Value), 2, 7, 1))
                lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(CDec(.Fields("EKP_EPI_POSO").Value), 0, 10, 1))
                ' Rows start unchecked and red, which is the state Arrange_Epivarinseis treats as
                ' unselected.
                lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = False
                lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red
                .MoveNext()
            Loop
            .Close()
        End With

    End Sub
    '------------------------------------------------------------------------------------------------------------
    Private Sub Arrange_Epivarinseis()

        ' Mirrors Arrange_Ekptoseis for lvw_CAR_ASF_EPIVAR, using Epiv_Rec records and Int16 code
        ' keys.
        Dim EPIVAR1(), EPIVAR0() As Epiv_Rec
        Dim TA1(), TA0() As Int16
        Dim XA, XA1 As Int16

        ' Array sizes come from the checked and unchecked counts. An empty group gives a
        ' zero-length array.
        ReDim EPIVAR1(lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim TA1(lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim EPIVAR0(lvw_CAR_ASF_EPIVAR.Items.Count - lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim TA0(lvw_CAR_ASF_EPIVAR.Items.Count - lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)

        XA1 = 0
        For XA = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(XA).Checked Then
                TA1(XA1) = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(XA).Text))
                EPIVAR1(XA1).Epiv_Code = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(XA).Text))
                EPIVAR1(XA1).Epiv_Perigr = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(1).Text
                EPIVAR1(XA1).Epiv_Pososto = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(2).Text
                EPIVAR1(XA1).Epiv_Poso = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(3).Text
                XA1 += 1
            End If
        Next XA

        XA1 = 0
        For XA = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(XA).Checked = False Then
                TA0(XA1) = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(XA).Text))
                EPIVAR0(XA1).Epiv_Code = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(XA).Text))
                EPIVAR0(XA1).Epiv_Perigr = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(1).Text
                EPIVAR0(XA1).Epiv_Pososto = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(2).Text
                EPIVAR0(XA1).Epiv_Poso = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(3).Text
                XA1 += 1
            End If
        Next XA

        lvw_CAR_ASF_EPIVAR.Items.Clear()

        ' Each group is sorted by code, keeping records aligned with their keys, before the list
        ' is rebuilt checked-first.
        Array.Sort(TA1, EPIVAR1)
        Array.Sort(TA0, EPIVAR0)

        For XA = 0 To EPIVAR1.Length - 1
            lvw_CAR_ASF_EPIVAR.Items.Add(CStr(EPIVAR1(XA).Epiv_Code))
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR1(XA).Epiv_Perigr)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR1(XA).Epiv_Pososto)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR1(XA).Epiv_Poso)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = True
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Green
        Next XA

        For XA = 0 To EPIVAR0.Length - 1
            lvw_CAR_ASF_EPIVAR.Items.Add(CStr(EPIVAR0(XA).Epiv_Code))
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR0(XA).Epiv_Perigr)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR0(XA).Epiv_Pososto)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR0(XA).Epiv_Poso)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = False
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red
        Next XA

    End Sub
    '------------------------------------------------------------------------------------------------------------
    Private Sub Load_Xrhseis()

        Dim rsASF_XRH As New ADODB.Recordset
        With rsASF_XRH
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT XRH_KEY,XRH_ANAL FROM   XRHSEIS " & _
                    "         ORDER BY XRH_KEY  ASC   " & _
                  "")
            cmb_CAR_ASF_XRH_KEY.Items.Clear()
            Do While Not .EOF
                ' Each entry writes the key twice: STRZERO with width 3 and a dash at the start,
                ' then after str_size of XRH_ANAL with 96, STRZERO again with width 10 at the end.
                cmb_CAR_ASF_XRH_KEY.Items.Add(STRZERO(CLng(.Fields("XRH_KEY").Value), 3, "") & "-" & _
                                                str_size(CStr(.Fields("XRH_ANAL").Value), 96) & STRZERO(CLng(.Fields("XRH_KEY").Value), 10, ""))
                .MoveNext()
            Loop
            .Close()
        End With

    End Sub
    '------------------------------------------------------------------------------------------------------------
    Private Sub Load_Paketa()

        Dim rsASF_PAK As New ADODB.Recordset
        With rsASF_PAK
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Skips packages whose SPA_ADRAN equals 1 and lists the rest in SPA_PAKET order.
            .Open("SELECT SPA_PAKET,SPA_PERIG FROM   PAKETAA " & _
                  "            WHERE SPA_ADRAN <> 1 " & _
                  "      ORDER BY SPA_PAKET  ASC    " & _
                  "")
            cmb_CAR_ASF_PAKET_KEY.Items.Clear()
            Do While Not .EOF
                ' Same entry layout as Load_Xrhseis, with widths 3, 71 and 5 for SPA_PAKET and
                ' SPA_PERIG.
                cmb_CAR_ASF_PAKET_KEY.Items.Add(STRZERO(CLng(.Fields("SPA_PAKET").Value), 3, "") & "-" & _
                                                str_size(CStr(.Fields("SPA_PERIG").Value), 71) & STRZERO(CLng(.Fields("SPA_PAKET").Value), 5, ""))
                .MoveNext()
            Loop
            .Close()
        End With

    End Sub
    '------------------------------------------------------------------------------------------------------------
    Private Sub Load_Metav_Dikeo()

        Dim j As Integer

        ' Both controls are hidden up front, so they stay hidden when the licence flag is off or
        ' the range yields no items.
        lblMETAV_DIKEO.Visible = False
        cmbMETAV_DIKEO.Visible = False
        cmbMETAV_DIKEO.Items.Clear()

        If LicParameters.METAV_DIKEO Then
            ' Adds every integer from MIN_METAV_DIKEO to MAX_METAV_DIKEO inclusive. If MIN is
            ' greater than MAX, nothing is added.
            For j = LicParameters.MIN_METAV_DIKEO To LicParameters.MAX_METAV_DIKEO
                cmbMETAV_DIKEO.Items.Add(j)
            Next j
            If cmbMETAV_DIKEO.Items.Count > 0 Then
                ' Selects the entry equal to AUT_METAV_DIKEO. For example, a range of 1..3 with
                ' AUT 2 selects index 1. If no entry matches, nothing is selected.
                For j = 0 To cmbMETAV_DIKEO.Items.Count - 1
                    If CDec(cmbMETAV_DIKEO.Items.Item(j)) = LicParameters.AUT_METAV_DIKEO Then
                        cmbMETAV_DIKEO.SelectedIndex = j : Exit For
                    End If
                Next j
                ' The controls are shown only when the licence flag is on and at least one value
                ' was added.
                lblMETAV_DIKEO.Visible = True
                cmbMETAV_DIKEO.Visible = True
            End If
        End If

    End Sub
	'------------------------------------------------------------------------------------------------------------
	Private Sub Load_Praktores()


        Dim rs As New ADODB.Recordset

		With rs
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' PRAKT_ID is compared as text. Str puts a leading space before a non-negative number,
			' so ASFCODE 25 becomes " 25", and Trim turns it into "25".
			.Open("SELECT * FROM PRAKTORESB " & _
					"                        WHERE PRAKT_ID = '" & Trim(Str(CDec(LicParameters.ASFCODE))) & "' ORDER BY PRAKT_ID ASC, PRAKT_CODE ASC            " & _
				  "")
			cmb_CAR_ASF_PRA_CIF.Items.Clear()
			Do While Not .EOF
				cmb_CAR_ASF_PRA_CIF.Items.Add(.Fields("PRAKT_CODE").Value)
				.MoveNext()
			Loop
			.Close()
			' The first returned PRAKT_CODE is preselected. An empty result leaves the combo box
			' with no selection.
			If cmb_CAR_ASF_PRA_CIF.Items.Count > 0 Then cmb_CAR_ASF_PRA_CIF.SelectedIndex = 0
		End With

	End Sub
	'------------------------------------------------------------------------------------------------------------

End Class
