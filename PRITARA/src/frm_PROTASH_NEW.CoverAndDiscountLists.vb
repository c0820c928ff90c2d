' Fills three checkable list views from the server database and reorders them on request. Coverage
' codes come from KALYPSEIS, and two lists come from EKPTOS_EPIVAR, split by the IS_EKPTOS and
' IS_EPIVAR flags and limited to the branch held in pubKLADOS. Each Load_ method clears its list
' view and reads a read-only, forward-only recordset over connSERVER one row at a time. It adds
' one unchecked black item per row and then closes the recordset. The Arrange_ methods rebuild a
' filled list so checked items come first and unchecked items follow, with each group sorted by
' key. They read subitems by fixed index, so they depend on the column layout that the matching
' Load_ method creates.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form
    '-----------------------------------------------------------------------------------------
    '-------- THE CONTROLS CLASS -----------
    '---------------------------------------------------------------------------------------
#Region "Windows Form Designer generated code "
#End Region
	'-------------------------------------------------------------------------
	' Load_Kalypseis
	'--------------------------------------------------------------------------
    Private Sub Load_Kalypseis()

        ' The recordset uses a server-side, forward-only, read-only cursor, so the loop below can
        ' only walk it once from start to end with MoveNext. No edits go back through it.
        Dim rsCAR_KALYPS As New ADODB.Recordset
        With rsCAR_KALYPS
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Rows with SKA_ADRAN = 1 are left out. Ascending order by code means a freshly loaded
            ' list is already in code order before any Arrange_Kalypseis call.
            .Open("SELECT SKA_KALYPS,SKA_PERIG FROM   KALYPSEIS " & _
                "           WHERE  SKA_ADRAN <> 1       " & _
                "      ORDER BY SKA_KALYPS ASC     ")
        End With


        Me.lvw_CAR_ASF_KALYPS.Items.Clear()
        Do While Not rsCAR_KALYPS.EOF
            ' The Then branch is empty on purpose: a coverage for which Kalypsh_In_BasxrhB returns
            ' True is skipped, and only the Else branch adds an item.
            If Kalypsh_In_BasxrhB(CShort(rsCAR_KALYPS.Fields("SKA_KALYPS").Value)) = True Then
            Else
                ' For a non-negative number, Str puts a leading space before it, and Trim removes
                ' it. For example, code 5 becomes "5", not " 5".
                Me.lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(rsCAR_KALYPS.Fields("SKA_KALYPS").Value)))
                Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
                Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Black
                ' This sets the column layout that Arrange_Kalypseis relies on. The item text is
                ' the code, subitem 1 is SKA_PERIG, 2 is blank, 3 is number_format(0, 2, 7, 1),
                ' and 4 is blank.
                Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(rsCAR_KALYPS.Fields("SKA_PERIG").Value)
                Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
                Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                ' Tag "1" becomes the first part of the sort key in Arrange_Kalypseis. Items whose
                ' Tag is later set to something else are grouped apart from these when sorted.
                Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"
            End If
            rsCAR_KALYPS.MoveNext()
        Loop
        rsCAR_KALYPS.Close()
        rsCAR_KALYPS = Nothing

        FixKalypseisWidth()


    End Sub


    '---------------------------------------------------------------------
    '--------- Arrange Kalypseis--------------------------------------
    '-----------------------------------------------------------------------------
    Private Sub Arrange_Kalypseis()
        ' Each item is copied out into a Kal_Rec together with a string sort key before the list
        ' is cleared and rebuilt. The A arrays hold checked items and the B arrays hold unchecked
        ' ones.
        Dim I As Short
        Dim Array_Size As Short
        Dim Kalypseis_A() As Kal_Rec
        Dim t_Kalypseis_A() As String
        '--- Array 1 --- With Checked Kalypseis
        ReDim Kalypseis_A(Me.lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)
        ' With nothing checked, this is ReDim to -1. That gives a zero-length array, so the fill
        ' and re-add loops for group A simply do not run.
        ReDim t_Kalypseis_A(Me.lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)

        '--- Array 2 --- With UNChecked Kalypseis
        Dim Kalypseis_B() As Kal_Rec
        Dim t_Kalypseis_B() As String
        ' The B arrays get the rest of the items, so A plus B together hold every item exactly
        ' once.
        ReDim Kalypseis_B(Me.lvw_CAR_ASF_KALYPS.Items.Count - Me.lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)
        ReDim t_Kalypseis_B(Me.lvw_CAR_ASF_KALYPS.Items.Count - Me.lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)

        Array_Size = 0
        For I = 0 To CShort(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1)
            If Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Checked = True Then
                ' The key is the Tag text followed by STRZERO of the code with width 3. Text goes
                ' through CDec then CLng, so "12" becomes 12 before formatting. The string sort
                ' therefore compares Tag first and the formatted code after it.
                t_Kalypseis_A(Array_Size) = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Tag & Trim(STRZERO(CLng(CDec(Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Text.ToString)), 3))
                ' The code is kept as a Short. Text too large for Short, or text that is not
                ' numeric, makes this conversion throw before the list has been touched.
                Kalypseis_A(Array_Size).Kal_Code = CShort(CDec(Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Text))
                Kalypseis_A(Array_Size).Kal_Perigr = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).SubItems(1).Text
                ' Subitems 2 to 4 are copied as display text, so any formatting already in them
                ' comes back unchanged.
                Kalypseis_A(Array_Size).Kal_Kefal = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).SubItems(2).Text
                Kalypseis_A(Array_Size).Kal_Kath = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).SubItems(3).Text
                Kalypseis_A(Array_Size).Kal_Paket = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).SubItems(4).Text
                Kalypseis_A(Array_Size).Kal_Tag = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Tag
                Array_Size = Array_Size + 1
            End If
        Next


        ' The counter restarts so the second pass fills the B arrays from index 0.
        Array_Size = 0
        For I = 0 To CShort(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1)
            If Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Checked = False Then
                t_Kalypseis_B(Array_Size) = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Tag & Trim(STRZERO(CLng(CDec(Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Text.ToString)), 3))
                Kalypseis_B(Array_Size).Kal_Code = CShort(CDec(Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Text))
                Kalypseis_B(Array_Size).Kal_Perigr = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).SubItems(1).Text
                Kalypseis_B(Array_Size).Kal_Kefal = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).SubItems(2).Text
                Kalypseis_B(Array_Size).Kal_Kath = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).SubItems(3).Text
                Kalypseis_B(Array_Size).Kal_Paket = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).SubItems(4).Text
                Kalypseis_B(Array_Size).Kal_Tag = Me.lvw_CAR_ASF_KALYPS.Items.Item(I).Tag
                Array_Size = Array_Size + 1
            End If
        Next
        ' The list is cleared only after both passes, because the passes read their data from the
        ' items themselves.
        Me.lvw_CAR_ASF_KALYPS.Items.Clear()

        ' Array.Sort with two arrays reorders Kalypseis_A to match the sorted order of the keys in
        ' t_Kalypseis_A, keeping each record paired with its key.
        Array.Sort(t_Kalypseis_A, Kalypseis_A)

        Array.Sort(t_Kalypseis_B, Kalypseis_B)

        For I = 0 To CShort(Kalypseis_A.Length - 1)
            ' The text is rebuilt from the Short code with CStr. Any padding or decimal form in
            ' the earlier text is lost, for example "5.0" comes back as "5".
            Me.lvw_CAR_ASF_KALYPS.Items.Add(CStr(Kalypseis_A(I).Kal_Code))
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_A(I).Kal_Perigr)
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_A(I).Kal_Kefal)
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_A(I).Kal_Kath)
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_A(I).Kal_Paket)
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = True
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Black
            ' The Tag is restored so that a later Arrange_Kalypseis call builds the same keys
            ' again.
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = Kalypseis_A(I).Kal_Tag
        Next I


        ' Unchecked items are appended after all checked ones, so checked coverages always sit at
        ' the top.
        For I = 0 To CShort(Kalypseis_B.Length - 1)
            Me.lvw_CAR_ASF_KALYPS.Items.Add(CStr(Kalypseis_B(I).Kal_Code))
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_B(I).Kal_Perigr)
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_B(I).Kal_Kefal)
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_B(I).Kal_Kath)
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalypseis_B(I).Kal_Paket)
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Black
            Me.lvw_CAR_ASF_KALYPS.Items.Item(Me.lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = Kalypseis_B(I).Kal_Tag
        Next I
    End Sub


    '-------------------------------------------------------------------------
    ' Load_Ekptoseis
    '--------------------------------------------------------------------------
    Private Sub Load_Ekptoseis()
        ' The cursor settings are the same as in Load_Kalypseis: a single read-only forward pass.
        Dim rsCAR_EKPT As New ADODB.Recordset
        With rsCAR_EKPT
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' pubKLADOS is joined straight into the SQL text. Only rows of that branch with
            ' EKP_EPI_ADRAN not -1 and IS_EKPTOS = -1 are returned, ordered by key.
            .Open("SELECT * FROM EKPTOS_EPIVAR " & _
                "                  WHERE  EKP_EPI_KLAD_KEY =   " & pubKLADOS & " AND    EKP_EPI_ADRAN <> -1 " & _
                "                   AND    IS_EKPTOS     =  -1 " & _
                "                   ORDER BY EKP_EPI_KEY  ASC  " & _
                "                   ")

        End With


        Me.lvw_CAR_ASF_EKPTOS.Items.Clear()
        Do While Not rsCAR_EKPT.EOF
            ' The text is EKP_EPI_KEY. Subitem 2 is EKP_EPI_POSOSTO through number_format(…, 2, 7,
            ' 1) and subitem 3 is EKP_EPI_POSO through number_format(…, 0, 10, 1). A database Null
            ' in either column makes CDec throw.
            Me.lvw_CAR_ASF_EKPTOS.Items.Add(rsCAR_EKPT.Fields("EKP_EPI_KEY").Value)
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = False
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Black
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(rsCAR_EKPT.Fields("EKP_EPI_ONOM").Value)
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(CDec(rsCAR_EKPT.Fields("EKP_EPI_POSOSTO").Value), 2, 7, 1))
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(CDec(rsCAR_EKPT.Fields("EKP_EPI_POSO").Value), 0, 10, 1))
            rsCAR_EKPT.MoveNext()
        Loop
        rsCAR_EKPT.Close()
        rsCAR_EKPT = Nothing

    End Sub

    '------------------------------------------------------------------
    ' Arrange_Ekptoseis
    '------------------------------------------------------------------
    Private Sub Arrange_Ekptoseis()
        Dim I As Short
        Dim Array_Size As Short
        Dim Ekptoseis_A() As Ekpt_Rec
        ' Unlike coverages, the sort key here is the numeric code itself, held as Short. Ordering
        ' is therefore numeric (2 before 10) and no Tag takes part.
        Dim Symservei_A() As Short

        '--- Array 1 --- With Checked Ekptoseis
        ReDim Ekptoseis_A(Me.lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)
        ReDim Symservei_A(Me.lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)

        '--- Array 2 --- With UNChecked Ekptoseis
        Dim Ekptoseis_B() As Ekpt_Rec
        Dim Symservei_B() As Short
        ReDim Ekptoseis_B(Me.lvw_CAR_ASF_EKPTOS.Items.Count - Me.lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)
        ReDim Symservei_B(Me.lvw_CAR_ASF_EKPTOS.Items.Count - Me.lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)

        Array_Size = 0
        For I = 0 To CShort(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1)
            If Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).Checked = True Then
                ' With Option Strict Off, the Decimal from CDec is narrowed to Short implicitly.
                ' Non-numeric text or a value outside the Short range throws here.
                Symservei_A(Array_Size) = CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).Text)
                Ekptoseis_A(Array_Size).Ekpt_Code = CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).Text)
                Ekptoseis_A(Array_Size).Ekpt_Perigr = Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).SubItems(1).Text
                ' Percentage and amount are kept as their formatted display text, not as numbers.
                Ekptoseis_A(Array_Size).Ekpt_Pososto = Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).SubItems(2).Text
                Ekptoseis_A(Array_Size).Ekpt_Poso = Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).SubItems(3).Text
                Array_Size = Array_Size + 1
            End If
        Next

        ' The counter restarts for the unchecked pass into the B arrays.
        Array_Size = 0
        For I = 0 To CShort(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1)
            If Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).Checked = False Then
                Symservei_B(Array_Size) = CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).Text)
                Ekptoseis_B(Array_Size).Ekpt_Code = CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).Text)
                Ekptoseis_B(Array_Size).Ekpt_Perigr = Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).SubItems(1).Text
                Ekptoseis_B(Array_Size).Ekpt_Pososto = Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).SubItems(2).Text
                Ekptoseis_B(Array_Size).Ekpt_Poso = Me.lvw_CAR_ASF_EKPTOS.Items.Item(I).SubItems(3).Text
                Array_Size = Array_Size + 1
            End If
        Next

        ' The list is cleared only once both arrays hold copies of every item.
        Me.lvw_CAR_ASF_EKPTOS.Items.Clear()
        ' Each Ekpt_Rec array is reordered to follow its sorted Short keys.
        Array.Sort(Symservei_A, Ekptoseis_A)
        Array.Sort(Symservei_B, Ekptoseis_B)
        For I = 0 To CShort(Ekptoseis_A.Length - 1)
            Me.lvw_CAR_ASF_EKPTOS.Items.Add(CStr(Ekptoseis_A(I).Ekpt_Code))
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptoseis_A(I).Ekpt_Perigr)
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptoseis_A(I).Ekpt_Pososto)
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptoseis_A(I).Ekpt_Poso)
            ' Checked discounts are written back first and marked checked, and the unchecked group
            ' follows below.
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = True
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Black
        Next I

        For I = 0 To CShort(Ekptoseis_B.Length - 1)
            Me.lvw_CAR_ASF_EKPTOS.Items.Add(CStr(Ekptoseis_B(I).Ekpt_Code))
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptoseis_B(I).Ekpt_Perigr)
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptoseis_B(I).Ekpt_Pososto)
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekptoseis_B(I).Ekpt_Poso)
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = False
            Me.lvw_CAR_ASF_EKPTOS.Items.Item(Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Black
        Next I
    End Sub

    '------------------------------------------------------------------
    '---------- Load_Epivarinseis -------------------------------------
    '------------------------------------------------------------------
    Private Sub Load_Epivarinseis()
        ' Same single forward read-only pass as the other loaders.
        Dim rsCAR_EPIVAR As New ADODB.Recordset

        With rsCAR_EPIVAR
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' When My_ASFYSAE equals 1163, the row with EKP_EPI_KEY 72 is left out. Otherwise the
            ' query is the same, selecting rows flagged IS_EPIVAR = -1.
            If My_ASFYSAE = 1163 Then
                .Open("SELECT * FROM EKPTOS_EPIVAR " & _
                "                 WHERE  EKP_EPI_KLAD_KEY = " & pubKLADOS & " AND    EKP_EPI_ADRAN <> -1 " & _
                "                  AND    IS_EPIVAR     =  -1 " & _
                "                  AND    EKP_EPI_KEY  <>  72" & _
                "                  ORDER BY EKP_EPI_KEY  ASC  " & _
                "                   ")
            Else
                .Open("SELECT * FROM EKPTOS_EPIVAR " & _
                "                 WHERE  EKP_EPI_KLAD_KEY = " & pubKLADOS & " AND    EKP_EPI_ADRAN <> -1 " & _
                "                  AND    IS_EPIVAR     =  -1 " & _
                "                  ORDER BY EKP_EPI_KEY  ASC  " & _
                "                   ")
            End If


        End With

        Me.lvw_CAR_ASF_EPIVAR.Items.Clear()

        Do While Not rsCAR_EPIVAR.EOF
            ' The columns match Load_Ekptoseis: key, EKP_EPI_ONOM, then percentage and amount
            ' formatted the same way. Here Checked and ForeColor are set after the subitems, which
            ' gives the same result.
            Me.lvw_CAR_ASF_EPIVAR.Items.Add(rsCAR_EPIVAR.Fields("EKP_EPI_KEY").Value)
            Me.lvw_CAR_ASF_EPIVAR.Items.Item(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(rsCAR_EPIVAR.Fields("EKP_EPI_ONOM").Value)
            Me.lvw_CAR_ASF_EPIVAR.Items.Item(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(CDec(rsCAR_EPIVAR.Fields("EKP_EPI_POSOSTO").Value), 2, 7, 1))
            Me.lvw_CAR_ASF_EPIVAR.Items.Item(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(CDec(rsCAR_EPIVAR.Fields("EKP_EPI_POSO").Value), 0, 10, 1))
            Me.lvw_CAR_ASF_EPIVAR.Items.Item(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = False
            Me.lvw_CAR_ASF_EPIVAR.Items.Item(Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = Color.Black
            rsCAR_EPIVAR.MoveNext()
        Loop
        ' The recordset is closed once EOF is reached, after every matching row has been added.
        rsCAR_EPIVAR.Close()
        rsCAR_EPIVAR = Nothing
    End Sub


End Class
