Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ' The members that this health copy of the form calls and lacks, joined from 007's copy of
    ' the same form (TALVEFEN frm_PYRSYNTOMH_NEW). Its Calculate_Asf (frm_PYRSYNTOMH_NEW.PremiumCalculation.vb) and
    ' its covers-list and change-capital handlers (.CoverList.vb) are linked as they stand; they name the
    ' branch DIAFKLADOS and the minimum-premium label lblMINASF, which this copy does not show.
    ' The members below follow 007's copy, whose pieces also hold the technical insurance's own
    ' fields (machinery values) and so can't be linked here.
    Private Const DIAFKLADOS As Integer = YGIAKLADOS
    Friend WithEvents lblMINASF As New System.Windows.Forms.Label

    ''' <summary>
    ''' Fills the package list with a placeholder at index 0, then one item per package of the
    ''' branch whose PYRSPA_ADRAN is not -1, in code order. The item text is the 3-digit code, "-",
    ''' the description through str_size(…, 200), then the 5-digit code. When str_size gives 200
    ''' characters, that puts the code at characters 205 to 209. For example, package 7 ends in
    ''' "00007". This is the position that Mid(…, 205, 5) reads here and in GET_YPOORIA.
    ''' </summary>
    Private Sub Load_Paketa()
        Dim rsPAKETA As New ADODB.Recordset
        ' With no occupation categories loaded, no packages are offered. Form_Load calls
        ' Load_KatKin before this method for that reason.
        If cmb_PYR_ASF_KATHG_KIN.Items.Count = 0 Then
            cmb_PYR_ASF_PAKETO.Items.Clear()
            Exit Sub
        End If

        With rsPAKETA
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT PYRSPA_PAKET,PYRSPA_PERIG                  " & _
                  "FROM   PYRPAKETAA                                 " & _
                  "WHERE  PYRSPA_KLADOS    =  " & DIAFKLADOS & "      " & _
                  "AND    PYRSPA_ADRAN    <> -1                      " & _
                  "ORDER BY PYRSPA_PAKET  ASC                        ")
        End With

        cmb_PYR_ASF_PAKETO.Items.Clear()
        ' Index 0 stands for no package. The selection handler treats it by clearing every cover.
        cmb_PYR_ASF_PAKETO.Items.Add("ΕΠΙΛΕΞΤΕ ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ")
        Do While Not rsPAKETA.EOF
            cmb_PYR_ASF_PAKETO.Items.Add(STRZERO(rsPAKETA.Fields("PYRSPA_PAKET").Value, 3, "") & "-" & str_size(rsPAKETA.Fields("PYRSPA_PERIG").Value, 200) & STRZERO(rsPAKETA.Fields("PYRSPA_PAKET").Value, 5, ""))
            rsPAKETA.MoveNext()
        Loop
        rsPAKETA.Close()

        ' This is always true once the placeholder is added. Selecting index 0 can raise
        ' SelectedIndexChanged, which then clears the covers unless EventWasRaisedByLoadDetails is
        ' set.
        If cmb_PYR_ASF_PAKETO.Items.Count > 0 Then cmb_PYR_ASF_PAKETO.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the agent codes for this licence's ASFCODE. CDec, Str and Trim normalise the code
    ''' text, so "0012" becomes 12, then " 12", then "12" in the quoted comparison.
    ''' </summary>
    Private Sub Load_Praktores()
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM PRAKTORESB                         " & _
                  "WHERE PRAKT_ID = '" & Trim(Str(CDec(LicParameters.ASFCODE))) & "' " & _
                  "ORDER BY PRAKT_ID ASC, PRAKT_CODE ASC            ")
        End With

        cmb_CAR_ASF_PRA_CIF.Items.Clear()
        Do While Not rs.EOF
            cmb_CAR_ASF_PRA_CIF.Items.Add(rs.Fields("PRAKT_CODE").Value)
            rs.MoveNext()
        Loop
        rs.Close()

        ' Selecting the first agent raises the change handler, which fills in the agent's name.
        If cmb_CAR_ASF_PRA_CIF.Items.Count > 0 Then cmb_CAR_ASF_PRA_CIF.SelectedIndex = 0
    End Sub

    Private Sub cmb_CAR_ASF_PRA_CIF_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmb_CAR_ASF_PRA_CIF.SelectedIndexChanged
        lblPraOnom.Text = ""
        Dim lblONom As String = ""
        ' lblONom starts empty and the label is cleared first, so the label stays blank unless
        ' get_praktora fills lblONom.
        get_praktora(Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)), lblONom)
        lblPraOnom.Text = lblONom
    End Sub

    Private Sub cmb_PYR_ASF_KATHG_KIN_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmb_PYR_ASF_KATHG_KIN.SelectedIndexChanged
        Try
            ' The tooltip is the first 150 characters trimmed, then cut to 50. The empty Catch
            ' absorbs failures such as reading an item while SelectedIndex is -1.
            ToolTip1.SetToolTip(cmb_PYR_ASF_KATHG_KIN, Mid(Trim(Mid(cmb_PYR_ASF_KATHG_KIN.Items.Item(cmb_PYR_ASF_KATHG_KIN.SelectedIndex), 1, 150)), 1, 50))
        Catch
        End Try
        ' For 1163 a new occupation unticks the additional covers.
        If PROT_COMMON.My_ASFYSAE = 1163 Then
            ' Unticks every entry of the additional-cover checklist.
            For i As Short = 0 To chklst_BRIVELIA_ADDKALYPS.Items.Count - 1
                chklst_BRIVELIA_ADDKALYPS.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub chk_PYR_ASF_PAKETO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_PYR_ASF_PAKETO.Click
        lblStatus.Text = ""
        ' While details are being loaded, the checkbox changes nothing.
        If EventWasRaisedByLoadDetails Then Exit Sub
        If chk_PYR_ASF_PAKETO.Checked = True Then
            cmb_PYR_ASF_PAKETO.Visible = True
            If cmb_PYR_ASF_PAKETO.Items.Count > 0 Then
                cmb_PYR_ASF_PAKETO.SelectedIndex = 0
                ' The handler is called directly because setting SelectedIndex to a value it
                ' already has raises no SelectedIndexChanged.
                cmb_PYR_ASF_PAKETO_SelectedIndexChanged(sender, e)
            End If
        Else
            cmb_PYR_ASF_PAKETO.Visible = False
            ' The covers the package ticked (its code in column 10) go back to unticked.
            For KAL As Int16 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                ' Only covers that a package set carry a code in column 10, so hand-picked covers
                ' keep their values. The discount in column 7 is reset to 0.00 on every row.
                If Trim(lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(10).Text) <> "" Then ClearKalypsh(lvw_PYR_ASF_KALYPS.Items.Item(KAL))
                lvw_PYR_ASF_KALYPS.Items.Item(KAL).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
            Next
            Arrange_Kalypseis()
        End If
    End Sub

    ''' <summary>
    ''' Ticks the covers of the chosen package (PYRPAKETAB) with the package's capital (else the cover's
    ''' own automatic capital), deductible, rate, discount and surcharge, and unticks those of another
    ''' package. Item 0 is no package: every cover is cleared.
    ''' </summary>
    Private Sub cmb_PYR_ASF_PAKETO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PYR_ASF_PAKETO.SelectedIndexChanged
        Dim rs As New ADODB.Recordset
        If EventWasRaisedByLoadDetails Then Exit Sub
        ' This covers both -1, meaning no selection, and the placeholder at 0.
        If cmb_PYR_ASF_PAKETO.SelectedIndex <= 0 Then
            chk_PYR_ASF_PAKETO.Checked = False
            For KAL As Int16 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                ClearKalypsh(lvw_PYR_ASF_KALYPS.Items.Item(KAL))
            Next
            Arrange_Kalypseis()
            Exit Sub
        End If
        chk_PYR_ASF_PAKETO.Checked = True
        lblStatus.Text = ""

        ' Reads the package code from the zero-padded tail of the item text. For example, "…00007"
        ' gives 7.
        Dim Paketo As Short = CShort(CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5))))
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            ' A client-side cursor is what lets MoveFirst rewind these rows for each cover, even
            ' though the type asked for is forward-only.
            .Open("SELECT * FROM PYRPAKETAB WHERE PYRSPAB_PAKET = " & Paketo & " AND PYRSPAB_KLADOS = " & DIAFKLADOS & " ORDER BY PYRSPAB_KALYPS ASC")
        End With
        For KAL As Int16 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            Dim Item As ListViewItem = lvw_PYR_ASF_KALYPS.Items.Item(KAL)
            ' A cover that a different package set is cleared first. Covers already in this
            ' package are rewritten below.
            If Trim(Item.SubItems(10).Text) <> "" AndAlso CDec(Item.SubItems(10).Text) <> Paketo Then ClearKalypsh(Item)
            ' MoveFirst is only called when there are rows, so an empty package leaves every
            ' unmatched cover alone.
            If rs.RecordCount > 0 Then rs.MoveFirst()
            Do While Not rs.EOF
                If CDec(Item.Text) = rs.Fields("PYRSPAB_KALYPS").Value Then
                    Dim Kef As Long = rs.Fields("PYRSPAB_KEF").Value
                    Dim AutKef As Long = 0
                    ' A package capital of 0 falls back to the cover's automatic capital from
                    ' Find_PyrKalypsh_Details.
                    If Kef = 0 Then DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, CShort(CDec(Item.Text)), KAL_AUTKEF:=AutKef) : Kef = AutKef
                    Item.SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(Kef, 0, 14, 1)
                    Item.SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(CDec(rs.Fields("PYRSPAB_APAL").Value), 0, 10, 1)
                    ' The rate keeps 5 decimals, while discount and surcharge keep 2. These are
                    ' the same formats that ClearKalypsh zeroes with.
                    Item.SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(CDec(rs.Fields("PYRSPAB_ASF").Value), 5, 10, 1)
                    Item.SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(CDec(rs.Fields("PYRSPAB_EKPTOS").Value), 2, 7, 1)
                    Item.SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(CDec(rs.Fields("PYRSPAB_EPIVAR").Value), 2, 7, 1)
                    Item.SubItems(9).Text = ""
                    Item.SubItems(10).Text = Paketo
                    ' Tag becomes "1" for a cover set by a package, and ClearKalypsh sets it to
                    ' "2".
                    Item.Tag = "1"
                    Item.Checked = True
                End If
                rs.MoveNext()
            Loop
        Next
        rs.Close()
        Arrange_Kalypseis()
    End Sub

    ''' <summary>
    ''' Resets one cover row. It unticks and reddens the row and removes one leading "!" from the
    ''' description, so "! Hospital" becomes "Hospital". It blanks columns 2 to 4 and zeroes 5 to 8
    ''' in their display formats.
    ''' </summary>
    Private Sub ClearKalypsh(ByVal Item As ListViewItem)
        Item.Checked = False
        Item.ForeColor = Color.Red
        If Trim(Mid(Item.SubItems(1).Text.Trim, 1, 1)) = "!" Then Item.SubItems(1).Text = Trim(Mid(Item.SubItems(1).Text.Trim, 2))
        Item.SubItems(2).Text = "" : Item.SubItems(3).Text = "" : Item.SubItems(4).Text = ""
        Item.SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
        Item.SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(0, 5, 10, 1)
        Item.SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
        Item.SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
        ' An empty column 10 removes the row's package link, so later package changes no longer
        ' clear this cover.
        Item.SubItems(9).Text = " " : Item.SubItems(10).Text = "" : Item.SubItems(11).Text = ""
        Item.Tag = "2"
    End Sub

End Class
