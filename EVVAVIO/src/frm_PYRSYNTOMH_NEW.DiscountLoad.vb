' Loads rows of the EKPTOS_EPIVAR table for the YGIAKLADOS key into two check lists, and re-sorts
' check lists so that their checked rows come first. The two Load routines run a read-only query,
' clear their list and add every returned row unchecked in red, with a blank last column. The two
' Arrange routines copy each row into either a checked or an unchecked array, each with its own
' parallel sort-key array, and sort each pair with Array.Sort. They then clear the list and re-add
' the checked rows in green and the unchecked rows in red. Arrange_Ekptoseis reads the fifth
' column that Load_Ekptoseis adds, so its list must already hold rows with that many sub-items.
Imports ADODB

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reorders lvw_PYR_ASF_KALYPS in place: checked rows come first, sorted by Tag plus padded
    ''' code, then unchecked rows sorted the same way. Every column value, the check state and the
    ''' Tag survive the rebuild; the fore colour is reset to green or red.
    ''' </summary>
    Private Sub Arrange_Kalypseis()
        '------------------------------------------------------------------------------
        'TO ASFALISTIKO YPOKLADO EINAI HDH DESMEYMENO STON TITLO
        'ARA DHMIOURGOYME ARXEIO KATHARO KALYPSEEIS YPOKLADOY


        Dim alx_Sort As Short
        ' Sized from CheckedItems before any row is touched. With no checked rows the upper bound
        ' is -1, which gives an empty array, so the later sort and display loops simply do
        ' nothing.
        Dim KalSel(lvw_PYR_ASF_KALYPS.CheckedItems.Count - 1) As Kal_Rec
        Dim Counter As Short
        ' Sort keys kept parallel to KalSel; index i of unsort describes KalSel(i) until
        ' Array.Sort reorders both together.
        Dim unsort(lvw_PYR_ASF_KALYPS.CheckedItems.Count - 1) As String

        Dim unsortVal() As String
        ' The unchecked count is Items.Count minus CheckedItems.Count. For example, 10 rows with 3
        ' checked gives bounds of 6, which is 7 slots, matching the rows the second loop will
        ' fill.
        Dim KalSelVal(lvw_PYR_ASF_KALYPS.Items.Count - lvw_PYR_ASF_KALYPS.CheckedItems.Count - 1) As Kal_Rec
        ReDim unsortVal(lvw_PYR_ASF_KALYPS.Items.Count - lvw_PYR_ASF_KALYPS.CheckedItems.Count - 1)

        '------------------------------------------------------------------------------------------------------------
        '                   ARXIKOPOIHSH PINAKA GAI PROTA KALYPSEIS CHECKED

        '--------------------
        alx_Sort = 0
        '--------------------

        For Counter = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1

            '----------------------------------------------------------
            '           KALYPSEIS SELECTED / DESELECTED
            '----------------------------------------------------------

            If lvw_PYR_ASF_KALYPS.Items.Item(Counter).Checked Then
                ' The key is the Tag text followed by the code padded to three digits. A row with
                ' Tag "A" and code 7 gives "A007", and code 12 gives "A012", so string order
                ' follows numeric order within a Tag. Without padding, "A12" would sort before
                ' "A7". The code text goes through CDec first, so text such as "7.00" is accepted.
                unsort(alx_Sort) = lvw_PYR_ASF_KALYPS.Items.Item(Counter).Tag &
                            Trim(STRZERO(Convert.ToInt64(CDec(lvw_PYR_ASF_KALYPS.Items.Item(Counter).Text.ToString)), 3, ""))


                ' The code is converted again, this time to Int16. A code above 32767 raises an
                ' overflow here even though the Int64 key above accepted it.
                KalSel(alx_Sort).Kal_Code = Convert.ToInt16(CDec(lvw_PYR_ASF_KALYPS.Items.Item(Counter).Text))
                KalSel(alx_Sort).Kal_Perigr = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(1).Text
                KalSel(alx_Sort).Kal_Timol = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(2).Text
                KalSel(alx_Sort).Kal_AddKefal = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(3).Text
                KalSel(alx_Sort).Kal_Kefal = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(4).Text
                KalSel(alx_Sort).Kal_Apal = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(5).Text
                KalSel(alx_Sort).Kal_Asf = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(6).Text
                KalSel(alx_Sort).Kal_Ekpt = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(7).Text
                KalSel(alx_Sort).Kal_Epiv = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(8).Text
                KalSel(alx_Sort).Kal_Kath = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(9).Text
                KalSel(alx_Sort).Kal_Paket = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(10).Text
                ' Column YGIAKLADOS is read into the last field. On redisplay it is appended after
                ' the ten fixed sub-items, whatever index it was read from.
                KalSel(alx_Sort).Kal_Os = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(YGIAKLADOS).Text
                ' The Tag is kept so it can be restored after the list is cleared; it is also the
                ' first part of the sort key.
                KalSel(alx_Sort).Kal_Tag = lvw_PYR_ASF_KALYPS.Items.Item(Counter).Tag

                '------------------------------------------------------------------------
                alx_Sort = alx_Sort + 1
                '------------------------------------------------------------------------

            End If

        Next Counter
        ' --------------------------------------------------------------------------------------------------
        '                  ARXIKOPOIHSH enos pinaka gia thn apothikeysh twn deselected apo 1 sthlh


        '--------------------------------
        alx_Sort = 0
        '--------------------------------

        For Counter = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            ' This is the same copy as the checked pass, applied to the complement. Between the
            ' two passes, every row lands in exactly one of KalSel or KalSelVal.
            If Not lvw_PYR_ASF_KALYPS.Items.Item(Counter).Checked Then

                ' The key is built exactly as for checked rows, so both groups sort by the same
                ' rule.
                unsortVal(alx_Sort) = lvw_PYR_ASF_KALYPS.Items.Item(Counter).Tag &
                            Trim(STRZERO(Convert.ToInt64(CDec(lvw_PYR_ASF_KALYPS.Items.Item(Counter).Text.ToString)), 3, ""))

                KalSelVal(alx_Sort).Kal_Code = Convert.ToInt16(CDec(lvw_PYR_ASF_KALYPS.Items.Item(Counter).Text))
                KalSelVal(alx_Sort).Kal_Perigr = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(1).Text
                KalSelVal(alx_Sort).Kal_Timol = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(2).Text
                KalSelVal(alx_Sort).Kal_AddKefal = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(3).Text
                KalSelVal(alx_Sort).Kal_Kefal = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(4).Text
                KalSelVal(alx_Sort).Kal_Apal = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(5).Text
                KalSelVal(alx_Sort).Kal_Asf = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(6).Text
                KalSelVal(alx_Sort).Kal_Ekpt = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(7).Text
                KalSelVal(alx_Sort).Kal_Epiv = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(8).Text
                KalSelVal(alx_Sort).Kal_Kath = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(9).Text
                KalSelVal(alx_Sort).Kal_Paket = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(10).Text
                KalSelVal(alx_Sort).Kal_Os = lvw_PYR_ASF_KALYPS.Items.Item(Counter).SubItems(YGIAKLADOS).Text
                KalSelVal(alx_Sort).Kal_Tag = lvw_PYR_ASF_KALYPS.Items.Item(Counter).Tag


                '------------------------------------------------------------------------
                alx_Sort = alx_Sort + 1
                '------------------------------------------------------------------------

            End If
        Next Counter
        ' -------------------------------------------------------------------------------------------------
        ' -------------------------------------------------------------------------------------------------
        '                    EKKENWSH LISTVIEW


        lvw_PYR_ASF_KALYPS.Items.Clear()

        'TAKSINOMHSH NEWN PINAKWN

        Array.Sort(unsort, KalSel)
        ' Array.Sort(keys, items) reorders the items array to follow the sorted keys. Each group
        ' is sorted separately, so checked rows never mix with unchecked ones. Rows with equal
        ' keys may come out in any relative order, because this sort is not stable.
        Array.Sort(unsortVal, KalSelVal)

        ' ------------------------------------------------------------------------
        '           EMFANISH AFOU EKANE SORT OLWN TON (4) PINAKWN     
        '               PROTA CHECKED DHLADH SELECTED

        ' ------------------------------------------------------------------------

        For Counter = 0 To KalSel.Length - 1

            ' The list was cleared above, so Items.Count - 1 is always the row just added; every
            ' following line edits that new row.
            lvw_PYR_ASF_KALYPS.Items.Add(CType(KalSel(Counter).Kal_Code, String))
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Perigr)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Timol)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_AddKefal)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Kefal)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Apal)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Asf)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Ekpt)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Epiv)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Kath)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Paket)
            ' Sub-items are re-added in the order they were read, so the rebuilt row keeps the
            ' column layout the copy loop assumed.
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSel(Counter).Kal_Os)

            ' Check state and colour are set from the group rather than copied, so the checked
            ' rows that come first are always green.
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Checked = True
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Green

            ' The Tag is restored so that a later call builds the same sort key for this row.
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Tag = KalSel(Counter).Kal_Tag

        Next Counter


        ' ------------------------------------------------------------------------
        '           EMFANISH AFOU EKANE SORT OLWN TON (4) PINAKWN     
        'KSEMFANIZONTAI ME SORT OLOI OI UNCHECKED

        ' ------------------------------------------------------------------------

        For Counter = 0 To KalSelVal.Length - 1

            ' Unchecked rows are appended after all checked rows, which gives the final
            ' checked-then-unchecked order.
            lvw_PYR_ASF_KALYPS.Items.Add(CType(KalSelVal(Counter).Kal_Code, String))
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Perigr)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Timol)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_AddKefal)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Kefal)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Apal)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Asf)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Ekpt)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Epiv)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Kath)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Paket)
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(KalSelVal(Counter).Kal_Os)
            ' Unchecked rows are set unchecked and red, the same marking Load_Ekptoseis and
            ' Load_Epivarinseis give every freshly loaded row.
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Checked = False
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
            lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Tag = KalSelVal(Counter).Kal_Tag

        Next Counter
        ' For this one My_ASFYSAE value, LoadColors runs on the rebuilt list after the green and
        ' red colours are set.
        If My_ASFYSAE = 1163 Then LoadColors(lvw_PYR_ASF_KALYPS)


    End Sub

    ''' <summary>
    ''' Refills lvw_PYR_ASF_EKPTOS from EKPTOS_EPIVAR. It selects rows for the YGIAKLADOS key whose
    ''' IS_EKPTOS is -1 and whose EKP_EPI_ADRAN is not -1, ordered by EKP_EPI_KEY, and every row
    ''' starts unchecked.
    ''' </summary>
    Private Sub Load_Ekptoseis()

        Dim rs_EPI_Sel As ADODB.Recordset

        rs_EPI_Sel = New ADODB.Recordset

        With rs_EPI_Sel
            ' A client-side, forward-only, read-only cursor is enough here, because the rows are
            ' read once, in order, and only copied into the list.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' YGIAKLADOS is concatenated straight into the SQL text. This query differs from the
            ' one in Load_Epivarinseis only in filtering on IS_EKPTOS instead of IS_EPIVAR.
            .Open("SELECT EKP_EPI_KEY    ," &
             "EKP_EPI_ONOM, " &
             "                 EKP_EPI_POSOSTO," &
             "EKP_EPI_POSO " &
             "           FROM   EKPTOS_EPIVAR " &
             "                          WHERE  EKP_EPI_KLAD_KEY = " & YGIAKLADOS & "   " &
             " AND    EKP_EPI_ADRAN <> -1 " &
             "                    AND    IS_EKPTOS     =  -1 " &
             "                    ORDER BY EKP_EPI_KEY  ASC  " &
            "  ")


        End With

        ' Any existing rows and check marks are discarded, so the list reflects only this query's
        ' result.
        lvw_PYR_ASF_EKPTOS.Items.Clear()

        ' With no matching rows, EOF is true at once and the list stays empty.
        While Not rs_EPI_Sel.EOF


            lvw_PYR_ASF_EKPTOS.Items.Add(rs_EPI_Sel.Fields("EKP_EPI_KEY").Value)
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = False
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red

            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(rs_EPI_Sel.Fields("EKP_EPI_ONOM").Value)
            ' The percentage and amount pass through CDec before number_format. A Null in either
            ' column therefore raises an error here and stops the load part-way.
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(CDec(rs_EPI_Sel.Fields("EKP_EPI_POSOSTO").Value), 2, 7, 1))
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(CDec(rs_EPI_Sel.Fields("EKP_EPI_POSO").Value), 0, 10, 1))
            ' The blank fifth column gives each row a SubItems(4), which Arrange_Ekptoseis reads
            ' into Ekpt_Hm_Lhks.
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(" ")

            rs_EPI_Sel.MoveNext()

        End While

        ' The recordset is closed once the list is filled; the connection itself is left open.
        rs_EPI_Sel.Close()
        rs_EPI_Sel = Nothing

    End Sub
    ''' <summary>
    ''' Reorders lvw_PYR_ASF_EKPTOS with checked rows first, sorted by numeric code, then unchecked
    ''' rows by code. It follows the same scheme as Arrange_Kalypseis, but the keys here are plain
    ''' Int16 codes, not strings.
    ''' </summary>
    Private Sub Arrange_Ekptoseis()
        '------------------------------------------------------------------------------
        '        TO ASFALISTIKO YPOKLADO EINAI HDH DESMEYMENO STON TITLO
        'ARA DHMIOURGOYME ARXEIO KATHARO KALYPSEEIS YPOKLADOY


        Dim alx_Sort As Short

        '-------------------------------------------------------------------------------------------------
        'DHMIOURGIA DYO DIAFORETIKWN PINAKWN, ENOS GIA THN APOTHIKEYSH TWN SELECTED KAI ENOS GIA THN
        'APOTHIKEYSH TWN UNSELECTED

        Dim EkptSel(lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Ekpt_Rec
        Dim Counter As Short
        ' The keys are Short, so the sort is numeric: code 7 sorts before code 12 without any zero
        ' padding.
        Dim unsort(lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Short


        Dim unsortVal() As Short
        ' The unchecked group is sized as total rows minus checked rows; with every row checked it
        ' is empty.
        Dim EkptSelVal(lvw_PYR_ASF_EKPTOS.Items.Count - lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Ekpt_Rec
        ReDim unsortVal(lvw_PYR_ASF_EKPTOS.Items.Count - lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1)

        '-------------------------------------------------------------------------------------------------
        '                   ARXIKOPOIHSH PINAKA GAI PROTA EKPTWSEIS CHECKED

        '--------------------
        alx_Sort = 0
        '--------------------

        For Counter = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1

            '--------------------------------------------------------------------------
            '                   EKPTWSEIS SELECTED / DESELECTED
            '--------------------------------------------------------------------------

            If lvw_PYR_ASF_EKPTOS.Items.Item(Counter).Checked Then

                ' The key and Ekpt_Code come from the same conversion of the row text, so the rows
                ' end up ordered by the code they display. A code outside the Int16 range raises
                ' an overflow.
                unsort(alx_Sort) = Convert.ToInt16(CDec(lvw_PYR_ASF_EKPTOS.Items.Item(Counter).Text))

                EkptSel(alx_Sort).Ekpt_Code = Convert.ToInt16(CDec(lvw_PYR_ASF_EKPTOS.Items.Item(Counter).Text))
                EkptSel(alx_Sort).Ekpt_Perigr = lvw_PYR_ASF_EKPTOS.Items.Item(Counter).SubItems(1).Text
                EkptSel(alx_Sort).Ekpt_Pososto = lvw_PYR_ASF_EKPTOS.Items.Item(Counter).SubItems(2).Text
                EkptSel(alx_Sort).Ekpt_Poso = lvw_PYR_ASF_EKPTOS.Items.Item(Counter).SubItems(3).Text
                ' SubItems(4) must exist, so every row needs at least five columns, such as the
                ' ones Load_Ekptoseis adds.
                EkptSel(alx_Sort).Ekpt_Hm_Lhks = lvw_PYR_ASF_EKPTOS.Items.Item(Counter).SubItems(4).Text


                '------------------------------------------------------------------------
                alx_Sort = alx_Sort + 1
                '------------------------------------------------------------------------

            End If

        Next Counter
        '--------------------------------------------------------------------------------------------------
        '                  ARXIKOPOIHSH enos pinaka gia thn apothikeysh twn deselected apo 1 sthlh


        '--------------------------------
        alx_Sort = 0
        '--------------------------------

        For Counter = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If Not lvw_PYR_ASF_EKPTOS.Items.Item(Counter).Checked Then

                ' The unchecked pass mirrors the checked one, so every row is captured exactly
                ' once before the list is cleared.
                unsortVal(alx_Sort) = Convert.ToInt16(CDec(lvw_PYR_ASF_EKPTOS.Items.Item(Counter).Text))

                EkptSelVal(alx_Sort).Ekpt_Code = Convert.ToInt16(CDec(lvw_PYR_ASF_EKPTOS.Items.Item(Counter).Text))
                EkptSelVal(alx_Sort).Ekpt_Perigr = lvw_PYR_ASF_EKPTOS.Items.Item(Counter).SubItems(1).Text
                EkptSelVal(alx_Sort).Ekpt_Pososto = lvw_PYR_ASF_EKPTOS.Items.Item(Counter).SubItems(2).Text
                EkptSelVal(alx_Sort).Ekpt_Poso = lvw_PYR_ASF_EKPTOS.Items.Item(Counter).SubItems(3).Text
                EkptSelVal(alx_Sort).Ekpt_Hm_Lhks = lvw_PYR_ASF_EKPTOS.Items.Item(Counter).SubItems(4).Text



                '------------------------------------------------------------------------
                alx_Sort = alx_Sort + 1
                '------------------------------------------------------------------------

            End If
        Next Counter
        '--------------------------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------------------------
        '                    EKKENWSH LISTVIEW


        lvw_PYR_ASF_EKPTOS.Items.Clear()

        'TAKSINOMHSH NEWN PINAKWN

        Array.Sort(unsort, EkptSel)
        ' Each key array drives the order of its parallel record array. Equal codes may come out
        ' in any relative order.
        Array.Sort(unsortVal, EkptSelVal)

        '------------------------------------------------------------------------
        '           EMFANISH AFOU EKANE SORT OLWN TON (4) PINAKWN     
        '               PROTA CHECKED DHLADH SELECTED
        '------------------------------------------------------------------------

        For Counter = 0 To EkptSel.Length - 1

            ' The code is written back as text, so a loaded key such as "007" comes back as "7".
            lvw_PYR_ASF_EKPTOS.Items.Add(CType(EkptSel(Counter).Ekpt_Code, String))
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptSel(Counter).Ekpt_Perigr)
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptSel(Counter).Ekpt_Pososto)
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptSel(Counter).Ekpt_Poso)
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptSel(Counter).Ekpt_Hm_Lhks)
            ' Rebuilt rows get no Tag, unlike the rows rebuilt by Arrange_Kalypseis.
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = True
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Green

        Next Counter

        '------------------------------------------------------------------------
        '           EMFANISH AFOU EKANE SORT OLWN TON (4) PINAKWN     
        'KSEMFANIZONTAI ME SORT OLOI OI UNCHECKED

        ' ------------------------------------------------------------------------

        For Counter = 0 To EkptSelVal.Length - 1

            ' Unchecked rows follow every checked row, each group in ascending code order.
            lvw_PYR_ASF_EKPTOS.Items.Add(CType(EkptSelVal(Counter).Ekpt_Code, String))
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptSelVal(Counter).Ekpt_Perigr)
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptSelVal(Counter).Ekpt_Pososto)
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptSelVal(Counter).Ekpt_Poso)
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptSelVal(Counter).Ekpt_Hm_Lhks)
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = False
            lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        Next Counter
        ' For this one My_ASFYSAE value, LoadColors runs last, after the rows get their green and
        ' red colours.
        If My_ASFYSAE = 1163 Then LoadColors(lvw_PYR_ASF_EKPTOS)

    End Sub

    ''' <summary>
    ''' Refills lvw_PYR_ASF_EPIVAR from the same table and filters as Load_Ekptoseis, but keeps the
    ''' rows whose IS_EPIVAR is -1.
    ''' </summary>
    Private Sub Load_Epivarinseis()

        Dim rs_EPI_Sel As ADODB.Recordset

        rs_EPI_Sel = New ADODB.Recordset

        With rs_EPI_Sel
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Only the IS_EPIVAR condition separates this result from the one Load_Ekptoseis
            ' shows.
            .Open("SELECT EKP_EPI_KEY    ," &
             "EKP_EPI_ONOM, " &
             "                 EKP_EPI_POSOSTO," &
             "EKP_EPI_POSO " &
             "           FROM   EKPTOS_EPIVAR " &
             "                          WHERE  EKP_EPI_KLAD_KEY = " & YGIAKLADOS & "   " &
             " AND    EKP_EPI_ADRAN <> -1 " &
             "                    AND    IS_EPIVAR     =  -1 " &
             "                    ORDER BY EKP_EPI_KEY  ASC  " &
             "  ")


        End With

        lvw_PYR_ASF_EPIVAR.Items.Clear()

        While Not rs_EPI_Sel.EOF


            ' Rows arrive in ascending EKP_EPI_KEY order, so the list starts out sorted by key.
            lvw_PYR_ASF_EPIVAR.Items.Add(rs_EPI_Sel.Fields("EKP_EPI_KEY").Value)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(rs_EPI_Sel.Fields("EKP_EPI_ONOM").Value)
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(CDec(rs_EPI_Sel.Fields("EKP_EPI_POSOSTO").Value), 2, 7, 1))
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(CDec(rs_EPI_Sel.Fields("EKP_EPI_POSO").Value), 0, 10, 1))
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(" ")

            ' The check state and colour are set after the sub-items, but with the same result:
            ' every loaded row starts unchecked and red.
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).Checked = False
            lvw_PYR_ASF_EPIVAR.Items.Item(lvw_PYR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red


            rs_EPI_Sel.MoveNext()

        End While

        ' The recordset is closed and released after the last row; the shared connSERVER stays
        ' open.
        rs_EPI_Sel.Close()
        rs_EPI_Sel = Nothing

    End Sub
End Class
