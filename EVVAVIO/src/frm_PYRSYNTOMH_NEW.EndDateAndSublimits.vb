' Builds an end date and period length from a yyyymmdd start date, reads category values from
' PYRCATKIN, and fills a rich text box with the YPOORIO texts tied to the package and checked
' coverages. Each database helper opens a client-side, forward-only, read-only ADODB recordset on
' the shared connSERVER, splices values straight into its SQL, and closes the recordset before
' leaving. Calculate_HM_LHKSHS returns the end date and also hands back a period count and a
' per-year divisor through ByRef arguments. GET_YPOORIA depends on the package combo, the checked
' items of lvw_PYR_ASF_KALYPS and YGIAKLADOS.
Imports ADODB

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region "frm_ANAL Btn Click Event"

    ''' <summary>
    ''' Hides the frm_ANAL panel behind the other controls and enables tabMASTER again.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        frm_ANAL.Visible = False
        frm_ANAL.SendToBack()
        tabMASTER.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' Returns the end date as yyyymmdd. It computes it from the start date plus Duration months,
    ''' or reads txt_PYR_ASF_HM_LHKS when Duration is 0. meres receives the period length and et_mer
    ''' its per-year divisor.
    ''' </summary>
    Private Function Calculate_HM_LHKSHS(Optional ByRef Duration As Short = 0, Optional ByRef meres As Short = 0, Optional ByRef et_mer As Short = 0) As String
        Dim d_lhkswn As String, num_hm As Decimal, meres_mhna As Integer, meres_m As Short, etos As Decimal, mhnas As Short

        If Duration <> 0 Then
            d_lhkswn = ""
            ' Turns the start date into a month count and adds Duration, e.g. 20230315 with
            ' Duration 12 gives 2023*12+3+12 = 24291.
            etos = CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
            etos = etos * 12
            etos = etos + CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))
            etos = etos + Duration
            mhnas = Convert.ToInt16(etos)
            etos = etos / 12
            ' A total divisible by 12 means December of the previous year, e.g. 20231115 plus 1
            ' gives 24288, so year 2023 and month 12. Otherwise 24291/12 = 2024.25 gives year 2024
            ' and month 24291-2024*12 = 3.
            If mhnas Mod 12 = 0 Then
                etos = etos - 1
                num_hm = 12
            Else
                num_hm = CDec(STRZERO(Str(Int(etos)), 4, ""))
                num_hm = num_hm * 12
                num_hm = mhnas - num_hm
            End If

            ' Length of the target month, with February taken as 29 days when the year is
            ' divisible by 4.
            If num_hm = 2 Then
                meres_m = CShort(IIf((Int(etos) Mod 4) = 0, 29, 28))
            Else
                meres_m = CShort(IIf(num_hm = 4 Or num_hm = 6 Or num_hm = 9 Or num_hm = 11, 30, 31))
            End If

            ' If the start day is the last day of its month, the end day becomes the last day of
            ' the target month. Otherwise the start day is kept unless the target month is
            ' shorter. For example, 20230130 plus 1 month gives 28, so the result is 20230228.
            meres_mhna = Date.DaysInMonth(Convert.ToInt32(CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4)))), Convert.ToInt32(CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2)))))
            If meres_mhna = CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2))) Then

                Select Case num_hm
                    Case 1, 3, 5, 7, 8, 10, 12
                        meres_m = 31
                    Case 4, 6, 9, 11
                        meres_m = 30
                    Case 2
                        meres_m = CShort(IIf((Int(etos) Mod 4) = 0, 29, 28))
                End Select
            ElseIf meres_m > CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2))) Then
                meres_m = CShort(CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2))))
            End If

            ' Joins year, month and day into a zero-padded yyyymmdd string for the return value
            ' and the checks below.
            d_lhkswn = STRZERO(Str(Int(etos)), 4, "") + STRZERO(Str(num_hm), 2, "") + STRZERO(meres_m, 2, "")


            ' When start and end fall on the same day of the month, meres is the whole-month
            ' difference and et_mer is 12. For example, 20230315 to 20240315 gives 12.
            If CDec(Mid(d_lhkswn, 7, 2)) = CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2)) Then
                etos = CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
                etos = etos * 12
                etos = etos + CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))
                meres = Convert.ToInt16(CDec(Mid(d_lhkswn, 1, 4)))
                meres = CShort(meres * 12)
                meres = Convert.ToInt16(meres + CDec(Mid(d_lhkswn, 5, 2)))
                meres = Convert.ToInt16(meres - etos)
                et_mer = 12
            Else
                ' Otherwise the period is taken from Date_Diff of the two dates. et_mer is 366 or
                ' 365, decided by whether the start year is divisible by 4.
                mhnas = Convert.ToInt16(CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4)))
                If mhnas Mod 4 = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If

                meres = CShort(Date_Diff(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), d_lhkswn))
            End If
        Else
            ' With no Duration, the end date typed by the user is returned unchanged. Only meres
            ' and et_mer are derived from it, using the same two rules.
            d_lhkswn = CTOS(txt_PYR_ASF_HM_LHKS.MyText)
            If CDec(Mid(d_lhkswn, 7, 2)) = CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2)) Then
                etos = CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
                etos = etos * 12
                etos = etos + CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))
                meres = Convert.ToInt16(CDec(Mid(d_lhkswn, 1, 4)))
                meres = CShort(meres * 12)
                meres = Convert.ToInt16(meres + CDec(Mid(d_lhkswn, 5, 2)))
                meres = Convert.ToInt16(meres - etos)
                et_mer = 12
            Else
                mhnas = Convert.ToInt16(CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4)))
                If mhnas Mod 4 = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If

                meres = CShort(Date_Diff(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), d_lhkswn))
            End If
        End If

        Return d_lhkswn
    End Function


    ''' <summary>
    ''' Collects every KIN_KATKIN for the code and the allowed KIN_PAK_EIDOS values into a
    ''' comma-separated string. It returns an empty string when there is no match.
    ''' </summary>
    Private Sub get_pyr_pak_kin(ByVal PyrKatKin As Short, ByVal PakEidos As String, ByRef strPakKatKin As String)

        Dim rs As New ADODB.Recordset


        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1


            ' PakEidos is placed inside IN ( ) as it stands, so it must already be a
            ' comma-separated list of values the SQL can accept.
            .Open("SELECT  KIN_KATKIN                             " & _
                    "FROM    PYRCATKIN                              " & _
                    "WHERE   KIN_CODE      =    " & PyrKatKin & "  " & _
                    "AND     KIN_PAK_EIDOS IN ( " & PakEidos & " )")
            If .RecordCount < 1 Then
                strPakKatKin = ""
                GoTo End_myRec
            End If
            While Not .EOF
                ' Values are added after whatever strPakKatKin already held when the caller passed
                ' it in.
                strPakKatKin = strPakKatKin & .Fields("KIN_KATKIN").Value & ","
                .MoveNext()
            End While

            ' Drops the single trailing comma left by the loop, e.g. "3,7," becomes "3,7".
            If Trim(Mid(strPakKatKin.Trim, Len(strPakKatKin.Trim), 1)) = "," Then
                strPakKatKin = Trim(Mid(strPakKatKin.Trim, 1, Len(strPakKatKin.Trim) - 1))
            End If

End_myRec:
            .Close()

        End With
        If strPakKatKin.Trim = "," Then strPakKatKin = ""
    End Sub
    ''' <summary>
    ''' Returns the KIN_PAK_EIDOS of the first matching PYRCATKIN row, or 0 when the code has no
    ''' row.
    ''' </summary>
    Private Sub get_pyr_kin_eidos(ByVal PyrKatKin As Short, ByRef PakEidos As Short)

        Dim rs As New ADODB.Recordset


        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1


            .Open("SELECT  TOP 1 KIN_PAK_EIDOS                    " & _
                    "FROM    PYRCATKIN                              " & _
                    "WHERE   KIN_CODE      =    " & PyrKatKin & "  ")
            If .RecordCount < 1 Then
                PakEidos = 0
            Else
                PakEidos = CShort(.Fields("KIN_PAK_EIDOS").Value)
            End If
            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds rchtxt_PYR_ASF_YPOORIA in a fixed order: the selected package's text first, then
    ''' each qualifying checked coverage, then the groups of all checked coverages. Each block ends
    ''' with a blank line.
    ''' </summary>
    Private Sub GET_YPOORIA()
        Dim i As Short, Kalyps As String, ekt As String
        Dim rs As New ADODB.Recordset

        rchtxt_PYR_ASF_YPOORIA.Text = ""
        rchtxt_PYR_ASF_YPOORIA.Rtf = ""

        ' With nothing checked there is nothing to show, and the Kalyps list below would be empty
        ' inside IN ( ).
        If lvw_PYR_ASF_KALYPS.CheckedItems.Count = 0 Then Exit Sub

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Index 0 of the combo is skipped. The package code is read from characters 205 to 209
            ' of the item's text.
            If cmb_PYR_ASF_PAKETO.SelectedIndex > 0 Then
                .Open("SELECT   TOP 1 PYRSPA_YPOORIO                      " & _
                      "FROM     PYRPAKETAA                                " & _
                      "WHERE    PYRSPA_KLADOS = " & YGIAKLADOS & _
                      "         AND      PYRSPA_PAKET = " & CDec(Trim(Mid(CStr(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex)), 205, 5))) & " ")

                If Not .EOF Then
                    ' A NULL text jumps to the label so the recordset is still closed.
                    If IsDBNull(.Fields("PYRSPA_YPOORIO").Value) Then GoTo EndSelectPyrsKatas
                    If Trim(CStr(.Fields("PYRSPA_YPOORIO").Value)) <> "" Then
                        rchtxt_PYR_ASF_YPOORIA.Text = rchtxt_PYR_ASF_YPOORIA.Text & .Fields("PYRSPA_YPOORIO").Value & vbNewLine & vbNewLine
                    End If
                End If
EndSelectPyrsKatas:
                .Close()
            End If

            For i = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                ' Only checked coverages whose eleventh subitem is blank or "0" add their own
                ' description and text.
                If lvw_PYR_ASF_KALYPS.Items(i).Checked And (Trim(lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text) = "" Or Trim(lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text) = "0") Then
                    .Open("SELECT   TOP 1 SKA_KALYPS, SKA_PERIG, SKA_YPOORIO" & _
                               " FROM     PYRKALYPS                                " & _
                               "WHERE    SKA_KLADOS = " & YGIAKLADOS & _
                               "           AND      SKA_KALYPS = " & CDec(Trim(lvw_PYR_ASF_KALYPS.Items(i).Text)) & " ")
                    If Not .EOF Then
                        If IsDBNull(.Fields("SKA_YPOORIO").Value) Then GoTo EndSelectPyrsKatas1
                        If Trim(CStr(.Fields("SKA_YPOORIO").Value)) <> "" Then
                            rchtxt_PYR_ASF_YPOORIA.Text = rchtxt_PYR_ASF_YPOORIA.Text & _
                                                          .Fields("SKA_PERIG").Value & vbNewLine & _
                                                          .Fields("SKA_YPOORIO").Value & vbNewLine & vbNewLine
                        End If
                    End If
EndSelectPyrsKatas1:
                    .Close()
                End If
            Next i
        End With
        ' Kalyps lists every checked coverage code, whatever its eleventh subitem holds, for the
        ' group lookup below.
        Kalyps = "" : ekt = ""
        For i = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(i).Checked = True Then Kalyps = Kalyps & CDec(Trim(lvw_PYR_ASF_KALYPS.Items(i).Text)) & ","
        Next i
        If Mid(Kalyps, Len(Kalyps), 1) = "," Then Kalyps = Mid(Kalyps, 1, Len(Kalyps) - 1)

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT   DISTINCT SKA_OMAD_EKTYP            " & _
                  "FROM     PYRKALYPS                          " & _
                  "WHERE    SKA_KLADOS  = " & YGIAKLADOS & _
                  "    AND      SKA_KALYPS IN (" & Kalyps & ")  ")
            ' With no group codes the routine stops before a query with an empty IN list is built.
            If .EOF Then
                .Close()
                Exit Sub
            End If
            While Not .EOF
                ekt = ekt & .Fields("SKA_OMAD_EKTYP").Value & ","
                .MoveNext()
            End While
            .Close()
            If Mid(ekt, Len(ekt), 1) = "," Then ekt = Mid(ekt, 1, Len(ekt) - 1)
            ' Appends each non-blank, non-NULL OME_YPOORIO of the collected group codes.
            .Open("SELECT   OME_YPOORIO                    " & _
                    "FROM     OMAD_EKTYP                     " & _
                    "WHERE    OME_CODE IN (" & ekt & ")   ")
            While Not .EOF
                If IsDBNull(.Fields("OME_YPOORIO").Value) Then
                ElseIf Trim(CStr(.Fields("OME_YPOORIO").Value)) <> "" Then
                    rchtxt_PYR_ASF_YPOORIA.Text = rchtxt_PYR_ASF_YPOORIA.Text & .Fields("OME_YPOORIO").Value & vbNewLine & vbNewLine
                End If
                .MoveNext()
            End While
            .Close()
        End With

    End Sub
End Class
