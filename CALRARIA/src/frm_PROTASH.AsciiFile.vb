' Builds one fixed-width text record from the form's current values and writes it to a file as a
' single line ending in CRLF. Fields are joined with no separators, so each field's position
' depends on the exact order and width of the Print calls before it. Numbers go through
' NUMERIC_FUNCTIONS.STRZERO and text through STRING_FUNCTIONS.str_size, each with the field width
' as an argument. The method also reads form-level values it never sets: tmpmeres, tmpet_mer,
' tmpILIKIA_POS, tmpETHDIPL_POS and the tmpTOTAL_ totals. These must be computed before it is
' called.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Public Class frm_PROTASH
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' OpenMode.Output replaces any existing file at Filename. The fixed file number 1 means no
    ''' other code may hold number 1 open while this runs, or FileOpen fails.
    ''' </summary>
    Private Sub create_ascii_file(ByVal Filename As String)

        Dim i As Integer
        Dim tmpposo As Decimal
        Dim tmpString As String

        'UPGRADE_WARNING: Η κλειδωνιά FileOpen() έχει νέες συμπεριφορές. Κάντε κλικ για περισσότερες πληροφορίες: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        FileOpen(1, Filename, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        ' The Try opens only after FileOpen succeeds, so Finally closes only a file that was
        ' opened. Any exception below leaves a partly written file and still propagates to the
        ' caller. Such exceptions include CLng or CDec on non-numeric text, or reading Items with
        ' SelectedIndex -1.
        Try

        ' The record begins with three 10-wide zero fields.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 10, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 10, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 10, ""))

        Print(1, "1")
        Print(1, Space(1))
        Print(1, PROT_COMMON.Todays_Date)
        Print(1, DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText))
        Print(1, DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_LHKS.MyText))
        ' tmpmeres and tmpet_mer come from form state set elsewhere, not from any control read
        ' here.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(tmpmeres, 5, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(tmpet_mer, 5, ""))
        Print(1, "0")

        ' The selected item text itself must convert to a Long. With no selection, SelectedIndex
        ' is -1 and Items throws.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)), 5, ""))

        ' Mid is 1-based, so characters 41 to 50 of the selected item's text hold the number that
        ' is written in 3 digits.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CDec(Trim(VB.Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10))), 3, ""))

        ' Both an empty field and a non-numeric field fall back to 00000, so this field never
        ' throws.
        If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 5, ""))
        ElseIf Not IsNumeric(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText)) Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 5, ""))
        Else
            ' The first five characters of the untrimmed text are cut out, then trimmed, then
            ' converted.
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(Trim(VB.Mid(txt_CAR_ASF_PRA_SYNERGA.MyText, 1, 5))), 5, ""))

        End If

        ' Unlike the field above there is no IsNumeric check here, so non-numeric text makes CLng
        ' throw and aborts the record.
        If txt_PEL_CIF.MyText.Trim = "" Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 8, ""))
        Else
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(txt_PEL_CIF.MyText), 8, ""))
        End If

        ' Text is first cut to the field width with Mid, then passed to str_size at the same
        ' width.
        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_ODHG1_EPON.MyText, 1, 30), 30))

        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_ODHG1_ONOM.MyText, 1, 15), 15))
        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_ODHG1_PATRON.MyText, 1, 5), 5))

        ' This field is exactly one character. An index outside 0 to 2, including no selection,
        ' writes a single space here.
        If cmb_ODHG1_FYLO.SelectedIndex = 0 Then
            Print(1, "2")
        ElseIf cmb_ODHG1_FYLO.SelectedIndex = 1 Then
            Print(1, "0")
        ElseIf cmb_ODHG1_FYLO.SelectedIndex = 2 Then
            Print(1, "1")
        Else
            Print(1, Space(1))
        End If

        ' Here the index maps straight to its own digit, 0 to 4. Anything else, including no
        ' selection, gives one space.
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

        ' Indexes 0 and 1 both write "0", so those two choices cannot be told apart in the file.
        If cmb_ODHG1_CODE_TEKN.SelectedIndex = 0 Then
            Print(1, "0")
        ElseIf cmb_ODHG1_CODE_TEKN.SelectedIndex = 1 Then
            Print(1, "0")
        ElseIf cmb_ODHG1_CODE_TEKN.SelectedIndex = 2 Then
            Print(1, "1")
        Else
            Print(1, Space(1))
        End If

        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_PEL_ODOS.MyText, 1, 27), 27))
        ' The street number is trimmed before being cut to 3 characters, so leading spaces do not
        ' use up the width.
        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(Trim(txt_PEL_ODARI.MyText), 1, 3), 3))

        If txt_PEL_TAXKO.MyText.Trim = "" Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 5, ""))
        Else
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(VB.Mid(txt_PEL_TAXKO.MyText, 1, 5)), 5, ""))
        End If

        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_PEL_POLIS.MyText, 1, 20), 20))

        If txt_ODHG1_CODEPAG.MyText.Trim = "" Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 5, ""))
        Else
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(txt_ODHG1_CODEPAG.MyText), 5, ""))
        End If

        ' This field is read from a label's Text, not from an input box.
        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(Me.lbl_EPAGE_ODHG1_PERIGR.Text, 1, 15), 15))
        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_PEL_THLEF.MyText, 1, 10), 10))

        If txt_PEL_AFM.MyText.Trim = "" Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 9, ""))
        Else
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(txt_PEL_AFM.MyText), 9, ""))
        End If

        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_PEL_ADT.MyText, 1, 10), 10))

        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_PEL_DOY_ONOM.MyText, 1, 14), 14))

        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_ODHG1_ARI_DIPLOM.MyText, 1, 10), 10))
        ' This is a constant one-character field.
        Print(1, "4")

        Print(1, DATE_FUNCTIONS.CTOS(txt_ODHG1_HMGEN.MyText))
        Print(1, DATE_FUNCTIONS.CTOS(txt_ODHG1_HM_ADEIAS.MyText))
        Print(1, DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_BM.MyText))

        ' The selected item must convert to a Long and is written in 2 digits. No selection
        ' throws, as above.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)), 2, ""))
        ' There is no Mid here, so fitting the text to 12 characters depends on str_size alone.
        Print(1, STRING_FUNCTIONS.str_size(txt_CAR_ASF_ARITH_KYKL.MyText, 12))

        ' Characters 101 to 110 of the selected item's text give a number written in 3 digits.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CDec(Trim(VB.Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))), 3, ""))

        ' Characters 5 to 100 of the same item are trimmed and then cut to the first 14
        ' characters.
        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(Trim(VB.Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 5, 96)), 1, 14), 14))

        If chk_CAR_ASF_ADASM.Checked = True Then
            Print(1, "1")
        Else
            Print(1, "0")
        End If

        ' This is a constant one-character field.
        Print(1, "0")

        If txt_CAR_ASF_IPPOI.MyText.Trim = "" Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 5, ""))
        Else
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(txt_CAR_ASF_IPPOI.MyText), 5, ""))
        End If

        If txt_CAR_ASF_KYB.MyText.Trim = "" Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 5, ""))
        Else
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(txt_CAR_ASF_KYB.MyText), 5, ""))
        End If

        If txt_CAR_ASF_THESEIS.MyText.Trim = "" Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 3, ""))
        Else
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(VB.Mid(txt_CAR_ASF_THESEIS.MyText, 1, 3)), 3, ""))
        End If

        ' A 5-digit zero field comes first, then the make, then 13 spaces of filler.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 5, ""))
        Print(1, STRING_FUNCTIONS.str_size(VB.Mid(txt_CAR_ASF_MARKA.MyText, 1, 18), 18))
        Print(1, Space(13))

        ' Each color becomes a four-character code. Index 0 and any unmatched index, including no
        ' selection, both give four spaces.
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
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        Else
            Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(txt_CAR_ASF_PROTO_ETOS.MyText), 4, ""))
        End If

        '--------------- price ---------------

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(txt_CAR_ASF_COMM_VALUE.MyValue.ToString.Trim), 4, ""), ".", "")
        ' CLng rounds the value to a whole number, and it is written in 7 digits.
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(txt_CAR_ASF_COMM_VALUE.MyValue.ToString.Trim), 7, ""), ",", "")

        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 7, ""))

        ' Scaling by 100 keeps two decimals as an integer. For example, 12.5 becomes 1250 and is
        ' written as "1250". CLng rounds halves to even, so 12.345 becomes 1234.5, which becomes
        ' 1234.
        tmpILIKIA_POS = tmpILIKIA_POS * 100

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpILIKIA_POS), 4, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpILIKIA_POS), 4, ""), ",", "")

        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 4, ""))

        ' This restores the shared form value after writing, so later code or a second call does
        ' not see it already multiplied.
        tmpILIKIA_POS = tmpILIKIA_POS / 100

        tmpETHDIPL_POS = tmpETHDIPL_POS * 100

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpETHDIPL_POS), 4, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpETHDIPL_POS), 4, ""), ",", "")

        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 4, ""))

        ' This restores tmpETHDIPL_POS for the same reason as tmpILIKIA_POS above.
        tmpETHDIPL_POS = tmpETHDIPL_POS / 100

        tmpposo = 0

        ' The loop finds the first checked row whose first column equals 1 and writes its third
        ' column times 100 in 4 digits. And does not short-circuit, so CDec runs on the first
        ' column of every row visited, checked or not, and a non-numeric code throws.
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(i).Checked = True And CDec(lvw_CAR_ASF_EPIVAR.Items(i).Text.Trim) = 1 Then
                tmpposo = CDec(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text.Trim)
                tmpposo = tmpposo * 100
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ",", "")
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 4, ""))
                Exit For
            End If
        Next
        ' Exit For leaves i below Count. A loop that finds no match, or an empty list where the
        ' loop never runs, leaves i equal to Count, so exactly one 4-digit field is written either
        ' way.
        If i = lvw_CAR_ASF_EPIVAR.Items.Count Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        End If

        tmpposo = 0
        ' This is the same search as above, for code 2.
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(i).Checked = True And CDec(lvw_CAR_ASF_EPIVAR.Items(i).Text.Trim) = 2 Then
                tmpposo = CDec(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text.Trim)
                tmpposo = tmpposo * 100
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ",", "")
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 4, ""))
                Exit For
            End If
        Next
        If i = lvw_CAR_ASF_EPIVAR.Items.Count Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        End If

        tmpposo = 0
        ' This is the same search, for code 3.
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(i).Checked = True And CDec(lvw_CAR_ASF_EPIVAR.Items(i).Text.Trim) = 3 Then
                tmpposo = CDec(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text.Trim)
                tmpposo = tmpposo * 100
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ",", "")
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 4, ""))
                Exit For
            End If
        Next
        If i = lvw_CAR_ASF_EPIVAR.Items.Count Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        End If

        tmpposo = 0
        ' This is the same search, for code 4.
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(i).Checked = True And CDec(lvw_CAR_ASF_EPIVAR.Items(i).Text.Trim) = 4 Then
                tmpposo = CDec(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text.Trim)
                tmpposo = tmpposo * 100
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ",", "")
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 4, ""))
                Exit For
            End If
        Next
        If i = lvw_CAR_ASF_EPIVAR.Items.Count Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        End If

        ' These are three fixed zero fields of 4 digits each.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))

        tmpposo = 0

        ' Codes 7 to 11 share one field. Only the first checked row with any of these codes is
        ' written, and the others are ignored.
        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(i).Checked = True And (CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text.Trim) = 7 Or CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text.Trim) = 8 Or CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text.Trim) = 9 Or CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text.Trim) = 10 Or CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text.Trim) = 11) Then
                tmpposo = CDec(lvw_CAR_ASF_EKPTOS.Items(i).SubItems(2).Text.Trim)
                tmpposo = tmpposo * 100
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ",", "")
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 4, ""))
                Exit For
            End If
        Next
        ' As above, i equals Count only when no row matched, and then a zero field is written
        ' instead.
        If i = lvw_CAR_ASF_EKPTOS.Items.Count Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        End If

        tmpposo = 0
        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            ' Code 12 gets its own 4-digit field, using the same search and fallback.
            If lvw_CAR_ASF_EKPTOS.Items(i).Checked = True And CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text.Trim) = 12 Then
                tmpposo = CDec(lvw_CAR_ASF_EKPTOS.Items(i).SubItems(2).Text.Trim)
                tmpposo = tmpposo * 100
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 4, ""), ",", "")
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 4, ""))
                Exit For
            End If
        Next
        If i = lvw_CAR_ASF_EKPTOS.Items.Count Then
            Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        End If

        ' These are five fixed zero fields of 4 digits each.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))
        Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 4, ""))

        ' Each form-level total is rounded to a whole number by CLng and written in 11 digits.
        ' There are eight totals in this fixed order.
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_KATH), 11, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_KATH), 11, ""), ",", "")
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 11, ""))

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_DIKEO), 11, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_DIKEO), 11, ""), ",", "")
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 11, ""))

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_FKE_DEKA), 11, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_FKE_DEKA), 11, ""), ",", "")
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 11, ""))

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_FKE_EIKOSI), 11, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_FKE_EIKOSI), 11, ""), ",", "")
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 11, ""))

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_TEOAY), 11, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_TEOAY), 11, ""), ",", "")
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 11, ""))

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_EPIKU), 11, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_EPIKU), 11, ""), ",", "")
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 11, ""))

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_XARTO), 11, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_XARTO), 11, ""), ",", "")
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 11, ""))

        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_OLIKA), 11, ""), ".", "")
        tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpTOTAL_OLIKA), 11, ""), ",", "")
        Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 11, ""))

        ' This is 62 spaces of filler between the totals and the detail part.
        Print(1, Space(62))

        ' This count comes from the checked items of lvw_CAR_ASF_KALYPS. The groups below come
        ' from every non-blank row of lvw_CAR_ASF_ANAL, so the two numbers are not tied together
        ' by this code.
        Print(1, NUMERIC_FUNCTIONS.STRZERO(lvw_CAR_ASF_KALYPS.CheckedItems.Count, 3, ""))

        ' Rows whose first column is blank are skipped. Each written row adds a 40-character
        ' group: 3, 3, 7, 7, 3, 3 and 9 digits, then 5 spaces.
        For i = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
            If lvw_CAR_ASF_ANAL.Items(i).Text.Trim = "" Then
            Else
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).Text)), 3, ""))
                ' A blank eighth column is written as 000 instead of being converted.
                If lvw_CAR_ASF_ANAL.Items(i).SubItems(7).Text.Trim = "" Then
                    Print(1, NUMERIC_FUNCTIONS.STRZERO(0, 3, ""))
                Else
                    Print(1, NUMERIC_FUNCTIONS.STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(7).Text)), 3, ""))
                End If
                ' The third and fourth columns are passed to STRZERO as Decimals, without the CLng
                ' rounding used elsewhere.
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(2).Text)), 7, ""))
                Print(1, NUMERIC_FUNCTIONS.STRZERO(CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(3).Text)), 7, ""))

                ' Scaling by 10 keeps one decimal. For example, 2.5 becomes 25, which is written
                ' as "025".
                tmpposo = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(4).Text))
                tmpposo = tmpposo * 10

                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 3, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 3, ""), ",", "")

                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 3, ""))

                tmpposo = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(5).Text))
                tmpposo = tmpposo * 10

                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 3, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(tmpposo), 3, ""), ",", "")

                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 3, ""))

                ' CLng rounds the seventh column to a whole number, which is written in 9 digits.
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(6).Text))), 9, ""), ".", "")
                tmpString = VB.Replace(NUMERIC_FUNCTIONS.STRZERO(CLng(CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(6).Text))), 9, ""), ",", "")

                Print(1, NUMERIC_FUNCTIONS.STRZERO(CLng(tmpString), 9, ""))
                ' Each detail group ends with 5 spaces of filler.
                Print(1, Space(5))
            End If
        Next

        ' None of the Print calls above add a line break, so this CRLF ends the single record
        ' line.
        Print(1, vbCrLf)
        Finally
        ' This closes file number 1 whether the record was completed or an exception stopped it.
        FileClose(1)
        End Try
    End Sub
End Class
