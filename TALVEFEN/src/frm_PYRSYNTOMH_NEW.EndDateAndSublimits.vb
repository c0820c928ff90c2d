' Closes the analysis panel, works out an end date and period length from the start date on the
' form, and builds sublimit text and movement lookups from PYRCATKIN, PYRPAKETAA, PYRKALYPS and
' OMAD_EKTYP over connSERVER. Dates come from DATE_FUNCTIONS.CTOS as strings and are split by
' position with Mid: year in characters 1-4, month in 5-6, day in 7-8. Calculate_HM_LHKSHS returns
' the end date and passes the period back through its ByRef arguments. GET_YPOORIA rebuilds
' rchtxt_PYR_ASF_YPOORIA on each call from the selected package and the checked rows of
' lvw_PYR_ASF_KALYPS.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_PYRSYNTOMH_NEW
	Inherits System.Windows.Forms.Form
	
	'*************************************************************************************************************
	'* KLADOS DIAFORAS
	'*************************************************************************************************************
    '********************************************************************************************
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Hides frm_ANAL and puts it behind other controls, then re-enables tabMASTER so the main
        ' tabs accept input again once the panel is dismissed.
        frm_ANAL.Visible = False
        frm_ANAL.SendToBack()
        tabMASTER.Enabled = True
    End Sub


    '********************************************************************************************************************
    '*                                                                                                                  *
    '* Sunartisi nia gia na upologizei telus perioda gia tin paraqolornisi (prosthetei mine i meres analoga me to KIN)  *
    '*                                                                                                                  *
    '********************************************************************************************************************
    Private Function Calculate_HM_LHKSHS(Optional ByRef Duration As Short = 0, Optional ByRef meres As Short = 0, Optional ByRef et_mer As Short = 0) As String
        ' Returns the end date as yyyymmdd. With a nonzero Duration it adds that many months to
        ' the start date in txt_PYR_ASF_HM_ENARKS; with Duration 0 it takes the date in
        ' txt_PYR_ASF_HM_LHKS. In both cases meres and et_mer are set ByRef. If start and end
        ' share a day of month, meres is a month count and et_mer is 12. Otherwise meres is the
        ' Date_Diff result and et_mer is 365 or 366.
        Dim Calculated_To As String
        Dim mhn, InitDay, Diairesi, teliko_etos, Remainder As Decimal
        Dim kol, Mers_Minos As Integer
        Dim kin_hmeres As Short

        If Not Duration = 0 Then
            Calculated_To = ""

            ' The start date becomes a running month count, year*12+month, so Duration can be
            ' added directly; e.g. start 20230315 gives 2023*12+3 = 24279, and Duration 12 makes
            ' 24291.
            teliko_etos = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
            teliko_etos = teliko_etos * 12
            teliko_etos = teliko_etos + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))

            teliko_etos = teliko_etos + Duration
            Remainder = Convert.ToInt16(teliko_etos)
            'Diairesi me to 12 gia euresi tou telikou etous ... 
            Diairesi = teliko_etos / 12

            ' A count divisible by 12 means December of the year before the quotient: 24288/12 =
            ' 2024 exactly, so the year becomes 2023 and the month 12. Otherwise the month is the
            ' count minus the whole year times 12, e.g. 24291 - 2024*12 = 3.
            If Remainder Mod 12 = 0 Then
                Diairesi = Diairesi - 1
                mhn = 12
            Else
                ' STRZERO's text is converted back to a number here, so mhn briefly holds the year
                ' before the next two lines turn it into the month.
                mhn = NUMERIC_FUNCTIONS.STRZERO(Str(Int(Diairesi)), 4, "")
                mhn = mhn * 12
                mhn = Remainder - mhn
            End If

            'UPOLOGISMOS TIS IMEROMIIAS GIA NA DOUME SE POION TELIKO MINA EINAI TO ANALOTO FEBRUARIO
            If mhn = 2 Then
                ' February length uses only the year mod 4 test.
                kin_hmeres = IIf(Int(Diairesi) Mod 4 = 0, 29, 28)
            Else
                kin_hmeres = IIf((mhn = 4 Or mhn = 6 Or mhn = 9 Or mhn = 11), 30, 31)
            End If

            'CHECK DAYS IN MONTH
            Mers_Minos = DateTime.DaysInMonth(CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))), CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))))

            ' A start on the last day of its month ends on the last day of the target month.
            ' Otherwise the start day is kept when the target month is long enough, or else
            ' clamped to the target month's length. E.g. 20230131 plus 1 and 20230130 plus 1 both
            ' give 20230228.
            If Mers_Minos = CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2))) Then
                Select Case mhn
                    Case 1, 3, 5, 7, 8, 10, 12
                        kin_hmeres = 31
                    Case 4, 6, 9, 11
                        kin_hmeres = 30
                    Case 2
                        kin_hmeres = IIf(Int(Diairesi) Mod 4 = 0, 29, 28)
                End Select
            ElseIf kin_hmeres > CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2))) Then
                kin_hmeres = Convert.ToInt16(CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2))))
            End If

            ' Int(Diairesi) is the end year in both branches, because Diairesi was already reduced
            ' by one for the December case.
            Calculated_To = NUMERIC_FUNCTIONS.STRZERO(Str(Int(Diairesi)), 4, "") & NUMERIC_FUNCTIONS.STRZERO(Str(mhn), 2, "") & NUMERIC_FUNCTIONS.STRZERO(kin_hmeres, 2, "")
            ' The same day of month at both ends means whole months: meres is the difference of
            ' the two year*12+month counts, e.g. 20230315 to 20240315 gives 24291 - 24279 = 12.
            If CDec(Mid(Calculated_To, 7, 2)) = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2)) Then
                InitDay = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
                InitDay = InitDay * 12
                InitDay = InitDay + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))

                meres = Convert.ToInt16(CDec(Mid(Calculated_To, 1, 4)))
                meres = meres * 12
                meres = meres + CDec(Mid(Calculated_To, 5, 2))
                meres = meres - InitDay
                et_mer = 12
            Else
                kol = Convert.ToInt16(CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4)))
                ' The leap test uses the start year, not the end year, to choose between 366 and
                ' 365.
                If kol Mod 4 = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), Calculated_To)
            End If

        Else
            ' With no Duration the end date is taken as typed, and only meres and et_mer are
            ' worked out, using the same rules as the branch above.
            Calculated_To = DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_LHKS.MyText)
            If CDec(Mid(Calculated_To, 7, 2)) = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2)) Then
                InitDay = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
                InitDay = InitDay * 12
                InitDay = InitDay + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))

                meres = Convert.ToInt16(CDec(Mid(Calculated_To, 1, 4)))
                meres = meres * 12
                meres = meres + CDec(Mid(Calculated_To, 5, 2))
                meres = meres - InitDay
                et_mer = 12
            Else
                kol = Convert.ToInt16(CDec(Mid(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4)))
                If kol Mod 4 = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If

                meres = DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), Calculated_To)

            End If

        End If
        Return Calculated_To
    End Function
    '********************************************************************************************************************
    Private Sub get_pyr_pak_kin(ByVal PyrKatKin As Short, ByVal PakEidos As String, ByRef strPakKatKin As String)
        ' Collects KIN_KATKIN from PYRCATKIN rows that match one KIN_CODE and whose KIN_PAK_EIDOS
        ' is in PakEidos. PakEidos goes into the IN clause as given, so the caller must pass a
        ' comma-separated list. Values are appended to whatever strPakKatKin already holds,
        ' separated by commas. If no rows match, strPakKatKin is reset to an empty string.
        Dim rs_PYRPAKKIN As New ADODB.Recordset
        With rs_PYRPAKKIN
            ' A client-side cursor gives a real RecordCount, which the check after the query
            ' relies on.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  KIN_KATKIN " & _
            "                            FROM    PYRCATKIN " & _
            "                             WHERE   KIN_CODE      =    " & PyrKatKin & "  " & _
            "AND     KIN_PAK_EIDOS IN ( " & PakEidos & " )")
        End With
        If rs_PYRPAKKIN.RecordCount < 1 Then
            strPakKatKin = ""
        Else
            Do While Not rs_PYRPAKKIN.EOF
                strPakKatKin = strPakKatKin & rs_PYRPAKKIN.Fields("KIN_KATKIN").Value & ","
                rs_PYRPAKKIN.MoveNext()
            Loop
            ' Drops the trailing comma the loop leaves behind, e.g. "3,7," becomes "3,7".
            If Trim(Mid(strPakKatKin.Trim, Len(strPakKatKin.Trim), 1)) = "," Then strPakKatKin = Trim(Mid(strPakKatKin.Trim, 1, Len(strPakKatKin.Trim) - 1))
        End If
        rs_PYRPAKKIN.Close()
        rs_PYRPAKKIN = Nothing
        If strPakKatKin.Trim = "," Then strPakKatKin = ""
    End Sub
    '********************************************************************************************************************
    Private Sub get_pyr_kin_eidos(ByVal PyrKatKin As Short, ByRef PakEidos As Short)
        '*******************************************************************
        '* Gia na exoun ayto to pakeros pairnei to eidos pou exei kathe kinisis tou pyrinoyu.
        '* Ean h kinisis einai tetoia na anikei sta aneligkta tote to pakeros einai 0 diladi
        '* opoiosdhpote.
        '*******************************************************************
        Dim rs_PYRPAKKIN As New ADODB.Recordset
        ' Returns through PakEidos the KIN_PAK_EIDOS of the first PYRCATKIN row with this
        ' KIN_CODE; an unknown code gives 0.
        With rs_PYRPAKKIN
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  TOP 1 KIN_PAK_EIDOS " & _
            "                    FROM    PYRCATKIN " & _
            "                             WHERE   KIN_CODE      =    " & PyrKatKin & "  ")
        End With
        If rs_PYRPAKKIN.RecordCount < 1 Then
            PakEidos = 0
        Else
            PakEidos = rs_PYRPAKKIN.Fields("KIN_PAK_EIDOS").Value
        End If
        rs_PYRPAKKIN.Close()
        rs_PYRPAKKIN = Nothing
    End Sub
    '********************************************************************************************************************
    Private Sub GET_YPOORIA()
        Dim i As Short
        Dim rs_PYRKALYP As New ADODB.Recordset
        Dim strKalyps, strOmad_EKtyp As String
        ' Clears both Text and Rtf so no earlier content or formatting survives. If no coverage is
        ' checked, the box is left empty.
        rchtxt_PYR_ASF_YPOORIA.Text = ""
        rchtxt_PYR_ASF_YPOORIA.Rtf = ""
        If lvw_PYR_ASF_KALYPS.CheckedItems.Count = 0 Then Exit Sub

        'DIAVAZOUME TA YPOORIA APO PAKETA
        With rs_PYRKALYP
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' Index 0 of the package combo is skipped, so only a real selection adds package text. The
        ' package code is read from characters 205-209 of the item text, so items must keep that
        ' fixed layout.
        If cmb_PYR_ASF_PAKETO.SelectedIndex > 0 Then
            rs_PYRKALYP.Open("SELECT   TOP 1 PYRSPA_YPOORIO " & _
            "                     FROM     PYRPAKETAA " & _
            "                               WHERE    PYRSPA_KLADOS = " & DIAFKLADOS & _
            "         AND      PYRSPA_PAKET = " & CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5))) & " ")
            If rs_PYRKALYP.EOF = False Then
                ' Jumping to the label on a null value still reaches Close. The shared recordset
                ' must be closed before it is reopened for the coverage queries.
                If IsDBNull(rs_PYRKALYP.Fields("PYRSPA_YPOORIO").Value) = True Then GoTo LAB000
                If Trim(rs_PYRKALYP.Fields("PYRSPA_YPOORIO").Value) <> "" Then
                    rchtxt_PYR_ASF_YPOORIA.Text = rchtxt_PYR_ASF_YPOORIA.Text & rs_PYRKALYP.Fields("PYRSPA_YPOORIO").Value & VB.vbCrLf & VB.vbCrLf
                End If
            End If
LAB000:
            rs_PYRKALYP.Close()
        End If
        'DIAVAZOUME TA YPOORIA APO TA KALYPS 
        For i = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            ' Per-coverage text is added only for checked rows whose SubItems(10) is blank or 0.
            ' Each entry is the SKA_PERIG line, then the SKA_YPOORIO text, then a blank line.
            If lvw_PYR_ASF_KALYPS.Items(i).Checked = True And (Trim(lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text) = "" Or Trim(lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text) = "0") Then
                rs_PYRKALYP.Open("SELECT   TOP 1 SKA_KALYPS, SKA_PERIG, SKA_YPOORIO" & _
                    " FROM     PYRKALYPS " & _
                    "                               WHERE    SKA_KLADOS = " & DIAFKLADOS & _
                    "           AND      SKA_KALYPS = " & CDec(Trim(lvw_PYR_ASF_KALYPS.Items(i).Text)) & " ")
                If rs_PYRKALYP.EOF = False Then
                    ' Null text skips the append but still lands on Close, so the next loop pass
                    ' can reopen the recordset.
                    If IsDBNull(rs_PYRKALYP.Fields("SKA_YPOORIO").Value) = True Then GoTo LAB001
                    If Trim(rs_PYRKALYP.Fields("SKA_YPOORIO").Value) <> "" Then
                        rchtxt_PYR_ASF_YPOORIA.Text = rchtxt_PYR_ASF_YPOORIA.Text & rs_PYRKALYP.Fields("SKA_PERIG").Value & VB.vbCrLf & rs_PYRKALYP.Fields("SKA_YPOORIO").Value & VB.vbCrLf & VB.vbCrLf
                    End If
                End If
LAB001:
                rs_PYRKALYP.Close()
            End If
        Next


        ' The group lookup uses every checked coverage, whatever SubItems(10) holds. Because at
        ' least one item is checked, strKalyps is never empty in the IN clause.
        strKalyps = ""
        strOmad_EKtyp = ""
        For i = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(i).Checked = True Then strKalyps = strKalyps & CDec(Trim(lvw_PYR_ASF_KALYPS.Items(i).Text)) & ","
        Next
        If Mid(strKalyps, Len(strKalyps), 1) = "," Then strKalyps = Mid(strKalyps, 1, Len(strKalyps) - 1)

        With rs_PYRKALYP
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' DISTINCT stops a group's text from repeating when several checked coverages share one
        ' SKA_OMAD_EKTYP.
        rs_PYRKALYP.Open("SELECT   DISTINCT SKA_OMAD_EKTYP" & _
                         "            FROM     PYRKALYPS" & _
                         "                          WHERE    SKA_KLADOS  = " & DIAFKLADOS & _
                         "    AND      SKA_KALYPS IN (" & strKalyps & ")  ")


        If rs_PYRKALYP.EOF = True Then
            rs_PYRKALYP.Close()
            Exit Sub

        End If
        Do While Not rs_PYRKALYP.EOF
            ' Null group codes are dropped. If none remain, the routine ends with only the package
            ' and coverage text.
            If Not IsDBNull(rs_PYRKALYP.Fields("SKA_OMAD_EKTYP").Value) Then strOmad_EKtyp = strOmad_EKtyp & rs_PYRKALYP.Fields("SKA_OMAD_EKTYP").Value & ","
            rs_PYRKALYP.MoveNext()
        Loop
        rs_PYRKALYP.Close()
        If strOmad_EKtyp = "" Then Exit Sub

        If Mid(strOmad_EKtyp, Len(strOmad_EKtyp), 1) = "," Then strOmad_EKtyp = Mid(strOmad_EKtyp, 1, Len(strOmad_EKtyp) - 1)
        ' Group text is appended last, after the package and coverage text, in the order the query
        ' returns rows. Null and blank texts are skipped.
        rs_PYRKALYP.Open("SELECT   OME_YPOORIO" & _
            "                    FROM     OMAD_EKTYP" & _
            "                     WHERE    OME_CODE IN (" & strOmad_EKtyp & ")   ")

        Do While Not rs_PYRKALYP.EOF

            If IsDBNull(rs_PYRKALYP.Fields("OME_YPOORIO").Value) = True Then
            ElseIf Trim(rs_PYRKALYP.Fields("OME_YPOORIO").Value) <> "" Then
                rchtxt_PYR_ASF_YPOORIA.Text = rchtxt_PYR_ASF_YPOORIA.Text & rs_PYRKALYP.Fields("OME_YPOORIO").Value & VB.vbCrLf & VB.vbCrLf
            End If

            rs_PYRKALYP.MoveNext()
        Loop

        rs_PYRKALYP.Close()

        rs_PYRKALYP = Nothing

    End Sub
	
End Class
