' Fills and reorders three checkable list views on the form from the database: covers from
' KALYPSEIS, and discounts and surcharges from EKPTOS_EPIVAR. Each Load_ routine opens a
' client-side, forward-only, read-only ADODB recordset on the shared connSERVER connection, clears
' its list view and adds one unchecked red item per row. The discount and surcharge queries filter
' on the current pubKLADOS value and differ only in which flag column must equal -1. The two
' Arrange_ routines read back whatever their list view holds and rebuild it with checked items
' first in green, then unchecked items in red, each group sorted by a key taken from the item.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Lists KALYPSEIS rows whose SKA_ADRAN is not 1, in ascending code order, as unchecked red
   ''' items with five columns whose positions Arrange_Kalypseis relies on.
   ''' </summary>
   Private Sub Load_Kalypseis()

      Dim alm As String

      Dim rs As ADODB.Recordset = New ADODB.Recordset
      With rs
         .CursorLocation = ADODB.CursorLocationEnum.adUseClient
         .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
         .LockType = ADODB.LockTypeEnum.adLockReadOnly
         .ActiveConnection = connSERVER
         .CacheSize = 1
         .PageSize = 1
         .Open("SELECT SKA_KALYPS,SKA_PERIG " & _
               "FROM   KALYPSEIS            " & _
               "WHERE  SKA_ADRAN <> 1       " & _
               "ORDER BY SKA_KALYPS ASC     ")

         lvw_CAR_ASF_KALYPS.Items.Clear()

         While Not .EOF

            ' The empty Then branch skips every code for which Kalypsh_In_BasxrhB returns True, so
            ' only codes it rejects are listed.
            If Kalypsh_In_BasxrhB(.Fields("SKA_KALYPS").Value) Then
            Else
               ' Str puts a leading space before non-negative numbers, and Trim removes it, so the
               ' text is a bare number that Arrange_Kalypseis can parse back with CDec.
               lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(.Fields("SKA_KALYPS").Value)))
               lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
               lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
               ' Subitem order matters: index 1 is the description, 2 blank, 3 a formatted zero, 4
               ' blank, and Arrange_Kalypseis copies them by index into Kal_Perigr, Kal_Kefal,
               ' Kal_Kath and Kal_Paket.
               lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Fields("SKA_PERIG").Value)
               lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
               lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
               lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
               ' The Tag is the first character of the sort key in Arrange_Kalypseis, so items
               ' with different tags are grouped apart before their codes are compared.
               lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"
            End If

            .MoveNext()
         End While

         .Close()
      End With

   End Sub

   ''' <summary>
   ''' Splits the cover items into checked and unchecked record arrays with parallel string keys,
   ''' sorts each pair by key, then rebuilds the list view from the two sorted arrays.
   ''' </summary>
   Private Sub Arrange_Kalypseis()

      Dim nKal_Ch As Short
      Dim Kalyp_CH() As Kal_Rec
      Dim strKal_CH() As String
      Dim nKal_uNCh As Short
      Dim Kalyp_unCH() As Kal_Rec
      Dim strKal_unCH() As String

      Dim j As Short

      ' Sizes are counts minus one; with 5 items and 2 checked the arrays hold 2 and 3 entries,
      ' and a count of zero gives an empty array so the matching rebuild loop does not run.
      ReDim Kalyp_CH(lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)
      ReDim strKal_CH(lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)
      ReDim Kalyp_unCH(lvw_CAR_ASF_KALYPS.Items.Count - lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)
      ReDim strKal_unCH(lvw_CAR_ASF_KALYPS.Items.Count - lvw_CAR_ASF_KALYPS.CheckedItems.Count - 1)

      nKal_Ch = 0
      For j = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
         If lvw_CAR_ASF_KALYPS.Items.Item(j).Checked Then
            ' Because the keys are strings compared character by character, codes only sort in
            ' numeric order when STRZERO renders them at a common width, here 3, after the tag
            ' prefix.
            strKal_CH(nKal_Ch) = lvw_CAR_ASF_KALYPS.Items.Item(j).Tag & Trim(STRZERO(Convert.ToInt64(CDec(lvw_CAR_ASF_KALYPS.Items.Item(j).Text.ToString())), 3, ""))
            ' Convert.ToInt16 of a Decimal rounds to the nearest integer and throws
            ' OverflowException for a code above 32767.
            Kalyp_CH(nKal_Ch).Kal_Code = Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items.Item(j).Text))
            Kalyp_CH(nKal_Ch).Kal_Perigr = lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems(1).Text
            Kalyp_CH(nKal_Ch).Kal_Kefal = lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems(2).Text
            Kalyp_CH(nKal_Ch).Kal_Kath = lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems(3).Text
            Kalyp_CH(nKal_Ch).Kal_Paket = lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems(4).Text
            Kalyp_CH(nKal_Ch).Kal_Tag = lvw_CAR_ASF_KALYPS.Items.Item(j).Tag
            nKal_Ch = nKal_Ch + 1
         End If
      Next j

      ' Second pass over the same items collects the unchecked ones with the same key and fields
      ' as the first pass.
      nKal_uNCh = 0
      For j = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
         If lvw_CAR_ASF_KALYPS.Items.Item(j).Checked = False Then
            strKal_unCH(nKal_uNCh) = lvw_CAR_ASF_KALYPS.Items.Item(j).Tag & Trim(STRZERO(Convert.ToInt64(CDec(lvw_CAR_ASF_KALYPS.Items.Item(j).Text.ToString())), 3, ""))
            Kalyp_unCH(nKal_uNCh).Kal_Code = Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items.Item(j).Text))
            Kalyp_unCH(nKal_uNCh).Kal_Perigr = lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems(1).Text
            Kalyp_unCH(nKal_uNCh).Kal_Kefal = lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems(2).Text
            Kalyp_unCH(nKal_uNCh).Kal_Kath = lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems(3).Text
            Kalyp_unCH(nKal_uNCh).Kal_Paket = lvw_CAR_ASF_KALYPS.Items.Item(j).SubItems(4).Text
            Kalyp_unCH(nKal_uNCh).Kal_Tag = lvw_CAR_ASF_KALYPS.Items.Item(j).Tag
            nKal_uNCh = nKal_uNCh + 1
         End If
      Next j

      ' Clearing is safe at this point because every item's data has already been copied into the
      ' two record arrays.
      lvw_CAR_ASF_KALYPS.Items.Clear()
      ' Array.Sort with two arrays reorders the records in step with their keys; the sort is not
      ' stable, so records with equal keys may change relative order.
      Array.Sort(strKal_CH, Kalyp_CH)
      Array.Sort(strKal_unCH, Kalyp_unCH)

      ' Item text is rebuilt with CStr of the Short code, so any other spelling of the number in
      ' the original text is not kept.
      For j = 0 To Kalyp_CH.Length - 1
         lvw_CAR_ASF_KALYPS.Items.Add(CStr(Kalyp_CH(j).Kal_Code))
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalyp_CH(j).Kal_Perigr)
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalyp_CH(j).Kal_Kefal)
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalyp_CH(j).Kal_Kath)
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalyp_CH(j).Kal_Paket)
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = True
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Green
         ' Restoring the Tag lets a later call build the same keys again.
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = Kalyp_CH(j).Kal_Tag
      Next j

      For j = 0 To Kalyp_unCH.Length - 1
         lvw_CAR_ASF_KALYPS.Items.Add(CStr(Kalyp_unCH(j).Kal_Code))
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalyp_unCH(j).Kal_Perigr)
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalyp_unCH(j).Kal_Kefal)
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalyp_unCH(j).Kal_Kath)
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(Kalyp_unCH(j).Kal_Paket)
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
         lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = Kalyp_unCH(j).Kal_Tag
      Next j

   End Sub

   ''' <summary>
   ''' Lists this branch's discount rows from EKPTOS_EPIVAR, where IS_EKPTOS is -1 and EKP_EPI_ADRAN
   ''' is not -1, as unchecked red items with name, percentage and amount columns.
   ''' </summary>
   Private Sub Load_Ekptoseis()

      Dim alm As String

      Dim rs As ADODB.Recordset = New ADODB.Recordset
      With rs
         .CursorLocation = ADODB.CursorLocationEnum.adUseClient
         .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
         .LockType = ADODB.LockTypeEnum.adLockReadOnly
         .ActiveConnection = connSERVER
         .CacheSize = 1
         .PageSize = 1
         ' The padding spaces and the leading space before AND keep keywords apart once the
         ' fragments and the pubKLADOS value are joined into one SQL string.
         .Open("SELECT * " & _
               "FROM EKPTOS_EPIVAR                   " & _
               "WHERE  EKP_EPI_KLAD_KEY =   " & CStr(pubKLADOS) & _
               " AND    EKP_EPI_ADRAN <> -1                    " & _
               "AND    IS_EKPTOS     =  -1                    " & _
               "ORDER BY EKP_EPI_KEY  ASC                     ")

         lvw_CAR_ASF_EKPTOS.Items.Clear()

         While Not .EOF

            lvw_CAR_ASF_EKPTOS.Items.Add(.Fields("EKP_EPI_KEY").Value)
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = False
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(.Fields("EKP_EPI_ONOM").Value)
            ' The percentage is formatted with 2 decimals and the amount with 0, and
            ' Arrange_Ekptoseis later copies these strings back unchanged.
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(.Fields("EKP_EPI_POSOSTO").Value, 2, 7, 1))
            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(.Fields("EKP_EPI_POSO").Value, 0, 10, 1))

            .MoveNext()
         End While

         .Close()
      End With

   End Sub

   ''' <summary>
   ''' Same regrouping as Arrange_Kalypseis for the discount list, but the keys are the numeric
   ''' codes themselves and no Tag is read or restored.
   ''' </summary>
   Private Sub Arrange_Ekptoseis()

      Dim nEkpt_Ch As Short
      Dim Ekpt_Ch() As DECODE_EKDOSH.Ekpt_Rec
      Dim nEkpt_uNCh As Short
      Dim Ekpt_unCH() As DECODE_EKDOSH.Ekpt_Rec

      ' Keys are Short rather than String, so they sort numerically and need no padding.
      Dim strEkpt_CH() As Short
      Dim strEkpt_unCH() As Short
      Dim j As Short

      ReDim Ekpt_Ch(lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)
      ReDim strEkpt_CH(lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)
      ReDim Ekpt_unCH(lvw_CAR_ASF_EKPTOS.Items.Count - lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)
      ReDim strEkpt_unCH(lvw_CAR_ASF_EKPTOS.Items.Count - lvw_CAR_ASF_EKPTOS.CheckedItems.Count - 1)

      'arrange ekptoseis
      nEkpt_Ch = 0
      For j = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
         If lvw_CAR_ASF_EKPTOS.Items.Item(j).Checked Then
            ' Convert.ToInt16 throws OverflowException for a code above 32767, which would stop
            ' the rebuild before the list is cleared.
            strEkpt_CH(nEkpt_Ch) = Convert.ToInt16(CDec(lvw_CAR_ASF_EKPTOS.Items.Item(j).Text))
            Ekpt_Ch(nEkpt_Ch).Ekpt_Code = Convert.ToInt16(CDec(lvw_CAR_ASF_EKPTOS.Items.Item(j).Text))
            Ekpt_Ch(nEkpt_Ch).Ekpt_Perigr = lvw_CAR_ASF_EKPTOS.Items.Item(j).SubItems(1).Text
            Ekpt_Ch(nEkpt_Ch).Ekpt_Pososto = lvw_CAR_ASF_EKPTOS.Items.Item(j).SubItems(2).Text
            Ekpt_Ch(nEkpt_Ch).Ekpt_Poso = lvw_CAR_ASF_EKPTOS.Items.Item(j).SubItems(3).Text
            nEkpt_Ch = nEkpt_Ch + 1
         End If
      Next j

      ' Second pass collects the unchecked discount items in their current list order.
      nEkpt_uNCh = 0
      For j = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
         If lvw_CAR_ASF_EKPTOS.Items.Item(j).Checked = False Then
            strEkpt_unCH(nEkpt_uNCh) = Convert.ToInt16(CDec(lvw_CAR_ASF_EKPTOS.Items.Item(j).Text))
            Ekpt_unCH(nEkpt_uNCh).Ekpt_Code = Convert.ToInt16(CDec(lvw_CAR_ASF_EKPTOS.Items.Item(j).Text))
            Ekpt_unCH(nEkpt_uNCh).Ekpt_Perigr = lvw_CAR_ASF_EKPTOS.Items.Item(j).SubItems(1).Text
            Ekpt_unCH(nEkpt_uNCh).Ekpt_Pososto = lvw_CAR_ASF_EKPTOS.Items.Item(j).SubItems(2).Text
            Ekpt_unCH(nEkpt_uNCh).Ekpt_Poso = lvw_CAR_ASF_EKPTOS.Items.Item(j).SubItems(3).Text
            nEkpt_uNCh = nEkpt_uNCh + 1
         End If
      Next j

      ' Clearing happens only after both passes have copied every item into the record arrays.
      lvw_CAR_ASF_EKPTOS.Items.Clear()
      ' Each record array is reordered in step with its Short keys, so each group comes out in
      ' ascending code order.
      Array.Sort(strEkpt_CH, Ekpt_Ch)
      Array.Sort(strEkpt_unCH, Ekpt_unCH)

      ' Checked discounts are re-added first in green, ahead of the unchecked group.
      For j = 0 To Ekpt_Ch.Length - 1
         lvw_CAR_ASF_EKPTOS.Items.Add(CStr(Ekpt_Ch(j).Ekpt_Code))
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekpt_Ch(j).Ekpt_Perigr)
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekpt_Ch(j).Ekpt_Pososto)
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekpt_Ch(j).Ekpt_Poso)
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = True
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Green
      Next j

      ' Unchecked discounts follow in red, each keeping its name, percentage and amount strings as
      ' they were before the rebuild.
      For j = 0 To Ekpt_unCH.Length - 1
         lvw_CAR_ASF_EKPTOS.Items.Add(CStr(Ekpt_unCH(j).Ekpt_Code))
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekpt_unCH(j).Ekpt_Perigr)
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekpt_unCH(j).Ekpt_Pososto)
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(Ekpt_unCH(j).Ekpt_Poso)
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = False
         lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
      Next j

   End Sub

   ''' <summary>
   ''' Mirrors Load_Ekptoseis for surcharges, selecting rows where IS_EPIVAR is -1 and filling
   ''' lvw_CAR_ASF_EPIVAR with the same columns and formatting.
   ''' </summary>
   Private Sub Load_Epivarinseis()

      Dim alm As String

      Dim rs As ADODB.Recordset = New ADODB.Recordset
      With rs
         .CursorLocation = ADODB.CursorLocationEnum.adUseClient
         .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
         .LockType = ADODB.LockTypeEnum.adLockReadOnly
         .ActiveConnection = connSERVER
         .CacheSize = 1
         .PageSize = 1
         .Open("SELECT * " & _
               "FROM EKPTOS_EPIVAR                 " & _
               "WHERE  EKP_EPI_KLAD_KEY = " & CStr(pubKLADOS) & _
               " AND    EKP_EPI_ADRAN <> -1                  " & _
               "AND    IS_EPIVAR     =  -1                  " & _
               "ORDER BY EKP_EPI_KEY  ASC                   ")

         lvw_CAR_ASF_EPIVAR.Items.Clear()

         While Not .EOF
            lvw_CAR_ASF_EPIVAR.Items.Add(.Fields("EKP_EPI_KEY").Value)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(.Fields("EKP_EPI_ONOM").Value)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(.Fields("EKP_EPI_POSOSTO").Value, 2, 7, 1))
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(number_format(.Fields("EKP_EPI_POSO").Value, 0, 10, 1))
            ' Checked state and colour are set after the subitems here, which gives the same
            ' result as setting them before.
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = False
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red
            .MoveNext()
         End While

         .Close()
      End With

   End Sub

End Class
