' Writes one fixed-width text record for the form's current data to the given file, drawing on
' text boxes, combo selections, checked list rows and form-level totals and percentages. Every
' value goes out through legacy Print on file number 1, which adds no separator or line break, so
' a field's position is set only by the widths of all fields before it. The totals and percentages
' are form-level fields that this code reads but never computes, so they must already hold their
' values when it runs. The record ends with one line break, and the file is closed even if a
' conversion throws.
Imports PRG_CONSTANTS
Imports PRG_CONSTANTS.PRG_CONSTANTS
Imports CALRARIA.DATE_FUNCTIONS
Imports CALRARIA.STRING_FUNCTIONS
Imports CALRARIA.NUMERIC_FUNCTIONS
Imports CALRARIA.BOX_FUNCTIONS
Imports CALRARIA.PROT_GENERAL_FUNCTIONS
Imports CALRARIA.PROT_COMMON
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filename is opened in Output mode, so an existing file is replaced. The Try has no Catch, so
    ''' any failed conversion closes the file in Finally, leaves a partial record on disk and passes
    ''' the exception on to the caller.
    ''' </summary>
    Private Sub create_ascii_file(ByVal Filename As String)


        Dim tmpAa As Integer
        Dim tmpPosotita As Decimal
        Dim tmpLine As String

        ' File number 1 is fixed, so no other file may hold that number when this runs, or
        ' FileOpen throws. Because the open sits outside the Try, a failed open never reaches
        ' FileClose.
        FileOpen(1, Filename, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        Try


        '...Grapse pedio A.M.asfalisis metaforas 
        '....A.M.asfalisis ekmetalleytou
        Print(1, STRZERO(0, 10))
        Print(1, STRZERO(0, 10))
        Print(1, STRZERO(0, 10))
        '...KAtigoria programmatos Prot&Prot.
        Print(1, "1")
        ' A single blank holds this position. Removing it would shift every later field left by
        ' one character.
        Print(1, Space(1))
        Print(1, Todays_Date)
        Print(1, CTOS(txt_CAR_ASF_HM_ENARKS.MyText))
        Print(1, CTOS(txt_CAR_ASF_HM_LHKS.MyText))

        ' tmpmeres and tmpet_mer are not assigned here, so whatever they hold when this runs is
        ' what gets exported.
        Print(1, STRZERO(tmpmeres, 5))
        Print(1, STRZERO(tmpet_mer, 5))
        Print(1, "0")                    'kwdikos ethnikothtas 0
        ' Items(SelectedIndex) throws when nothing is selected (index -1), so this combo and every
        ' other combo read by item below must have a selection.
        Print(1, STRZERO(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex), 5))
        ' The item text carries a code in columns 41 to 50, which Mid cuts, Trim unpads and CDec
        ' parses. An item shorter than 41 characters gives an empty string, and CDec throws on it.
        Print(1, STRZERO(CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10))), 3))
        ' Blank or non-numeric text writes a zero field instead of failing. Otherwise only the
        ' first five characters are parsed, so "123456" exports as 12345.
        If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
            Print(1, STRZERO(0, 5))
        ElseIf Not IsNumeric(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText)) Then
            Print(1, STRZERO(0, 5))
        Else
            Print(1, STRZERO(CDec(Trim(Mid(txt_CAR_ASF_PRA_SYNERGA.MyText, 1, 5))), 5))
        End If

        ' Blank text becomes an all-zero field of width 8. Non-blank text is handed to STRZERO as
        ' text, without parsing.
        If txt_PEL_CIF.MyText.Trim = "" Then
            Print(1, STRZERO(0, 8))
        Else
            Print(1, STRZERO(txt_PEL_CIF.MyText, 8))
        End If
        ' Each Mid cuts the text to at most the field width before str_size receives that same
        ' width, so the text handed on is never longer than its field.
        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_ODHG1_EPON.MyText, 1, 30), 30))
        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_ODHG1_ONOM.MyText, 1, 15), 15))
        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_ODHG1_PATRON.MyText, 1, 5), 5))

        ' Index 0 to 2 writes its code here. Any other index, including no selection, writes a
        ' single space.
        If cmb_ODHG1_FYLO.SelectedIndex = 0 Then
            Print(1, "2")
        ElseIf cmb_ODHG1_FYLO.SelectedIndex = 1 Then
            Print(1, "0")
        ElseIf cmb_ODHG1_FYLO.SelectedIndex = 2 Then
            Print(1, "1")
        Else
            Print(1, Space(1))
        End If

        ' Index 0 to 4 writes its code. Any other index writes a single space.
        If cmb_ODHG1_OIK_KATAST.SelectedIndex = 0 Then
            Print(1, "0")
        ElseIf cmb_ODHG1_OIK_KATAST.SelectedIndex = 1 Then
            Print(1, "1")
        ElseIf cmb_ODHG1_OIK_KATAST.SelectedIndex = 2 Then
            Print(1, "2")
        ElseIf cmb_ODHG1_OIK_KATAST.SelectedIndex = 3 Then
            Print(1, "3")
        ElseIf cmb_ODHG1_OIK_KATAST.SelectedIndex = 4 Then
            Print(1, "4")
        Else
            Print(1, Space(1))
        End If

        ' Indexes 0 and 1 both export 0, index 2 exports 1, any other index a single space.
        If cmb_ODHG1_CODE_TEKN.SelectedIndex = 0 Then
            Print(1, "0")
        ElseIf cmb_ODHG1_CODE_TEKN.SelectedIndex = 1 Then
            Print(1, "0")
        ElseIf cmb_ODHG1_CODE_TEKN.SelectedIndex = 2 Then
            Print(1, "1")
        Else
            Print(1, Space(1))
        End If

        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_PEL_ODOS.MyText, 1, 27), 27))
        ' Trimming comes before the cut, so leading spaces cannot use up the three characters.
        Print(1, STRING_FUNCTIONS.str_size(Mid(Trim(txt_PEL_ODARI.MyText), 1, 3), 3))
        If txt_PEL_TAXKO.MyText.Trim = "" Then
            Print(1, STRZERO(0, 5))
        Else
            Print(1, STRZERO(Mid(txt_PEL_TAXKO.MyText, 1, 5), 5))
        End If
        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_PEL_POLIS.MyText, 1, 20), 20))

        If txt_ODHG1_CODEPAG.MyText.Trim = "" Then
            Print(1, STRZERO(0, 5))
        Else
            Print(1, STRZERO(txt_ODHG1_CODEPAG.MyText, 5))
        End If

        ' The exported description is whatever the label displays at the moment of export, not a
        ' stored value.
        Print(1, STRING_FUNCTIONS.str_size(Mid(lbl_EPAGE_ODHG1_PERIGR.Text, 1, 15), 15))
        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_PEL_THLEF.MyText, 1, 10), 10))

        If txt_PEL_AFM.MyText.Trim = "" Then
            Print(1, STRZERO(0, 9))
        Else
            Print(1, STRZERO(txt_PEL_AFM.MyText, 9))
        End If

        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_PEL_ADT.MyText, 1, 10), 10))
        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_PEL_DOY_ONOM.MyText, 1, 14), 14))
        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_ODHG1_ARI_DIPLOM.MyText, 1, 10), 10))
        Print(1, "4")
        Print(1, CTOS(txt_ODHG1_HMGEN.MyText))
        Print(1, CTOS(txt_ODHG1_HM_ADEIAS.MyText))

        'hmerominia ekdosic bm
        Print(1, CTOS(txt_CAR_ASF_HM_BM.MyText))

        'bathmos bm
        Print(1, STRZERO(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex), 2))


        '...Arithmos kykloforias
        Print(1, STRING_FUNCTIONS.str_size(txt_CAR_ASF_ARITH_KYKL.MyText, 12))
        'xreon kyklofor
        Print(1, STRZERO(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))), 3))
        ' Columns 5 to 100 are trimmed first and only then cut to 14 characters, so padding inside
        ' the item does not eat into the field.
        Print(1, STRING_FUNCTIONS.str_size(Mid(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 5, 96)), 1, 14), 14))
        If chk_CAR_ASF_ADASM.Checked Then
            Print(1, "1")
        Else
            Print(1, "0")
        End If
        Print(1, "0")
        If txt_CAR_ASF_IPPOI.MyText.Trim = "" Then
            Print(1, STRZERO(0, 5))
        Else
            Print(1, STRZERO(txt_CAR_ASF_IPPOI.MyText, 5))
        End If

        '...kyl. isxys
        If txt_CAR_ASF_KYB.MyText.Trim = "" Then
            Print(1, STRZERO(0, 5))
        Else
            Print(1, STRZERO(txt_CAR_ASF_KYB.MyText, 5))
        End If

        '...Arithmos thesewn
        If txt_CAR_ASF_THESEIS.MyText.Trim = "" Then
            Print(1, STRZERO(0, 3))
        Else
            ' Only the first three characters are kept, so "1234" is passed on as "123".
            Print(1, STRZERO(Mid(txt_CAR_ASF_THESEIS.MyText, 1, 3), 3))
        End If
        '...8aksimo berous
        Print(1, STRZERO(0, 5))

        'MARKA
        Print(1, STRING_FUNCTIONS.str_size(Mid(txt_CAR_ASF_MARKA.MyText, 1, 18), 18))
        '...Montelo
        Print(1, Space(13))

        '...xroma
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
        '...etos kataskeyis
        If txt_CAR_ASF_PROTO_ETOS.MyText.Trim = "" Then
            Print(1, STRZERO(0, 4))
        Else
            Print(1, STRZERO(txt_CAR_ASF_PROTO_ETOS.MyText, 4))
        End If

        '...Kostos Vasikou autokinitou
        tmpLine = Replace(STRZERO(txt_CAR_ASF_COMM_VALUE.MyValue.ToString.Trim, 7), ".", "")
        tmpLine = Replace(tmpLine, ",", "")
        Print(1, STRZERO(tmpLine, 7))

        '...ilikia
        tmpILIKIA_POS = tmpILIKIA_POS * 100
        tmpLine = Replace(STRZERO(tmpILIKIA_POS, 4), ".", "")
        tmpLine = Replace(STRZERO(tmpILIKIA_POS, 4), ",", "")
        Print(1, STRZERO(tmpLine, 4))
        ' Dividing back restores the shared field for any later reader. Without this line it would
        ' stay a hundred times too large.
        tmpILIKIA_POS = tmpILIKIA_POS / 100

        '...dipl.
        tmpETHDIPL_POS = tmpETHDIPL_POS * 100
        tmpLine = Replace(STRZERO(tmpETHDIPL_POS, 4), ".", "")
        tmpLine = Replace(STRZERO(tmpETHDIPL_POS, 4), ",", "")
        Print(1, STRZERO(tmpLine, 4))
        tmpETHDIPL_POS = tmpETHDIPL_POS / 100

        '...epivar. 1
        tmpPosotita = 0
        ' Searches for the first checked item whose code column is 1, writes its amount from
        ' column 2 with two implied decimals, then leaves the loop.
        For tmpAa = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            ' And does not short-circuit, so CDec runs on every item's text, checked or not, and
            ' any non-numeric code throws.
            If lvw_CAR_ASF_EPIVAR.Items(tmpAa).Checked And CDec(lvw_CAR_ASF_EPIVAR.Items(tmpAa).Text.Trim) = 1 Then
                tmpPosotita = CDec(lvw_CAR_ASF_EPIVAR.Items(tmpAa).SubItems(2).Text.Trim)
                tmpPosotita = tmpPosotita * 100
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ".", "")
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ",", "")
                Print(1, STRZERO(tmpLine, 4))
                Exit For
            End If
        Next
        ' tmpAa equals Count only when the loop ran out without Exit For. For example, three items
        ' and no match leave it at 3, and an empty list leaves it at 0, so exactly one field is
        ' written either way.
        If tmpAa = lvw_CAR_ASF_EPIVAR.Items.Count Then Print(1, STRZERO(0, 4))


        '...epivar. 2
        tmpPosotita = 0
        ' Codes 2, 3 and 4 repeat the same search, and each writes exactly one four-character
        ' field whether or not a match exists.
        For tmpAa = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(tmpAa).Checked And CDec(lvw_CAR_ASF_EPIVAR.Items(tmpAa).Text.Trim) = 2 Then
                tmpPosotita = CDec(lvw_CAR_ASF_EPIVAR.Items(tmpAa).SubItems(2).Text.Trim)
                tmpPosotita = tmpPosotita * 100
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ".", "")
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ",", "")
                Print(1, STRZERO(tmpLine, 4))
                Exit For
            End If
        Next
        If tmpAa = lvw_CAR_ASF_EPIVAR.Items.Count Then Print(1, STRZERO(0, 4))
        '...epivar. 3
        tmpPosotita = 0
        For tmpAa = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(tmpAa).Checked And CDec(lvw_CAR_ASF_EPIVAR.Items(tmpAa).Text.Trim) = 3 Then
                tmpPosotita = CDec(lvw_CAR_ASF_EPIVAR.Items(tmpAa).SubItems(2).Text.Trim)
                tmpPosotita = tmpPosotita * 100
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ".", "")
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ",", "")
                Print(1, STRZERO(tmpLine, 4))
                Exit For
            End If
        Next
        If tmpAa = lvw_CAR_ASF_EPIVAR.Items.Count Then Print(1, STRZERO(0, 4))
        '...epivar. 4
        tmpPosotita = 0
        For tmpAa = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(tmpAa).Checked And CDec(lvw_CAR_ASF_EPIVAR.Items(tmpAa).Text.Trim) = 4 Then
                tmpPosotita = CDec(lvw_CAR_ASF_EPIVAR.Items(tmpAa).SubItems(2).Text.Trim)
                tmpPosotita = tmpPosotita * 100
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ".", "")
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ",", "")
                Print(1, STRZERO(tmpLine, 4))
                Exit For
            End If
        Next
        If tmpAa = lvw_CAR_ASF_EPIVAR.Items.Count Then Print(1, STRZERO(0, 4))

        ' These three constant zero fields keep their positions in the layout. Changing their
        ' count or width moves every field after them.
        Print(1, STRZERO(0, 4))
        Print(1, STRZERO(0, 4))
        Print(1, STRZERO(0, 4))

        '...ekptoseis 7 - 11
        tmpPosotita = 0
        ' One field covers codes 7 to 11 together. Only the first checked item in list order with
        ' any of these codes is exported, and other checked items in that range are left out.
        For tmpAa = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(tmpAa).Checked And (CDec(lvw_CAR_ASF_EKPTOS.Items(tmpAa).Text.Trim) = 7 Or CDec(lvw_CAR_ASF_EKPTOS.Items(tmpAa).Text.Trim) = 8 Or CDec(lvw_CAR_ASF_EKPTOS.Items(tmpAa).Text.Trim) = 9 Or CDec(lvw_CAR_ASF_EKPTOS.Items(tmpAa).Text.Trim) = 10 Or CDec(lvw_CAR_ASF_EKPTOS.Items(tmpAa).Text.Trim) = 11) Then
                tmpPosotita = CDec(lvw_CAR_ASF_EKPTOS.Items(tmpAa).SubItems(2).Text.Trim)
                tmpPosotita = tmpPosotita * 100
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ".", "")
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ",", "")
                Print(1, STRZERO(tmpLine, 4))
                Exit For
            End If
        Next
        If tmpAa = lvw_CAR_ASF_EKPTOS.Items.Count Then Print(1, STRZERO(0, 4))
        '...ekptosi 12
        tmpPosotita = 0
        ' Code 12 has its own field, searched separately, so it is exported even when an item with
        ' code 7 to 11 was found.
        For tmpAa = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(tmpAa).Checked And CDec(lvw_CAR_ASF_EKPTOS.Items(tmpAa).Text.Trim) = 12 Then
                tmpPosotita = CDec(lvw_CAR_ASF_EKPTOS.Items(tmpAa).SubItems(2).Text.Trim)
                tmpPosotita = tmpPosotita * 100
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ".", "")
                tmpLine = Replace(STRZERO(tmpPosotita, 4), ",", "")
                Print(1, STRZERO(tmpLine, 4))
                Exit For
            End If
        Next
        If tmpAa = lvw_CAR_ASF_EKPTOS.Items.Count Then Print(1, STRZERO(0, 4))

        ' Five more constant zero fields fill their positions so the totals that follow start at a
        ' fixed offset.
        Print(1, STRZERO(0, 4))
        Print(1, STRZERO(0, 4))
        Print(1, STRZERO(0, 4))
        Print(1, STRZERO(0, 4))
        Print(1, STRZERO(0, 4))

        ' Eight totals follow, each 11 characters wide. Unlike the percentages they are not
        ' scaled, so with the separators stripped the digits written follow the value's own text.
        tmpLine = Replace(STRZERO(tmpTOTAL_KATH, 11), ".", "")
        tmpLine = Replace(STRZERO(tmpTOTAL_KATH, 11), ",", "")
        Print(1, STRZERO(tmpLine, 11))
        tmpLine = Replace(STRZERO(tmpTOTAL_DIKEO, 11), ".", "")
        tmpLine = Replace(STRZERO(tmpTOTAL_DIKEO, 11), ",", "")
        Print(1, STRZERO(tmpLine, 11))
        tmpLine = Replace(STRZERO(tmpTOTAL_FKE_DEKA, 11), ".", "")
        tmpLine = Replace(STRZERO(tmpTOTAL_FKE_DEKA, 11), ",", "")
        Print(1, STRZERO(tmpLine, 11))
        tmpLine = Replace(STRZERO(tmpTOTAL_FKE_EIKOSI, 11), ".", "")
        tmpLine = Replace(STRZERO(tmpTOTAL_FKE_EIKOSI, 11), ",", "")
        Print(1, STRZERO(tmpLine, 11))
        tmpLine = Replace(STRZERO(tmpTOTAL_TEOAY, 11), ".", "")
        tmpLine = Replace(STRZERO(tmpTOTAL_TEOAY, 11), ",", "")
        Print(1, STRZERO(tmpLine, 11))
        tmpLine = Replace(STRZERO(tmpTOTAL_EPIKU, 11), ".", "")
        tmpLine = Replace(STRZERO(tmpTOTAL_EPIKU, 11), ",", "")
        Print(1, STRZERO(tmpLine, 11))
        tmpLine = Replace(STRZERO(tmpTOTAL_XARTO, 11), ".", "")
        tmpLine = Replace(STRZERO(tmpTOTAL_XARTO, 11), ",", "")
        Print(1, STRZERO(tmpLine, 11))
        tmpLine = Replace(STRZERO(tmpTOTAL_OLIKA, 11), ".", "")
        tmpLine = Replace(STRZERO(tmpTOTAL_OLIKA, 11), ",", "")
        Print(1, STRZERO(tmpLine, 11))

        '...Filler
        Print(1, Space(62))

        '...Arithmos kalyptomenwn kindynwn
        Print(1, STRZERO(lvw_CAR_ASF_KALYPS.CheckedItems.Count, 3))

        ' Each row with a non-blank first column writes one 40-character block: widths 3, 3, 7, 7,
        ' 3, 3, 9 and 5. Rows with a blank first column are skipped entirely.
        For tmpAa = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
            If lvw_CAR_ASF_ANAL.Items(tmpAa).Text.Trim <> "" Then
                '...Arithmos epikindynou
                Print(1, STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(tmpAa).Text)), 3))
                ' A blank column 7 exports as zero. Columns 2 to 6 are parsed with CDec directly,
                ' so a blank or non-numeric value there throws.
                If lvw_CAR_ASF_ANAL.Items(tmpAa).SubItems(7).Text.Trim = "" Then
                    Print(1, STRZERO(0, 3))
                Else
                    Print(1, STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(tmpAa).SubItems(7).Text)), 3))
                End If
                Print(1, STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(tmpAa).SubItems(2).Text)), 7))
                Print(1, STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(tmpAa).SubItems(3).Text)), 7))
                ' Scaling by 10 keeps one decimal place as a digit, so 2.5 becomes 25 in a
                ' three-character field.
                tmpPosotita = CDec(Trim(lvw_CAR_ASF_ANAL.Items(tmpAa).SubItems(4).Text))
                tmpPosotita = tmpPosotita * 10
                tmpLine = Replace(STRZERO(tmpPosotita, 3), ".", "")
                tmpLine = Replace(STRZERO(tmpPosotita, 3), ",", "")
                Print(1, STRZERO(tmpLine, 3))
                tmpPosotita = CDec(Trim(lvw_CAR_ASF_ANAL.Items(tmpAa).SubItems(5).Text))
                tmpPosotita = tmpPosotita * 10
                tmpLine = Replace(STRZERO(tmpPosotita, 3), ".", "")
                tmpLine = Replace(STRZERO(tmpPosotita, 3), ",", "")
                Print(1, STRZERO(tmpLine, 3))
                ' Column 6 is not scaled. Its separators are stripped, leaving its digits for the
                ' nine-character field.
                tmpLine = Replace(STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(tmpAa).SubItems(6).Text)), 9), ".", "")
                tmpLine = Replace(STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(tmpAa).SubItems(6).Text)), 9), ",", "")
                Print(1, STRZERO(tmpLine, 9))
                ' Five blanks close each risk block.
                Print(1, Space(5))

            End If
        Next

        'end of epikindino
        Print(1, vbCrLf)
        Finally
            ' Runs on success and on failure, releasing file number 1 for the next call.
            FileClose(1)
        End Try
    End Sub
End Class
