' Builds one fixed-width text record from the form's current inputs and writes it to the given
' file through the legacy FileOpen/Print API on file number 1. Each Print call appends its text
' with no separator or newline, so a field's position depends only on the widths of every field
' written before it, and the order of the calls is the record layout. Values come from text boxes,
' combo selections, list views and form-level tmp* fields, which are read as they stand; two of
' those fields are scaled for output and then restored. The record ends with a single CRLF, and
' the Finally block closes the file even if building a field throws.
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    Private Sub create_ascii_file(ByVal Filename As String)

        Dim mm, ll As Integer
        Dim b As Decimal
        Dim subc As String


        ' File number 1 must not already be open. The open sits outside the Try, so if it fails,
        ' no close is attempted.
        FileOpen(1, Filename, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        Try

        ' Three zero fields of width 10 and two fixed characters open the record.
        Print(1, STRZERO(0, 10, ""))
        Print(1, STRZERO(0, 10, ""))
        Print(1, STRZERO(0, 10, ""))
        Print(1, "1")
        Print(1, Space(1))
        Print(1, Todays_Date) ' imerominia apostolis aitisis
        Print(1, CTOS(txt_CAR_ASF_HM_ENARKS.MyText)) ' imerominia enarkseos asfalisis
        Print(1, CTOS(txt_CAR_ASF_HM_LHKS.MyText)) ' imerominia lixis asfalisis
        Print(1, STRZERO(tmpmeres, 5, "")) ' meres kalypshs asfalisis
        Print(1, STRZERO(tmpet_mer, 5, ""))
        Print(1, "0")  '  kodikos modiskou pistopoihsis 4os tomeas
        ' Throws if the agent combo has no selection (SelectedIndex -1), because the item lookup
        ' then fails. The same holds for the other combos indexed by SelectedIndex below.
        Print(1, STRZERO(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex), 5, "")) ' kodikos praktora

        ' The first three characters of the selected item are trimmed and parsed as a number, so
        ' the item text must begin with digits.
        Print(1, STRZERO(CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 1, 3))), 3, ""))  ' kodikos edras


        ' A blank or non-numeric value is written as zeros so the width-5 slot is always filled.
        ' Otherwise at most the first 5 characters are used.
        If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
            Print(1, STRZERO(0, 5, "")) ' kodikos synergati
        ElseIf Not IsNumeric(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText)) Then
            Print(1, STRZERO(0, 5, "")) ' kodikos synergati
        Else
            Print(1, STRZERO(Trim(Mid(txt_CAR_ASF_PRA_SYNERGA.MyText, 1, 5)), 5, ""))  ' kodikos synergati
        End If
        ' This blank-to-zero pattern recurs for each numeric field below. An empty box yields
        ' zeros of the field's width instead of an empty string.
        If txt_PEL_CIF.MyText.Trim = "" Then
            Print(1, STRZERO(0, 8, "")) ' kodikos pelati
        Else
            Print(1, STRZERO(txt_PEL_CIF.MyText, 8, "")) ' kodikos pelati
        End If
        ' Free-text fields are cut with Mid to their slot width and then sized by str_size to
        ' exactly that width, so long input is cut short instead of shifting later fields.
        Print(1, str_size(Mid(txt_PEL_ODOS.MyText, 1, 27), 27))  'odos
        Print(1, str_size(Mid(Trim(txt_PEL_ODARI.MyText), 1, 3), 3))  'arithmos
        If txt_PEL_TAXKO.MyText.Trim = "" Then
            Print(1, STRZERO(0, 5, "")) ' kodikos taxydromikou
        Else
            Print(1, STRZERO(Mid(txt_PEL_TAXKO.MyText, 1, 5), 5, "")) ' kodikos taxydromikou
        End If
        Print(1, str_size(Mid(txt_PEL_POLIS.MyText, 1, 20), 20)) ' poli pelati
        Print(1, str_size(Mid(txt_PEL_THLEF.MyText, 1, 10), 10)) ' thlefono
        If txt_PEL_AFM.MyText.Trim = "" Then
            Print(1, STRZERO(0, 9, "")) ' afm
        Else
            Print(1, STRZERO(txt_PEL_AFM.MyText, 9, "")) ' afm
        End If
        Print(1, str_size(Mid(txt_PEL_ADT.MyText, 1, 10), 10)) ' adt
        Print(1, str_size(Mid(txt_PEL_DOY_ONOM.MyText, 1, 14), 14)) ' doy pelati
        Print(1, "4")
        Print(1, CTOS(txt_CAR_ASF_HM_BM.MyText))  ' imerominia sigkrousis
        Print(1, STRZERO(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex), 2, "")) ' kodikos bathmou adeias odigisis
        Print(1, str_size(txt_CAR_ASF_ARITH_KYKL.MyText, 12)) ' arithmos kykloforias
        ' Each combo item carries fixed columns. Characters 101 to 110 hold the numeric usage
        ' code, and characters 5 to 100 hold the text cut to 14 for the next field.
        Print(1, STRZERO(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))), 3, ""))  ' kodikos xrhsis
        Print(1, str_size(Mid(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 5, 96)), 1, 14), 14)) ' eidos ochimatos
        Print(1, "0") ' mhkos ochimatos
        If txt_CAR_ASF_IPPOI.MyText.Trim = "" Then
            Print(1, STRZERO(0, 5, ""))  ' hppoi
        Else
            Print(1, STRZERO(txt_CAR_ASF_IPPOI.MyText, 5, ""))  ' hppoi
        End If
        If txt_CAR_ASF_KYB.MyText.Trim = "" Then
            Print(1, STRZERO(0, 5, "")) ' kyb
        Else
            Print(1, STRZERO(txt_CAR_ASF_KYB.MyText, 5, "")) ' kyb
        End If
        ' PLHTHOS EPIVATON
        If txt_CAR_ASF_THESEIS.MyText.Trim = "" Then
            Print(1, STRZERO(0, 3, ""))
        Else
            Print(1, STRZERO(Mid(txt_CAR_ASF_THESEIS.MyText, 1, 3), 3, ""))
        End If
        Print(1, STRZERO(0, 5, "")) 'INPUT VALUE
        Print(1, str_size(Mid(txt_CAR_ASF_MARKA.MyText, 1, 18), 18)) ' MARKA
        Print(1, Space(13)) ' KENO
        ' Index 0 and any index outside 1 to 14 both give four spaces. Indexes 1 to 14 map to
        ' fixed four-character codes, keeping the slot at width 4.
        If cmb_CAR_ASF_XROMA.SelectedIndex = 0 Then
            Print(1, Space(4))
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 1 Then
            Print(1, "ΑΣΠΡ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 2 Then
            Print(1, "ΚΟΚΙ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 3 Then
            Print(1, "ΜΑΥΡ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 4 Then
            Print(1, "ΓΚΡΙ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 5 Then
            Print(1, "ΚΙΤΡ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 6 Then
            Print(1, "ΜΠΛΕ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 7 Then
            Print(1, "ΠΡΑΣ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 8 Then
            Print(1, "ΚΑΦΕ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 9 Then
            Print(1, "ΠΟΡΤ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 10 Then
            Print(1, "ΜΠΟΡ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 11 Then
            Print(1, "ΑΣΗΜ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 12 Then
            Print(1, "ΘΑΛΑ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 13 Then
            Print(1, "ΒΥΣΙ")
        ElseIf cmb_CAR_ASF_XROMA.SelectedIndex = 14 Then
            Print(1, "ΑΝΘΡ")
        Else
            Print(1, Space(4))
        End If
        If txt_CAR_ASF_PROTO_ETOS.MyText.Trim = "" Then
            Print(1, STRZERO(0, 4, "")) 'ΠΡΩΤΟ ΕΤΟΣ ΚΥΚΛΟΦΟΡΙΑΣ
        Else
            Print(1, STRZERO(txt_CAR_ASF_PROTO_ETOS.MyText, 4, "")) 'ΠΡΩΤΟ ΕΤΟΣ ΚΥΚΛΟΦΟΡΙΑΣ
        End If
        Dim mstr As String

        mstr = Replace(STRZERO(txt_CAR_ASF_COMM_VALUE.MyValue.ToString.Trim, 4, ""), ".", "")
        ' Only this second assignment reaches the file. Dots and commas are removed so the number
        ' is written as bare digits of width 7.
        mstr = Replace(Replace(STRZERO(txt_CAR_ASF_COMM_VALUE.MyValue.ToString.Trim, 7, ""), ".", ""), ",", "")
        Print(1, STRZERO(CLng(mstr), 7, ""))

        ' The shared value is multiplied by 100 so two decimal places become whole digits. For
        ' example, 15 becomes 1500 before formatting at width 4. It is divided back right after
        ' printing so other code still sees the original value. The same pattern applies to
        ' tmpETHDIPL_POS below.
        tmpILIKIA_POS *= 100
        mstr = Replace(STRZERO(CDec(tmpILIKIA_POS), 4, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 4, ""))
        tmpILIKIA_POS /= 100

        tmpETHDIPL_POS *= 100
        mstr = Replace(STRZERO(CDec(tmpETHDIPL_POS), 4, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 4, ""))
        tmpETHDIPL_POS /= 100

        'POS SE '
        b = 0
        ' Writes the percentage of the first checked surcharge row whose code is 1, times 100.
        ' Because And does not short-circuit, every row's Text is parsed even when unchecked, so
        ' each row must hold a numeric code.
        For ll = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(ll).Checked = True And CDec(lvw_CAR_ASF_EPIVAR.Items(ll).Text.Trim) = 1 Then
                b = CDec(lvw_CAR_ASF_EPIVAR.Items(ll).SubItems.Item(2).Text.Trim)
                b *= 100
                mstr = Replace(STRZERO(CDec(b), 4, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 4, ""))
                Exit For
            End If
        Next
        ' After a completed loop ll equals Count, so this test means no row matched. It also holds
        ' for an empty list, since For 0 To -1 leaves ll at 0. Either way exactly one width-4
        ' field is written.
        If ll = lvw_CAR_ASF_EPIVAR.Items.Count Then
            Print(1, STRZERO(0, 4, ""))
        End If

        'POS FOR EPIK 24'
        b = 0
        ' The same search as above, this time for code 2.
        For ll = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(ll).Checked = True And CDec(lvw_CAR_ASF_EPIVAR.Items(ll).Text.Trim) = 2 Then
                b = CDec(lvw_CAR_ASF_EPIVAR.Items(ll).SubItems.Item(2).Text.Trim)
                b *= 100
                mstr = Replace(STRZERO(CDec(b), 4, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 4, ""))
                Exit For
            End If
        Next
        If ll = lvw_CAR_ASF_EPIVAR.Items.Count Then
            Print(1, STRZERO(0, 4, ""))
        End If

        'POS sto eksoteriko'
        b = 0
        ' The same search for code 3.
        For ll = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(ll).Checked = True And CDec(lvw_CAR_ASF_EPIVAR.Items(ll).Text.Trim) = 3 Then
                b = CDec(lvw_CAR_ASF_EPIVAR.Items(ll).SubItems.Item(2).Text.Trim)
                b *= 100
                mstr = Replace(STRZERO(CDec(b), 4, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 4, ""))
                Exit For
            End If
        Next
        If ll = lvw_CAR_ASF_EPIVAR.Items.Count Then
            Print(1, STRZERO(0, 4, ""))
        End If

        b = 0
        ' The same search for code 4. The three zero fields after it keep the following positions
        ' fixed.
        For ll = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(ll).Checked = True And CDec(lvw_CAR_ASF_EPIVAR.Items(ll).Text.Trim) = 4 Then
                b = CDec(lvw_CAR_ASF_EPIVAR.Items(ll).SubItems.Item(2).Text.Trim)
                b *= 100
                mstr = Replace(STRZERO(CDec(b), 4, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 4, ""))
                Exit For
            End If
        Next
        If ll = lvw_CAR_ASF_EPIVAR.Items.Count Then
            Print(1, STRZERO(0, 4, ""))
        End If

        Print(1, STRZERO(0, 4, ""))
        Print(1, STRZERO(0, 4, ""))
        Print(1, STRZERO(0, 4, ""))

        b = 0.0
        ' A single slot is shared by discount codes 7 through 11. Only the first checked row with
        ' any of those codes is written, and other checked ones in that range are ignored.
        For ll = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(ll).Checked = True And (CDec(lvw_CAR_ASF_EKPTOS.Items(ll).Text.Trim) = 7 Or CDec(lvw_CAR_ASF_EKPTOS.Items(ll).Text.Trim) = 8 Or CDec(lvw_CAR_ASF_EKPTOS.Items(ll).Text.Trim) = 9 Or CDec(lvw_CAR_ASF_EKPTOS.Items(ll).Text.Trim) = 10 Or CDec(lvw_CAR_ASF_EKPTOS.Items(ll).Text.Trim) = 11) Then
                b = CDec(lvw_CAR_ASF_EKPTOS.Items(ll).SubItems.Item(2).Text.Trim)
                b *= 100
                mstr = Replace(STRZERO(CDec(b), 4, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 4, ""))
                Exit For
            End If
        Next
        If ll = lvw_CAR_ASF_EKPTOS.Items.Count Then
            Print(1, STRZERO(0, 4, ""))
        End If

        b = 0
        For ll = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            ' Discount code 12 gets its own slot, using the same first-match and zero-fallback
            ' rule.
            If lvw_CAR_ASF_EKPTOS.Items(ll).Checked = True And CDec(lvw_CAR_ASF_EKPTOS.Items(ll).Text.Trim) = 12 Then
                b = CDec(lvw_CAR_ASF_EKPTOS.Items(ll).SubItems.Item(2).Text.Trim)
                b *= 100
                mstr = Replace(STRZERO(CDec(b), 4, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 4, ""))
                Exit For
            End If
        Next
        If ll = lvw_CAR_ASF_EKPTOS.Items.Count Then
            Print(1, STRZERO(0, 4, ""))
        End If

        ' Five zero fields of width 4 hold positions before the totals.
        Print(1, STRZERO(0, 4, ""))
        Print(1, STRZERO(0, 4, ""))
        Print(1, STRZERO(0, 4, ""))
        Print(1, STRZERO(0, 4, ""))
        Print(1, STRZERO(0, 4, ""))
        ' The totals are not scaled. Any decimal point or comma in the formatted text is dropped,
        ' so fractional digits stay on as trailing digits of the width-11 integer. For example, if
        ' STRZERO gives "123.45", the result is 12345.
        mstr = Replace(STRZERO(CDec(tmpTOTAL_KATH), 11, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 11, ""))
        mstr = Replace(STRZERO(CDec(tmpTOTAL_DIKEO), 11, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 11, ""))
        mstr = Replace(STRZERO(CDec(tmpTOTAL_FKE_DEKA), 11, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 11, ""))
        mstr = Replace(STRZERO(CDec(tmpTOTAL_FKE_EIKOSI), 11, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 11, ""))
        mstr = Replace(STRZERO(CDec(tmpTOTAL_TEOAY), 11, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 11, ""))
        mstr = Replace(STRZERO(CDec(tmpTOTAL_EPIKU), 11, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 11, ""))
        mstr = Replace(STRZERO(CDec(tmpTOTAL_XARTO), 11, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 11, ""))
        mstr = Replace(STRZERO(CDec(tmpTOTAL_OLIKA), 11, ""), ".", "")
        mstr = Replace(mstr, ",", "")
        Print(1, STRZERO(CLng(mstr), 11, ""))
        ' A 62-space filler follows, then the count of checked cover rows.
        Print(1, Space(62)) 'KENO
        ' The count comes from lvw_CAR_ASF_KALYPS, while the detail blocks that follow come from
        ' the rows of lvw_CAR_ASF_ANAL.
        Print(1, STRZERO(lvw_CAR_ASF_KALYPS.CheckedItems.Count, 3, "")) ' plithos kalypseön

        ' One detail block is written per row of the analysis list whose first column is not
        ' blank. Blank rows add nothing, so the record length depends on how many rows are filled.
        For ll = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
            If lvw_CAR_ASF_ANAL.Items(ll).Text.Trim <> "" Then
                Print(1, STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(ll).Text)), 3, ""))
                ' A blank seventh column becomes zeros of width 3. Otherwise it is parsed as a
                ' number.
                If lvw_CAR_ASF_ANAL.Items(ll).SubItems.Item(7).Text.Trim = "" Then
                    Print(1, STRZERO(0, 3, ""))
                Else
                    Print(1, STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(ll).SubItems.Item(7).Text)), 3, ""))
                End If
                Print(1, STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(ll).SubItems.Item(2).Text)), 7, ""))
                Print(1, STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(ll).SubItems.Item(3).Text)), 7, ""))
                ' Columns 4 and 5 are multiplied by 10 to keep one decimal place as a digit. For
                ' example, 2.5 becomes 25 in a width-3 field.
                b = CDec(Trim(lvw_CAR_ASF_ANAL.Items(ll).SubItems.Item(4).Text))
                b *= 10
                mstr = Replace(STRZERO(CDec(b), 3, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 3, ""))
                b = CDec(Trim(lvw_CAR_ASF_ANAL.Items(ll).SubItems.Item(5).Text))
                b *= 10
                mstr = Replace(STRZERO(CDec(b), 3, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 3, ""))
                ' Column 6 has its separators removed like the totals, and it is written at width
                ' 9. Five spaces then close each block.
                mstr = Replace(STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(ll).SubItems.Item(6).Text)), 9, ""), ".", "")
                mstr = Replace(mstr, ",", "")
                Print(1, STRZERO(CLng(mstr), 9, ""))
                Print(1, Space(5))
            End If
        Next
        ' This is the only line break, so the whole record above stays on one line.
        Print(1, vbCrLf)
        Finally
            ' Runs whether or not a conversion above threw, which releases file number 1. A failed
            ' run may leave a partial record in the file.
            FileClose(1)
        End Try
    End Sub
End Class
