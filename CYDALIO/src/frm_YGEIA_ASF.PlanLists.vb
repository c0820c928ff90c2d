' Fills the list and combo controls of this form from the server database. Each Load_ routine
' opens an ADODB recordset on the shared connSERVER connection with a query built by string
' concatenation, clears its control, adds one entry per row, closes the recordset and selects the
' first entry if there is one. Arrange_Epivarinseis works on the rows Load_Epivarinseis put into
' lvw_PYR_ASF_EPIVAR: it puts checked rows first in green and unchecked rows after in red. Plan
' combos hold entries made of str_size(description, 150) followed by str_size(code, 3).
' Load_NosokomTheshApall reads the code back from characters 151 to 153 of the selected
' cmbNOSOKOM1_YGEIA entry, so Load_Nosokom must run before it.
Imports ADODB
Imports C1.Win.C1FlexGrid
Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl

    ' 1. YGEIA  ASF EPIVARINSEIS
    '=========================================
    Private Sub Load_Epivarinseis()
        ' The recordset is client-side, forward-only and read-only. CacheSize and PageSize of 1
        ' only change how rows are fetched, not which rows come back.
        Dim rs As New Recordset
        With rs
            ' 1. Record Set Creation 
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            ' 2. Record Set Opening 
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' YGIAKLADOS is joined into the query without quotes, so it must hold a numeric value.
            ' Rows must have EKP_EPI_ADRAN other than -1 and IS_EPIVAR equal to -1, and they come
            ' back in ascending key order.
            .Open("SELECT EKP_EPI_KEY    ," & _
                  "EKP_EPI_ONOM," & _
                  "                 EKP_EPI_POSOSTO," & _
                  "EKP_EPI_POSO " & _
                  "           FROM   EKPTOS_EPIVAR  " & _
                  "                        WHERE  EKP_EPI_KLAD_KEY = " & _
            YGIAKLADOS & "    " & _
                  "AND    EKP_EPI_ADRAN <> -1  " & _
                  "                   AND    IS_EPIVAR     =  -1  " & _
                  "                   ORDER BY EKP_EPI_KEY  ASC    " & _
                  "                  ")
        End With
        ' Each call replaces the whole list, so any checks the user set before are lost.
        lvw_PYR_ASF_EPIVAR.Items.Clear()
        ' 3. Record Set Filling With Values
        While Not rs.EOF
            ' The key is the item text, and sub-items 1 to 4 hold name, percentage, amount and a
            ' blank column. Arrange_Epivarinseis reads sub-items by these positions, so this
            ' column order must not change.
            lvw_PYR_ASF_EPIVAR.Items.Add(rs.Fields("EKP_EPI_KEY").Value)
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(rs.Fields("EKP_EPI_ONOM").Value)
            ' A null field fails in the conversion to Decimal before number_format runs. The
            ' percentage uses the arguments 2, 7, 1 and the amount uses 0, 10, 1.
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(CType(rs.Fields("EKP_EPI_POSOSTO").Value, Decimal), 2, 7, 1))
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(CType(rs.Fields("EKP_EPI_POSO").Value, Decimal), 0, 10, 1))
            ' This single-space column is copied into Epiv_Hm_Lhks when the rows are rearranged.
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(" ")
            ' Every row loads unchecked and red, the same look Arrange_Epivarinseis gives to
            ' unchecked rows.
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).Checked = False
            lvw_PYR_ASF_EPIVAR.Items(lvw_PYR_ASF_EPIVAR.Items.Count - 1).ForeColor = Color.Red
            rs.MoveNext()
        End While
        rs.Close()
    End Sub
    ''' <summary>
    ''' Copies each row into one of two Epiv_Rec arrays, clears the list and re-adds the rows:
    ''' checked rows first in green, then unchecked rows in red, each group in ascending numeric key
    ''' order. For example, keys 5 (checked), 2, 8 (checked), 1 come back as 5, 8, 1, 2.
    ''' </summary>
    Private Sub Arrange_Epivarinseis()
        Dim cnt_Nai, cnt_loop As Short
        Dim vepa_nai(), vepa_oxi() As Epiv_Rec
        Dim nn(), no() As Short
        ' The arrays are sized from the checked count and the remaining count. When a group is
        ' empty, ReDim with upper bound -1 gives a zero-length array, and that group's loops run
        ' zero times.
        ReDim vepa_nai(Me.lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim nn(Me.lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim vepa_oxi(Me.lvw_PYR_ASF_EPIVAR.Items.Count - Me.lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim no(Me.lvw_PYR_ASF_EPIVAR.Items.Count - Me.lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1)
        cnt_Nai = 0
        For cnt_loop = 0 To Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).Checked Then
                ' nn holds the same key as Epiv_Code so it can serve as the sort key. The text
                ' goes through CDec and then Short, so a key that is not numeric, or is outside
                ' the Short range, throws here.
                nn(cnt_Nai) = CType(CDec(Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).Text), Short)
                vepa_nai(cnt_Nai).Epiv_Code = CType(CDec(Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).Text), Short)
                vepa_nai(cnt_Nai).Epiv_Perigr = Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).SubItems(1).Text
                ' Percentage, amount and the fifth column are copied as displayed text, so the
                ' formatting from Load_Epivarinseis carries over without being recomputed.
                vepa_nai(cnt_Nai).Epiv_Pososto = Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).SubItems(2).Text
                vepa_nai(cnt_Nai).Epiv_Poso = Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).SubItems(3).Text
                vepa_nai(cnt_Nai).Epiv_Hm_Lhks = Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).SubItems(4).Text
                cnt_Nai = cnt_Nai + 1
            End If
        Next
        ' The counter is reset so that unchecked rows fill vepa_oxi from index 0.
        cnt_Nai = 0
        For cnt_loop = 0 To Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If Not Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).Checked Then
                no(cnt_Nai) = CType(CDec(Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).Text), Short)
                vepa_oxi(cnt_Nai).Epiv_Code = CType(CDec(Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).Text), Short)
                vepa_oxi(cnt_Nai).Epiv_Perigr = Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).SubItems(1).Text
                vepa_oxi(cnt_Nai).Epiv_Pososto = Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).SubItems(2).Text
                vepa_oxi(cnt_Nai).Epiv_Poso = Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).SubItems(3).Text
                vepa_oxi(cnt_Nai).Epiv_Hm_Lhks = Me.lvw_PYR_ASF_EPIVAR.Items(cnt_loop).SubItems(4).Text
                cnt_Nai = cnt_Nai + 1
            End If
        Next
        ' The list is cleared only after both arrays are filled, because the arrays are read from
        ' the list itself.
        Me.lvw_PYR_ASF_EPIVAR.Items.Clear()
        ' Array.Sort with a key array reorders vepa_nai to follow nn in ascending order. This sort
        ' is not stable, so rows with duplicate keys may come out in any order.
        Array.Sort(nn, vepa_nai)
        Array.Sort(no, vepa_oxi)
        For cnt_loop = 0 To vepa_nai.Length - 1
            ' The item text is rebuilt from the Short key, so it shows the plain number and not
            ' the text it had before.
            Me.lvw_PYR_ASF_EPIVAR.Items.Add(vepa_nai(cnt_loop).Epiv_Code)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(vepa_nai(cnt_loop).Epiv_Perigr)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(vepa_nai(cnt_loop).Epiv_Pososto)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(vepa_nai(cnt_loop).Epiv_Poso)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(vepa_nai(cnt_loop).Epiv_Hm_Lhks)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).Checked = True
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).ForeColor = Color.Green
        Next cnt_loop
        For cnt_loop = 0 To vepa_oxi.Length - 1
            Me.lvw_PYR_ASF_EPIVAR.Items.Add(vepa_oxi(cnt_loop).Epiv_Code)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(vepa_oxi(cnt_loop).Epiv_Perigr)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(vepa_oxi(cnt_loop).Epiv_Pososto)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(vepa_oxi(cnt_loop).Epiv_Poso)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(vepa_oxi(cnt_loop).Epiv_Hm_Lhks)
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).Checked = False
            Me.lvw_PYR_ASF_EPIVAR.Items(Me.lvw_PYR_ASF_EPIVAR.Items.Count - 1).ForeColor = Color.Red
        Next cnt_loop
        ' LoadColors runs only when My_ASFYSAE equals 1163. With any other value, the green and
        ' red just set stay in place.
        If My_ASFYSAE = 1163 Then Call LoadColors(Me.lvw_PYR_ASF_EPIVAR)
    End Sub
    ' 23.YGEIA  ASF PRAKTORES
    '=========================================
    Private Sub Load_Praktores()
        ' Fills cmb_CAR_ASF_PRA_CIF with every PRAKT_CODE whose PRAKT_ID matches
        ' LicParameters.ASFCODE.
        Dim rs As New Recordset
        With rs
            ' 1. Record Set Creation 
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            ' 2. Record Set Opening 
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Str puts a leading space before a non-negative number, and Trim removes it, so the
            ' quoted value compares as '12' and not ' 12'. Because PRAKT_ID is fixed by the WHERE
            ' clause, the ordering in effect goes by PRAKT_CODE alone.
            .Open("SELECT * FROM PRAKTORESB  " & _
                  "                       WHERE PRAKT_ID = '" & Trim(Str(CDec(LicParameters.ASFCODE))) & "' ORDER BY PRAKT_ID ASC, PRAKT_CODE ASC  " & _
                  "          ")
        End With
        cmb_CAR_ASF_PRA_CIF.Items.Clear()
        ' 3. Recordset Filling With Values
        While Not rs.EOF
            cmb_CAR_ASF_PRA_CIF.Items.Add(rs.Fields("PRAKT_CODE").Value)
            rs.MoveNext()
        End While
        rs.Close()
        ' An empty result leaves the combo with no selection.
        If cmb_CAR_ASF_PRA_CIF.Items.Count > 0 Then
            cmb_CAR_ASF_PRA_CIF.SelectedIndex = 0
        End If
    End Sub
    ' 2. YGEIA  ASF  NOSOKOMEIAKO
    '=========================================
    Private Sub Load_Nosokom(ByVal AsfAA As Short)
        Dim rs As New Recordset
        Dim i As Integer
        Dim fylos_Str As String
        ' The selected position in cmb_PYR_ASF_PLASTO1_YGEIA, plus one, becomes a PLAN_FYLO value,
        ' and 9 is always added to the list. Index 1 gives "(2,9)". No selection (index -1) gives
        ' "(0,9)".
        i = cmb_PYR_ASF_PLASTO1_YGEIA.SelectedIndex + 1
        fylos_Str = i.ToString.Trim
        fylos_Str = "(" & fylos_Str & ",9)"
        With rs
            ' 1. Record Set Creation 
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            ' 2. Record Set Opening 
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' An AsfAA of 1 returns every matching plan, and any other value also leaves out
            ' PLAN_CODE 15. Unlike the other plan lists, both queries order by PLAN_AA, not
            ' PLAN_CODE.
            If AsfAA = 1 Then
                .Open("SELECT  PLAN_PERIGR,PLAN_CODE " & _
                "          FROM   YGEIA_PLAN  " & _
                "                       WHERE  PLAN_TYPE = " & TypeNosokom & "  AND    PLAN_FYLO IN " & fylos_Str & "  " & _
                "                 ORDER  BY PLAN_AA  ASC    " & _
                "               ")
            Else
                .Open("SELECT  PLAN_PERIGR,PLAN_CODE " & _
               "          FROM   YGEIA_PLAN  " & _
               "                       WHERE  PLAN_TYPE = " & TypeNosokom & "  AND    PLAN_FYLO IN " & fylos_Str & "   AND    PLAN_CODE <> 15 " & _
               "                 ORDER  BY PLAN_AA  ASC    " & _
               "               ")
            End If
        End With
        cmbNOSOKOM1_YGEIA.Items.Clear()
        ' The placeholder always sits at index 0, so real plans start at index 1 and the Count
        ' check that follows always passes. Load_NosokomTheshApall treats index 0 as "no plan
        ' chosen".
        cmbNOSOKOM1_YGEIA.Items.Add("Επιλέξτε Πρόγραμμα")
        ' 3. Recordset Filling With Values
        While Not rs.EOF
            ' Load_NosokomTheshApall takes the code back from characters 151 to 153. That lines up
            ' only when str_size returns exactly 150 characters for the description.
            cmbNOSOKOM1_YGEIA.Items.Add(str_size(rs.Fields("PLAN_PERIGR").Value, 150) & str_size(rs.Fields("PLAN_CODE").Value, 3))
            rs.MoveNext()
        End While
        rs.Close()
        If cmbNOSOKOM1_YGEIA.Items.Count > 0 Then
            cmbNOSOKOM1_YGEIA.SelectedIndex = 0
        End If
    End Sub
    ' 3. YGEIA  ASF  EKSONOSOKOMEIAKO
    '=========================================
    Private Sub Load_EksoNosokom()
        ' Works like Load_Nosokom for TypeEksoNosokom plans, except there is no PLAN_FYLO filter,
        ' no excluded code, and the order is by PLAN_CODE.
        Dim rs As New Recordset
        With rs
            ' 1. Record Set Creation 
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            ' 2. Record Set Opening 
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  PLAN_PERIGR,PLAN_CODE " & _
                  "          FROM   YGEIA_PLAN  " & _
                  "                       WHERE  PLAN_TYPE = " & TypeEksoNosokom & "  " & _
                  "                 ORDER  BY PLAN_CODE  ASC    " & _
                  "               ")
        End With
        cmbEKSONOSOKOM1_YGEIA.Items.Clear()
        cmbEKSONOSOKOM1_YGEIA.Items.Add("Επιλέξτε Πρόγραμμα")
        ' 3. Recordset Filling With Values
        While Not rs.EOF
            ' The entries use the same 150-plus-3 layout, so a code can be read from characters
            ' 151 to 153 in the same way.
            cmbEKSONOSOKOM1_YGEIA.Items.Add(str_size(rs.Fields("PLAN_PERIGR").Value, 150) & str_size(rs.Fields("PLAN_CODE").Value, 3))
            rs.MoveNext()
        End While
        rs.Close()
        If cmbEKSONOSOKOM1_YGEIA.Items.Count > 0 Then
            cmbEKSONOSOKOM1_YGEIA.SelectedIndex = 0
        End If
    End Sub
    ' 31.YGEIA  ASF  SOVARES
    '=========================================
    Private Sub Load_Sovares()
        ' Loads TypeSovares plans into cmbSOVARES1_YGEIA in the same layout and PLAN_CODE order as
        ' the other plan combos.
        Dim rs As New Recordset
        With rs
            ' 1. Record Set Creation 
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            ' 2. Record Set Opening 
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  PLAN_PERIGR,PLAN_CODE " & _
                  "          FROM   YGEIA_PLAN  " & _
                  "                       WHERE  PLAN_TYPE = " & TypeSovares & "  " & _
                  "                 ORDER  BY PLAN_CODE  ASC    " & _
                  "               ")
        End With
        cmbSOVARES1_YGEIA.Items.Clear()
        ' The placeholder at index 0 means a real plan is chosen only when SelectedIndex is 1 or
        ' more.
        cmbSOVARES1_YGEIA.Items.Add("Επιλέξτε Πρόγραμμα")
        ' 3. Recordset Filling With Values
        While Not rs.EOF
            cmbSOVARES1_YGEIA.Items.Add(str_size(rs.Fields("PLAN_PERIGR").Value, 150) & str_size(rs.Fields("PLAN_CODE").Value, 3))
            rs.MoveNext()
        End While
        rs.Close()
        If cmbSOVARES1_YGEIA.Items.Count > 0 Then
            cmbSOVARES1_YGEIA.SelectedIndex = 0
        End If
    End Sub
    ' 32.YGEIA  ASF  PROSWPIKO
    '=========================================
    Private Sub Load_Proswpiko()
        ' Loads TypeProswpiko plans into cmbPROS1_YGEIA with the same placeholder and layout.
        Dim rs As New Recordset
        With rs
            ' 1. Record Set Creation 
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            ' 2. Record Set Opening 
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT PLAN_PERIGR,PLAN_CODE " & _
                  "          FROM   YGEIA_PLAN  " & _
                  "                       WHERE  PLAN_TYPE = " & TypeProswpiko & "  " & _
                  "                ORDER  BY PLAN_CODE  ASC    " & _
                  "              ")
        End With
        cmbPROS1_YGEIA.Items.Clear()
        cmbPROS1_YGEIA.Items.Add("Επιλέξτε Πρόγραμμα")
        ' 3. Recordset Filling With Values
        While Not rs.EOF
            cmbPROS1_YGEIA.Items.Add(str_size(rs.Fields("PLAN_PERIGR").Value, 150) & str_size(rs.Fields("PLAN_CODE").Value, 3))
            rs.MoveNext()
        End While
        rs.Close()
        If cmbPROS1_YGEIA.Items.Count > 0 Then
            cmbPROS1_YGEIA.SelectedIndex = 0
        End If
    End Sub
    ' 33.YGEIA  ASF  APOLEIES
    '=========================================
    Private Sub Load_ApolEis()
        ' Loads TypeApolEis plans into cmb_PROSAPOLEIS1_YGEIA. Only the placeholder text differs
        ' from the other plan combos.
        Dim rs As New Recordset
        With rs
            ' 1. Record Set Creation 
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            ' 2. Record Set Opening 
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  PLAN_PERIGR,PLAN_CODE " & _
                  "          FROM   YGEIA_PLAN  " & _
                  "                       WHERE  PLAN_TYPE = " & TypeApolEis & "  " & _
                  "                 ORDER  BY PLAN_CODE  ASC    " & _
                  "               ")
        End With
        cmb_PROSAPOLEIS1_YGEIA.Items.Clear()
        cmb_PROSAPOLEIS1_YGEIA.Items.Add("Επιλέξτε Πρόγραμμα Απώλειας Εισοδήματος")
        ' 3. Recordset Filling With Values
        While Not rs.EOF
            cmb_PROSAPOLEIS1_YGEIA.Items.Add(str_size(rs.Fields("PLAN_PERIGR").Value, 150) & str_size(rs.Fields("PLAN_CODE").Value, 3))
            rs.MoveNext()
        End While
        rs.Close()
        If cmb_PROSAPOLEIS1_YGEIA.Items.Count > 0 Then
            cmb_PROSAPOLEIS1_YGEIA.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Fills cmbTHESH1_YGEIA and cmbAPALL1_YGEIA from two queries for the plan chosen in
    ''' cmbNOSOKOM1_YGEIA. When the placeholder at index 0 is selected, both combos are emptied and
    ''' nothing is queried.
    ''' </summary>
    Private Sub Load_NosokomTheshApall()
        Dim rs_T As New Recordset
        If cmbNOSOKOM1_YGEIA.SelectedIndex = 0 Then
            Me.cmbTHESH1_YGEIA.Items.Clear()
            Me.cmbAPALL1_YGEIA.Items.Clear()
            Exit Sub
        End If
        ' The plan code is taken from characters 151 to 153 of the selected entry, trimmed and
        ' converted with CDec. For example, a tail of " 12" gives 12. A blank or non-numeric tail
        ' makes CDec throw before the query runs.
        With rs_T
            ' 1. Record Set Creation 
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            ' 2. Record Set Opening 
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Thesh
            .Open("SELECT  PLAN_THESH " & _
                  "          FROM   YGEIA_PLAN_THESH  " & _
                  "                       WHERE  PLAN_TYPE = " & TypeNosokom & "  " & _
                  "                AND    PLAN_CODE = " & CDec(Trim(Mid(CStr(cmbNOSOKOM1_YGEIA.Items(Me.cmbNOSOKOM1_YGEIA.SelectedIndex)), 151, 3))) & " ORDER  BY PLAN_THESH  ASC    " & _
                  "              ")
        End With
        ' The THESH combo is cleared only after the query has opened, so a failing query leaves
        ' its old entries in place.
        Me.cmbTHESH1_YGEIA.Items.Clear()
        ' 3. Recordset Filling With Values
        While Not rs_T.EOF
            Me.cmbTHESH1_YGEIA.Items.Add(rs_T.Fields("PLAN_THESH").Value)
            rs_T.MoveNext()
        End While
        rs_T.Close()
        If Me.cmbTHESH1_YGEIA.Items.Count > 0 Then
            Me.cmbTHESH1_YGEIA.SelectedIndex = 0
        End If
        ' The same recordset object is reopened after Close for the second query, and the cursor
        ' settings from the first block still apply.
        With rs_T
            '  Apallages
            .Open("SELECT  PLAN_APALL " & _
                  "          FROM   YGEIA_PLAN_APALL  " & _
                  "                       WHERE  PLAN_TYPE = " & TypeNosokom & "  " & _
                  "                AND    PLAN_CODE = " & CDec(Trim(Mid(CStr(Me.cmbNOSOKOM1_YGEIA.Items(Me.cmbNOSOKOM1_YGEIA.SelectedIndex)), 151, 3))) & " ORDER  BY PLAN_APALL  ASC    " & _
                  "              ")
        End With
        Me.cmbAPALL1_YGEIA.Items.Clear()
        ' 3. Recordset Filling With Values
        While Not rs_T.EOF
            ' Each PLAN_APALL value is converted to Decimal and formatted with the arguments 0,
            ' 20, 1. Trim then drops any surrounding spaces from the text.
            Me.cmbAPALL1_YGEIA.Items.Add(Trim(number_format(CDec(rs_T.Fields("PLAN_APALL").Value), 0, 20, 1)))
            rs_T.MoveNext()
        End While
        rs_T.Close()
        ' If no rows came back, the APALL combo stays empty with no selection, while THESH keeps
        ' whatever the first query gave it.
        If Me.cmbAPALL1_YGEIA.Items.Count > 0 Then
            Me.cmbAPALL1_YGEIA.SelectedIndex = 0
        End If
    End Sub
End Class
