' Fills and reorders the discount and surcharge list views, the insurance program combo and the
' PRAKTORESB code combo from the server database through connSERVER. Load_Epivarinseis reads
' surcharge rows into lvw_PYR_ASF_EPIVAR unchecked and red. Arrange_Ekptoseis and
' Arrange_Epivarinseis later rebuild their list so that checked rows come first in green and
' unchecked rows follow in red, with each group in numeric code order. Load_Paketa fills the
' program combo only when the category combo has entries. Load_Praktores fills the code combo, and
' its selection handler shows the name for the chosen code.
Imports VB = Microsoft.VisualBasic
Imports TALVEFEN.TALVEFEN_MODULE
Partial Public Class frm_PYRSYNTOMH_NEW
	Inherits System.Windows.Forms.Form

    '*** ΛΙSTS ***

    '*** COMBOS ***

    '*** LABELS ***
	'*** ΑΛΛΕΣ ΑΣΦΑΛΙΣΕΙΣ ***

    '----------------------------------------------------------------------
    Private Sub Arrange_Ekptoseis()
        '----------------------------------------------------------------------

        'ΤΑΞΙΝΟΜΗΣΗ ΕΚΠΤΩΣΕΩΝ
        '=====================

        Dim A_inx As Short
        ' Arrays are sized from the checked count and from the remainder, so each of the two
        ' passes below fills its pair exactly. With no checked or no unchecked items the bounds
        ' become 0 To -1 and the arrays are empty, which the sort and re-add loops handle without
        ' any special case.
        Dim Ekptos(0 To lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Ekpt_Rec
        ' Eks holds the sort keys parallel to Ekptos. The code text goes through CDec into a
        ' Short, so a code outside the Short range raises an overflow, and a code with decimals is
        ' rounded to a whole number.
        Dim Eks(0 To lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Short
        Dim Ekptositemp(0 To lvw_PYR_ASF_EKPTOS.Items.Count - lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Ekpt_Rec
        Dim Eksi(0 To lvw_PYR_ASF_EKPTOS.Items.Count - lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Short

        'Πρώτα τα τσεκαρισμένα
        A_inx = 0
        Dim i As Short
        ' Each row needs at least five columns, its text plus subitems 1 to 4, or the SubItems
        ' indexing throws. The row text must parse as a number, because it becomes both the key
        ' and the code.
        For i = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If lvw_PYR_ASF_EKPTOS.Items(i).Checked Then
                Eks(A_inx) = CDec(lvw_PYR_ASF_EKPTOS.Items(i).Text)
                Ekptos(A_inx).Ekpt_Code = CDec(lvw_PYR_ASF_EKPTOS.Items(i).Text)
                Ekptos(A_inx).Ekpt_Perigr = lvw_PYR_ASF_EKPTOS.Items(i).SubItems(1).Text
                Ekptos(A_inx).Ekpt_Pososto = (lvw_PYR_ASF_EKPTOS.Items(i).SubItems(2).Text)
                Ekptos(A_inx).Ekpt_Poso = (lvw_PYR_ASF_EKPTOS.Items(i).SubItems(3).Text)
                Ekptos(A_inx).Ekpt_Hm_Lhks = (lvw_PYR_ASF_EKPTOS.Items(i).SubItems(4).Text)
                A_inx = A_inx + 1
            End If
        Next

        'Τα υπόλοιπα...
        A_inx = 0
        ' The second pass over the same rows collects the unchecked ones into Ekptositemp and
        ' Eksi. Together the two passes place every row exactly once.
        For i = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If Not lvw_PYR_ASF_EKPTOS.Items(i).Checked Then
                Eksi(A_inx) = CDec(lvw_PYR_ASF_EKPTOS.Items(i).Text)
                Ekptositemp(A_inx).Ekpt_Code = CDec(lvw_PYR_ASF_EKPTOS.Items(i).Text)
                Ekptositemp(A_inx).Ekpt_Perigr = lvw_PYR_ASF_EKPTOS.Items(i).SubItems(1).Text
                Ekptositemp(A_inx).Ekpt_Pososto = (lvw_PYR_ASF_EKPTOS.Items(i).SubItems(2).Text)
                Ekptositemp(A_inx).Ekpt_Poso = (lvw_PYR_ASF_EKPTOS.Items(i).SubItems(3).Text)
                Ekptositemp(A_inx).Ekpt_Hm_Lhks = (lvw_PYR_ASF_EKPTOS.Items(i).SubItems(4).Text)
                A_inx = A_inx + 1
            End If
        Next

        ' Clearing must come after both passes, because from here on the arrays are the only copy
        ' of the rows.
        lvw_PYR_ASF_EKPTOS.Items.Clear()

        ' Array.Sort with a key array reorders the records to match the numeric keys, so codes 10,
        ' 2 and 7 come back as 2, 7 and 10 rather than in text order. The sort is not stable, so
        ' rows sharing a code may swap places.
        Array.Sort(Eks, Ekptos)
        Array.Sort(Eksi, Ekptositemp)

        ' Checked rows are re-added first, checked and green, with each column written back as the
        ' stored text.
        For i = 0 To Ekptos.Length - 1
            lvw_PYR_ASF_EKPTOS.Items.Add(CStr(Ekptos(i).Ekpt_Code))
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptos(i).Ekpt_Perigr)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptos(i).Ekpt_Pososto)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptos(i).Ekpt_Poso)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptos(i).Ekpt_Hm_Lhks)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = True
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Green
        Next

        ' Unchecked rows follow, unchecked and red, so after the call all selected entries sit
        ' above all the others.
        For i = 0 To Ekptositemp.Length - 1
            lvw_PYR_ASF_EKPTOS.Items.Add(CStr(Ekptositemp(i).Ekpt_Code))
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptositemp(i).Ekpt_Perigr)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptositemp(i).Ekpt_Pososto)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptositemp(i).Ekpt_Poso)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptositemp(i).Ekpt_Hm_Lhks)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = False
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
        Next

        ' LoadColors gets the rebuilt list only when My_ASFYSAE equals 1163, and it runs after the
        ' green and red colouring has been set.
        If My_ASFYSAE = 1163 Then LoadColors(lvw_PYR_ASF_EKPTOS)


    End Sub

    '----------------------------------------------------------------------
    Private Sub Load_Epivarinseis()
        '----------------------------------------------------------------------

        'ΦΟΡΤΩΣΗ ΚΟΣΤΗ ΕΠΙΒΑΡΥΝΣΕΩΝ
        '============================

        Dim rsEPIVAR As New ADODB.Recordset
        ' A read-only, forward-only client cursor is enough, because the rows are read once in
        ' order and never written back.
        With rsEPIVAR
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Returns only rows of the current DIAFKLADOS with EKP_EPI_ADRAN other than -1 and
            ' IS_EPIVAR equal to -1, in ascending key order.
            .Open("SELECT EKP_EPI_KEY    ,EKP_EPI_ONOM,                  EKP_EPI_POSOSTO," & _
                  "EKP_EPI_POSO            FROM   EKPTOS_EPIVAR                           " & _
                  "WHERE  EKP_EPI_KLAD_KEY = " & DIAFKLADOS & "    " & _
                  "AND    EKP_EPI_ADRAN <> -1                     " & _
                  "AND    IS_EPIVAR     =  -1                     " & _
                  "ORDER BY EKP_EPI_KEY  ASC                      ")
        End With

        ' The list is rebuilt from scratch, so any earlier checks are lost. Arrange_Epivarinseis
        ' can run afterwards to group the checked rows.
        lvw_PYR_ASF_EPIVAR.Items.Clear()
        Do While Not rsEPIVAR.EOF
            lvw_PYR_ASF_EPIVAR.Items.Add(rsEPIVAR.Fields("EKP_EPI_KEY").Value)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(rsEPIVAR.Fields("EKP_EPI_ONOM").Value)
            ' Percentage and amount pass through number_format with different arguments (2, 7, 1
            ' and 0, 10, 1), and Arrange_Epivarinseis later copies that formatted text unchanged.
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(rsEPIVAR.Fields("EKP_EPI_POSOSTO").Value, 2, 7, 1))
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(rsEPIVAR.Fields("EKP_EPI_POSO").Value, 0, 10, 1))
            ' The fifth column is a single space so that every row has the subitem 4 that
            ' Arrange_Epivarinseis reads.
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(" ")
            ' New rows start unchecked and red, which is the same state Arrange_Epivarinseis gives
            ' to unchecked rows.
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).Checked = False

            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red
            rsEPIVAR.MoveNext()
        Loop

        rsEPIVAR.Close()


    End Sub

    '----------------------------------------------------------------------
    Private Sub Arrange_Epivarinseis()
        '----------------------------------------------------------------------
        'ΤΑΞΙΝΟΜΗΣΗ ΕΠΙΒΑΡΥΝΣΕΩΝ
        '========================

        Dim A_inx As Short
        ' Works like Arrange_Ekptoseis for the surcharge list, with Epiv_Rec records and Short
        ' keys. It has the same overflow limit on codes and gives empty arrays when no rows are
        ' checked or none are unchecked.
        Dim Epivar(0 To lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1) As Epiv_Rec
        Dim Eps(0 To lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1) As Short
        Dim Epivartemp(0 To lvw_PYR_ASF_EPIVAR.Items.Count - lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1) As Epiv_Rec
        Dim Epsi(0 To lvw_PYR_ASF_EPIVAR.Items.Count - lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1) As Short

        'Πρώτα τα τσεκαρισμένα
        A_inx = 0
        Dim i As Short
        ' As in the discount pass, each row's text must parse as a number within the Short range,
        ' and the row must carry subitems 1 to 4.
        For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If lvw_PYR_ASF_EPIVAR.Items(i).Checked Then
                Eps(A_inx) = CDec(lvw_PYR_ASF_EPIVAR.Items(i).Text)
                Epivar(A_inx).Epiv_Code = CDec(lvw_PYR_ASF_EPIVAR.Items(i).Text)
                Epivar(A_inx).Epiv_Perigr = lvw_PYR_ASF_EPIVAR.Items(i).SubItems(1).Text
                Epivar(A_inx).Epiv_Pososto = (lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text)
                Epivar(A_inx).Epiv_Poso = (lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text)
                Epivar(A_inx).Epiv_Hm_Lhks = (lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text)
                A_inx = A_inx + 1
            End If
        Next

        'Τα υπόλοιπα...
        A_inx = 0
        For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If Not lvw_PYR_ASF_EPIVAR.Items(i).Checked Then
                Epsi(A_inx) = CDec(lvw_PYR_ASF_EPIVAR.Items(i).Text)
                Epivartemp(A_inx).Epiv_Code = CDec(lvw_PYR_ASF_EPIVAR.Items(i).Text)
                Epivartemp(A_inx).Epiv_Perigr = lvw_PYR_ASF_EPIVAR.Items(i).SubItems(1).Text
                Epivartemp(A_inx).Epiv_Pososto = (lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text)
                Epivartemp(A_inx).Epiv_Poso = (lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text)
                Epivartemp(A_inx).Epiv_Hm_Lhks = (lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text)
                A_inx = A_inx + 1
            End If
        Next

        ' Clearing follows both passes because the arrays now hold the only copy of the rows.
        lvw_PYR_ASF_EPIVAR.Items.Clear()

        ' Sorting by the parallel key arrays puts each group in numeric code order. Rows with
        ' equal codes have no guaranteed order.
        Array.Sort(Eps, Epivar)
        Array.Sort(Epsi, Epivartemp)

        For i = 0 To Epivar.Length - 1
            lvw_PYR_ASF_EPIVAR.Items.Add(CStr(Epivar(i).Epiv_Code))
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(Epivar(i).Epiv_Perigr)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(Epivar(i).Epiv_Pososto)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(Epivar(i).Epiv_Poso)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(Epivar(i).Epiv_Hm_Lhks)
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).Checked = True
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Green
        Next

        ' Unchecked rows are appended after all checked ones and are unchecked and coloured red
        ' again.
        For i = 0 To Epivartemp.Length - 1
            lvw_PYR_ASF_EPIVAR.Items.Add(CStr(Epivartemp(i).Epiv_Code))
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(Epivartemp(i).Epiv_Perigr)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(Epivartemp(i).Epiv_Pososto)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(Epivartemp(i).Epiv_Poso)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(Epivartemp(i).Epiv_Hm_Lhks)
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).Checked = False
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red
        Next

        ' The 1163 check applies here exactly as it does for the discount list.
        If My_ASFYSAE = 1163 Then LoadColors(lvw_PYR_ASF_EPIVAR)

    End Sub


    '----------------------------------------------------------------------
    Private Sub Load_Paketa()
        '----------------------------------------------------------------------

        'ΦΟΡΤΩΣΗ ΚΑΤΗΓΟΡΙΩΝ ΠΡΟΓΡΑΜΜΑΤΩΝ ΑΣΦΑΛΙΣΗΣ
        '===============================================

        Dim rsPAKETA As New ADODB.Recordset
        ' When the category combo has no entries, the program combo is emptied and the query is
        ' skipped, which leaves the combo without even the prompt line.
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
            ' Only program rows of the current DIAFKLADOS with PYRSPA_ADRAN other than -1 are
            ' read, ordered by program code.
            .Open("SELECT PYRSPA_PAKET,PYRSPA_PERIG                  " & _
                  "FROM   PYRPAKETAA                                 " & _
                  "WHERE  PYRSPA_KLADOS    =  " & DIAFKLADOS & "      " & _
                  "AND    PYRSPA_ADRAN    <> -1                      " & _
                  "ORDER BY PYRSPA_PAKET  ASC                        ")
        End With

        cmb_PYR_ASF_PAKETO.Items.Clear()
        ' The prompt entry sits at index 0, so program rows start at index 1.
        cmb_PYR_ASF_PAKETO.Items.Add("ΕΠΙΛΕΞΤΕ ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ")
        Do While Not rsPAKETA.EOF
            ' Each entry is built from the code through STRZERO with width 3, a dash, the
            ' description through str_size with 200, and the code again through STRZERO with width
            ' 5, so the code appears at both ends of the text.
            cmb_PYR_ASF_PAKETO.Items.Add(STRZERO(rsPAKETA.Fields("PYRSPA_PAKET").Value, 3, "") & "-" & str_size(rsPAKETA.Fields("PYRSPA_PERIG").Value, 200) & STRZERO(rsPAKETA.Fields("PYRSPA_PAKET").Value, 5, ""))
            rsPAKETA.MoveNext()
        Loop
        rsPAKETA.Close()


        ' The count is at least one here because of the prompt, so the prompt ends up selected.
        If cmb_PYR_ASF_PAKETO.Items.Count > 0 Then cmb_PYR_ASF_PAKETO.SelectedIndex = 0
    End Sub
    '--------------------------------------------------------------------------------------------------------
    Private Sub Load_Praktores()
        '--------------------------------------------------------------------------------------------------------

        'ΦΟΡΤΩΣΗ ΤΟΥ ΧΡΗΣΤΗ
        '===================
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Str puts a leading space before a non-negative number and Trim strips it, so a
            ' license code of 1234 is compared as '1234' against PRAKT_ID.
            .Open("SELECT * FROM PRAKTORESB                         " & _
                  "WHERE PRAKT_ID = '" & Trim(Str(CDec(LicParameters.ASFCODE))) & "' " & _
                  "ORDER BY PRAKT_ID ASC, PRAKT_CODE ASC            ")
        End With

        cmb_CAR_ASF_PRA_CIF.Items.Clear()

        Do While Not rs.EOF
            ' The combo keeps only PRAKT_CODE values, and the name is looked up again on each
            ' selection.
            cmb_CAR_ASF_PRA_CIF.Items.Add(rs.Fields("PRAKT_CODE").Value)
            rs.MoveNext()
        Loop

        rs.Close()

        ' Setting SelectedIndex to 0 raises SelectedIndexChanged, which fills lblPraOnom for the
        ' first code.
        If cmb_CAR_ASF_PRA_CIF.Items.Count > 0 Then cmb_CAR_ASF_PRA_CIF.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' The label is blanked first and then set to whatever lblONom holds after get_praktora
    ''' receives the trimmed selected code, so the label follows each new selection.
    ''' </summary>
    Private Sub cmb_CAR_ASF_PRA_CIF_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmb_CAR_ASF_PRA_CIF.SelectedIndexChanged
        lblPraOnom.Text = ""
        Dim lblONom As String

        get_praktora(Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)), lblONom)
        lblPraOnom.Text = lblONom

    End Sub

End Class
