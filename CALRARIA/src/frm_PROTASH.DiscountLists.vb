' Fills this form's discount and surcharge list views and its usage, package, agent and range
' combo boxes. Each loader opens a client-side, read-only, forward-only ADODB recordset on the
' shared connSERVER, clears its control, adds one entry per row and then closes the recordset.
' Load_Ekptoseis and Load_Epivarinseis give every item the column order key, description,
' percentage and amount. Arrange_Ekptoseis and Arrange_Epivarinseis depend on that order when they
' rebuild the lists. The SQL filters read pubKLADOS and LicParameters.ASFCODE, so these must be
' set before any loader runs.
Option Strict Off
Option Explicit On

Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class frm_PROTASH
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Lists the EKPTOS_EPIVAR rows for the current pubKLADOS whose IS_EKPTOS is -1 and whose
    ''' EKP_EPI_ADRAN is anything but -1, in ascending key order. Each row becomes an unchecked red
    ''' item.
    ''' </summary>
    Private Sub Load_Ekptoseis()

        Dim rsTEMP1 As New ADODB.Recordset

        With rsTEMP1
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' pubKLADOS is joined into the SQL text without quotes, so its string form must be
            ' usable as a literal in the WHERE clause.
            .Open("SELECT * FROM EKPTOS_EPIVAR                   " & _
                  "WHERE  EKP_EPI_KLAD_KEY =   " & pubKLADOS & _
                  " AND    EKP_EPI_ADRAN <> -1                    " & _
                  "AND    IS_EKPTOS     =  -1                    " & _
                  "ORDER BY EKP_EPI_KEY  ASC                     ")
        End With

        ' Clearing the list also drops any checks the user made earlier, so a reload starts with
        ' every discount unchecked.
        Me.lvw_CAR_ASF_EKPTOS.Items.Clear()

        Do While Not rsTEMP1.EOF

            Me.lvw_CAR_ASF_EKPTOS.Items.Add(rsTEMP1.Fields("EKP_EPI_KEY").Value)
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = False
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(rsTEMP1.Fields("EKP_EPI_ONOM").Value)
            ' Percentage and amount are stored only as the text that number_format returns.
            ' Arrange_Ekptoseis later copies that text unchanged, so the formatting survives
            ' rearranging. CDec throws if a field holds Null.
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(CDec(rsTEMP1.Fields("EKP_EPI_POSOSTO").Value), 2, 7, 1))
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(CDec(rsTEMP1.Fields("EKP_EPI_POSO").Value), 0, 10, 1))

            rsTEMP1.MoveNext()

        Loop

        rsTEMP1.Close()

        rsTEMP1 = Nothing

    End Sub
    ''' <summary>
    ''' Rebuilds the discount list with checked items first, shown in green and checked, then
    ''' unchecked items in red, each group sorted by numeric key. For example, keys 5 (checked), 2,
    ''' 9 (checked) and 4 come out as 5, 9, 2, 4. The arrays are sized from the current checked
    ''' count. If no item is checked, the bound is -1 and the checked arrays are empty, so their
    ''' loops below run zero times.
    ''' </summary>
    Private Sub Arrange_Ekptoseis()

        Dim iCOUNT As Short
        Dim tempCHECK_Ekptoseis(lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1) As Ekpt_Rec
        Dim i As Short
        Dim tempCHECK_KEY(lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1) As Short
        Dim tempUNCHECK_Ekptoseis(lvw_CAR_ASF_EKPTOS.Items.Count - lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1) As Ekpt_Rec
        Dim tempUNCHECK_KEY(lvw_CAR_ASF_EKPTOS.Items.Count - lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1) As Short

        iCOUNT = 0
        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If Me.lvw_CAR_ASF_EKPTOS.Items(i).Checked = True Then
                ' The key is read back from the item text through CDec and then CShort. Text
                ' outside the Short range makes CShort overflow. The key array and the record
                ' array are filled at the same index so they stay parallel for the sort.
                tempCHECK_KEY(iCOUNT) = CShort(CDec(Me.lvw_CAR_ASF_EKPTOS.Items(i).Text))
                tempCHECK_Ekptoseis(iCOUNT).Ekpt_Code = CShort(CDec(Me.lvw_CAR_ASF_EKPTOS.Items(i).Text))
                tempCHECK_Ekptoseis(iCOUNT).Ekpt_Perigr = Me.lvw_CAR_ASF_EKPTOS.Items(i).SubItems(1).Text
                tempCHECK_Ekptoseis(iCOUNT).Ekpt_Pososto = Me.lvw_CAR_ASF_EKPTOS.Items(i).SubItems(2).Text
                tempCHECK_Ekptoseis(iCOUNT).Ekpt_Poso = Me.lvw_CAR_ASF_EKPTOS.Items(i).SubItems(3).Text
                iCOUNT = iCOUNT + 1
            End If
        Next i

        iCOUNT = 0
        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If Me.lvw_CAR_ASF_EKPTOS.Items(i).Checked = False Then
                tempUNCHECK_KEY(iCOUNT) = CShort(CDec(Me.lvw_CAR_ASF_EKPTOS.Items(i).Text))
                tempUNCHECK_Ekptoseis(iCOUNT).Ekpt_Code = CShort(CDec(Me.lvw_CAR_ASF_EKPTOS.Items(i).Text))
                tempUNCHECK_Ekptoseis(iCOUNT).Ekpt_Perigr = Me.lvw_CAR_ASF_EKPTOS.Items(i).SubItems(1).Text
                tempUNCHECK_Ekptoseis(iCOUNT).Ekpt_Pososto = Me.lvw_CAR_ASF_EKPTOS.Items(i).SubItems(2).Text
                tempUNCHECK_Ekptoseis(iCOUNT).Ekpt_Poso = Me.lvw_CAR_ASF_EKPTOS.Items(i).SubItems(3).Text
                iCOUNT = iCOUNT + 1
            End If
        Next i

        ' The list is cleared only after every item has been copied into the arrays, which are now
        ' the sole source for rebuilding it.
        Me.lvw_CAR_ASF_EKPTOS.Items.Clear()

        ' Array.Sort with two arrays reorders the records by the matching keys. Checked keys 9 and
        ' 5 come out as 5 and 9, with their records moved along with them.
        System.Array.Sort(tempCHECK_KEY, tempCHECK_Ekptoseis)
        System.Array.Sort(tempUNCHECK_KEY, tempUNCHECK_Ekptoseis)

        For i = 0 To tempCHECK_Ekptoseis.Length - 1
            Me.lvw_CAR_ASF_EKPTOS.Items.Add(CStr(tempCHECK_Ekptoseis(i).Ekpt_Code))
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(tempCHECK_Ekptoseis(i).Ekpt_Perigr)
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(tempCHECK_Ekptoseis(i).Ekpt_Pososto)
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(tempCHECK_Ekptoseis(i).Ekpt_Poso)
            ' Checked and colour are set again because the rebuilt items are new objects that
            ' carry no state from the cleared ones.
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = True
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Green
        Next i

        For i = 0 To tempUNCHECK_Ekptoseis.Length - 1
            Me.lvw_CAR_ASF_EKPTOS.Items.Add(CStr(tempUNCHECK_Ekptoseis(i).Ekpt_Code))
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(tempUNCHECK_Ekptoseis(i).Ekpt_Perigr)
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(tempUNCHECK_Ekptoseis(i).Ekpt_Pososto)
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(tempUNCHECK_Ekptoseis(i).Ekpt_Poso)
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = False
            Me.lvw_CAR_ASF_EKPTOS.Items(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
        Next i

    End Sub
    ''' <summary>
    ''' Does the same as Load_Ekptoseis for rows flagged IS_EPIVAR = -1 and fills the surcharge
    ''' list. Each item gets its sub-items before it is marked unchecked and red.
    ''' </summary>
    Private Sub Load_Epivarinseis()

        Dim rsTEMP1 As New ADODB.Recordset

        With rsTEMP1
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' pubKLADOS is joined into the SQL without quotes, the same as in the discount query.
            .Open("SELECT * FROM EKPTOS_EPIVAR                 " & _
                  "WHERE  EKP_EPI_KLAD_KEY = " & pubKLADOS & _
                  " AND    EKP_EPI_ADRAN <> -1                  " & _
                  "AND    IS_EPIVAR     =  -1                  " & _
                  "ORDER BY EKP_EPI_KEY  ASC                   ")
        End With

        Me.lvw_CAR_ASF_EPIVAR.Items.Clear()

        Do While Not rsTEMP1.EOF

            Me.lvw_CAR_ASF_EPIVAR.Items.Add(rsTEMP1.Fields("EKP_EPI_KEY").Value)
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(rsTEMP1.Fields("EKP_EPI_ONOM").Value)
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(CDec(rsTEMP1.Fields("EKP_EPI_POSOSTO").Value), 2, 7, 1))
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(CDec(rsTEMP1.Fields("EKP_EPI_POSO").Value), 0, 10, 1))
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = False
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            rsTEMP1.MoveNext()

        Loop

        rsTEMP1.Close()

        rsTEMP1 = Nothing

    End Sub
    ''' <summary>
    ''' Reorders the surcharge list in the same way as Arrange_Ekptoseis: checked items go first in
    ''' green, unchecked items follow in red, and each group is sorted by key. Its results rely on
    ''' Load_Epivarinseis having put the key in the item text and the description, percentage and
    ''' amount in sub-items 1 to 3.
    ''' </summary>
    Private Sub Arrange_Epivarinseis()

        Dim iCOUNT As Short
        Dim tempCHECK_EPIvarinseis(Me.lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1) As Epiv_Rec
        Dim i As Short
        Dim tempCHECK_KEY(lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1) As Short
        Dim tempUNCHECK_EPIvarinseis(Me.lvw_CAR_ASF_EPIVAR.Items.Count - Me.lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1) As Epiv_Rec
        Dim tempUNCHECK_KEY(Me.lvw_CAR_ASF_EPIVAR.Items.Count - Me.lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1) As Short

        iCOUNT = 0
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If Me.lvw_CAR_ASF_EPIVAR.Items(i).Checked = True Then
                ' CDec and then CShort convert the item text to the sort key. That text was
                ' written by Load_Epivarinseis or by an earlier rearrange.
                tempCHECK_KEY(iCOUNT) = CShort(CDec(Me.lvw_CAR_ASF_EPIVAR.Items(i).Text))
                tempCHECK_EPIvarinseis(iCOUNT).Epiv_Code = CShort(CDec(Me.lvw_CAR_ASF_EPIVAR.Items(i).Text))
                tempCHECK_EPIvarinseis(iCOUNT).Epiv_Perigr = Me.lvw_CAR_ASF_EPIVAR.Items(i).SubItems(1).Text
                tempCHECK_EPIvarinseis(iCOUNT).Epiv_Pososto = Me.lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text
                tempCHECK_EPIvarinseis(iCOUNT).Epiv_Poso = Me.lvw_CAR_ASF_EPIVAR.Items(i).SubItems(3).Text
                iCOUNT = iCOUNT + 1
            End If
        Next i

        iCOUNT = 0
        For i = 0 To Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If Me.lvw_CAR_ASF_EPIVAR.Items(i).Checked = False Then
                tempUNCHECK_KEY(iCOUNT) = CShort(CDec(Me.lvw_CAR_ASF_EPIVAR.Items(i).Text))
                tempUNCHECK_EPIvarinseis(iCOUNT).Epiv_Code = CShort(CDec(Me.lvw_CAR_ASF_EPIVAR.Items(i).Text))
                tempUNCHECK_EPIvarinseis(iCOUNT).Epiv_Perigr = Me.lvw_CAR_ASF_EPIVAR.Items(i).SubItems(1).Text
                tempUNCHECK_EPIvarinseis(iCOUNT).Epiv_Pososto = Me.lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text
                tempUNCHECK_EPIvarinseis(iCOUNT).Epiv_Poso = Me.lvw_CAR_ASF_EPIVAR.Items(i).SubItems(3).Text
                iCOUNT = iCOUNT + 1
            End If
        Next i

        ' The list is cleared only after both passes have copied every item into the arrays.
        Me.lvw_CAR_ASF_EPIVAR.Items.Clear()

        ' Each record array is sorted by its parallel key array, so every record keeps its own
        ' key.
        System.Array.Sort(tempCHECK_KEY, tempCHECK_EPIvarinseis)
        System.Array.Sort(tempUNCHECK_KEY, tempUNCHECK_EPIvarinseis)

        For i = 0 To tempCHECK_EPIvarinseis.Length - 1
            Me.lvw_CAR_ASF_EPIVAR.Items.Add(CStr(tempCHECK_EPIvarinseis(i).Epiv_Code))
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(tempCHECK_EPIvarinseis(i).Epiv_Perigr)
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(tempCHECK_EPIvarinseis(i).Epiv_Pososto)
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(tempCHECK_EPIvarinseis(i).Epiv_Poso)
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = True
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Green
        Next i

        For i = 0 To tempUNCHECK_EPIvarinseis.Length - 1
            Me.lvw_CAR_ASF_EPIVAR.Items.Add(CStr(tempUNCHECK_EPIvarinseis(i).Epiv_Code))
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(tempUNCHECK_EPIvarinseis(i).Epiv_Perigr)
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(tempUNCHECK_EPIvarinseis(i).Epiv_Pososto)
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(tempUNCHECK_EPIvarinseis(i).Epiv_Poso)
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = False
            Me.lvw_CAR_ASF_EPIVAR.Items(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red
        Next i

    End Sub
    ''' <summary>
    ''' Lists every XRHSEIS row in the usage combo box, in key order. Each entry is the key through
    ''' STRZERO with 3, a hyphen, XRH_ANAL through str_size with 96, and then the key again through
    ''' STRZERO with 10.
    ''' </summary>
    Private Sub Load_Xrhseis()

        Dim rsTEMP1 As New ADODB.Recordset

        With rsTEMP1
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT XRH_KEY,XRH_ANAL" & _
                  " FROM   XRHSEIS          " & _
                  "ORDER BY XRH_KEY  ASC   ")
        End With

        Me.cmb_CAR_ASF_XRH_KEY.Items.Clear()

        Do While Not rsTEMP1.EOF

            ' The entry text holds the key at both its start and its end. It is the only value
            ' stored in the combo box, because nothing else is attached to the item.
            Me.cmb_CAR_ASF_XRH_KEY.Items.Add(STRZERO(CLng(rsTEMP1.Fields("XRH_KEY").Value), 3, "") & "-" & str_size(CStr(rsTEMP1.Fields("XRH_ANAL").Value), 96) & STRZERO(CLng(rsTEMP1.Fields("XRH_KEY").Value), 10, ""))

            rsTEMP1.MoveNext()

        Loop

        rsTEMP1.Close()

        rsTEMP1 = Nothing

    End Sub
    ''' <summary>
    ''' Lists the PAKETAA rows whose SPA_ADRAN is not 1 in the package combo box, ordered by
    ''' SPA_PAKET. It builds each entry like Load_Xrhseis, using 71 for the description and 5 for
    ''' the trailing key.
    ''' </summary>
    Private Sub Load_Paketa()

        Dim rsTEMP1 As New ADODB.Recordset

        With rsTEMP1
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT SPA_PAKET,SPA_PERIG" & _
                  " FROM   PAKETAA             " & _
                  "WHERE SPA_ADRAN <> 1       " & _
                  "ORDER BY SPA_PAKET  ASC    ")
        End With

        Me.cmb_CAR_ASF_PAKET_KEY.Items.Clear()

        Do While Not rsTEMP1.EOF

            ' CLng throws if SPA_PAKET is Null, and CStr throws if SPA_PERIG is Null.
            Me.cmb_CAR_ASF_PAKET_KEY.Items.Add(STRZERO(CLng(rsTEMP1.Fields("SPA_PAKET").Value), 3, "") & "-" & str_size(CStr(rsTEMP1.Fields("SPA_PERIG").Value), 71) & STRZERO(CLng(rsTEMP1.Fields("SPA_PAKET").Value), 5, ""))

            rsTEMP1.MoveNext()

        Loop

        rsTEMP1.Close()

        rsTEMP1 = Nothing

    End Sub
    ''' <summary>
    ''' Offers the whole numbers from LicParameters.MIN_METAV_DIKEO to MAX_METAV_DIKEO, with both
    ''' ends included, and preselects the one equal to AUT_METAV_DIKEO. With 1, 5 and 3 the list
    ''' holds 1 to 5 and index 2 is selected.
    ''' </summary>
    Private Sub Load_Metav_Dikeo()

        ' The label and combo box are hidden first, so they stay hidden when METAV_DIKEO is off or
        ' when MIN is greater than MAX and no item is added.
        Me.lblMETAV_DIKEO.Visible = False
        Me.cmbMETAV_DIKEO.Visible = False

        Me.cmbMETAV_DIKEO.Items.Clear()

        If LicParameters.METAV_DIKEO Then

            For i As Integer = LicParameters.MIN_METAV_DIKEO To LicParameters.MAX_METAV_DIKEO
                Me.cmbMETAV_DIKEO.Items.Add(i)
            Next i

            If Me.cmbMETAV_DIKEO.Items.Count > 0 Then
                ' If no item equals AUT_METAV_DIKEO, the loop ends without selecting anything. The
                ' combo box is shown anyway, with no selection.
                For i As Integer = 0 To Me.cmbMETAV_DIKEO.Items.Count - 1
                    If CDec(Me.cmbMETAV_DIKEO.Items(i)) = LicParameters.AUT_METAV_DIKEO Then
                        Me.cmbMETAV_DIKEO.SelectedIndex = i
                        Exit For
                    End If
                Next i
                Me.lblMETAV_DIKEO.Visible = True
                Me.cmbMETAV_DIKEO.Visible = True
            End If

        End If

    End Sub
    ''' <summary>
    ''' Lists the PRAKT_CODE values of the PRAKTORESB rows whose PRAKT_ID matches
    ''' LicParameters.ASFCODE, ordered by PRAKT_ID and then PRAKT_CODE. If any row is found, the
    ''' first code is selected.
    ''' </summary>
    Private Sub Load_Praktores()

        Dim rsTEMP1 As New ADODB.Recordset

        With rsTEMP1
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' ASFCODE goes through CDec, Str and Trim before it is quoted. Str puts a leading
            ' space before a positive number and Trim removes it, so 123 becomes " 123" and then
            ' "123".
            .Open("SELECT * FROM PRAKTORESB                         " & _
                  "WHERE PRAKT_ID = '" & Trim(Str(CDec(LicParameters.ASFCODE))) & "' " & _
                  "ORDER BY PRAKT_ID ASC, PRAKT_CODE ASC            ")
        End With

        Me.cmb_CAR_ASF_PRA_CIF.Items.Clear()

        Do While Not rsTEMP1.EOF
            Me.cmb_CAR_ASF_PRA_CIF.Items.Add(rsTEMP1.Fields("PRAKT_CODE").Value)
            rsTEMP1.MoveNext()
        Loop

        rsTEMP1.Close()

        ' The first code is selected only when at least one row was loaded. Setting index 0 on an
        ' empty combo box would throw.
        If Me.cmb_CAR_ASF_PRA_CIF.Items.Count > 0 Then
            Me.cmb_CAR_ASF_PRA_CIF.SelectedIndex = 0
        End If

        rsTEMP1 = Nothing

    End Sub

End Class
