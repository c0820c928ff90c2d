' Browses the PELCIF table one record at a time, ordered by PEL_CIF, and shows the current record
' in the form's controls. Each navigation button first calls a read_* routine, which reopens
' rsPELCIF on at most one row. Then load_details copies that row into the controls, or
' init_details clears them when no row came back. Both routines then reopen rsPELCIFBDisplay on
' the matching PELCIFB rows and call display_oxim. varClipboard carries values to and from the
' code-lookup dialog and returns the chosen key when the form closes.
Option Strict Off
Option Explicit On

Partial Public Class frm_PELCIF_NEW
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty date, meaning text that CTOS turns into "00000000", is accepted. Only a non-empty
    ''' date goes to check_date. lblStatus is cleared first, so an old message does not stay on
    ''' screen after a valid entry.
    ''' </summary>
    Private Function validate_HMGEN() As Boolean
        lblStatus.Text = ""
        If DATE_FUNCTIONS.CTOS(txt_PEL_HMGEN.MyText) = "00000000" Then
            Return True
        End If
        If Not DATE_FUNCTIONS.check_date(txt_PEL_HMGEN.MyText) Then
            lblStatus.Text = "Μη έγκυρη ημερομηνία γεννήσεως"
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The Boolean result is not used and e.Cancel is not set. A bad date therefore only shows a
    ''' status message; focus still leaves the box.
    ''' </summary>
    Private Sub txt_PEL_HM_ADEIAS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_HM_ADEIAS.Validating
        validate_HM_ADEIAS()
    End Sub

    ''' <summary>
    ''' Uses the same rule as validate_HMGEN: all zeros counts as empty and is valid, and anything
    ''' else must pass check_date.
    ''' </summary>
    Private Function validate_HM_ADEIAS() As Boolean
        lblStatus.Text = ""
        If DATE_FUNCTIONS.CTOS(txt_PEL_HM_ADEIAS.MyText) = "00000000" Then
            Return True
        End If
        If Not DATE_FUNCTIONS.check_date(txt_PEL_HM_ADEIAS.MyText) Then
            lblStatus.Text = "Μη έγκυρη Ημερομηνία Αδείας"
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' All four navigation handlers run in the same order: move rsPELCIF, fill or clear the
    ''' controls, then put focus back on the key box. The PELCIFB query in load_details reads the
    ''' key from that box after it has been refilled.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdFirst.Click
        read_first()
        load_details()
        txt_PEL_CIF.Focus()
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdLast.Click
        read_last()
        load_details()
        txt_PEL_CIF.Focus()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdNext.Click
        read_next()
        load_details()
        txt_PEL_CIF.Focus()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPrevious.Click
        read_previous()
        load_details()
        txt_PEL_CIF.Focus()
    End Sub

    ''' <summary>
    ''' Reopens rsPELCIF on the row whose key exactly matches the key box. CDec(Trim(...)) raises an
    ''' error on empty or non-numeric text before any query runs.
    ''' </summary>
    Private Sub read_details()
        With rsPELCIF
            .Close()
            .Open("SELECT TOP 1 * FROM PELCIF " & _
                  "                              WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " " & _
                  "")
        End With
    End Sub

    ''' <summary>
    ''' DESC with TOP 1 gives the largest key below the current one. With keys 5, 8 and 12 and the
    ''' current key 8, the result is 5. From 5 nothing is smaller, so EOF falls back to read_first
    ''' and the form stays on 5.
    ''' </summary>
    Private Sub read_previous()
        With rsPELCIF
            .Close()
            .Open("SELECT TOP 1 * FROM PELCIF " & _
                  "                                WHERE  PEL_CIF   < " & CDec(Trim(txt_PEL_CIF.MyText)) & " " & _
                  "ORDER BY PEL_CIF DESC                                     " & _
                  " ")
            If .EOF Then
                read_first()
            End If
        End With
    End Sub

    ''' <summary>
    ''' With an empty table the recordset is at EOF, and load_details then clears the controls.
    ''' </summary>
    Private Sub read_first()
        With rsPELCIF
            .Close()
            .Open("SELECT TOP 1 * FROM PELCIF            ORDER BY PEL_CIF ASC                 " & _
                  " ")
        End With
    End Sub

    ''' <summary>
    ''' This mirrors read_previous. From key 12, the highest, no row is greater, so read_last
    ''' reloads 12.
    ''' </summary>
    Private Sub read_next()
        With rsPELCIF
            .Close()
            .Open("SELECT TOP 1 * FROM PELCIF " & _
                  "                               WHERE  PEL_CIF   > " & CDec(Trim(txt_PEL_CIF.MyText)) & " " & _
                  "ORDER BY PEL_CIF ASC                                     " & _
                  " ")
            If .EOF Then
                read_last()
            End If
        End With
    End Sub

    Private Sub read_last()
        With rsPELCIF
            .Close()
            .Open("SELECT TOP 1 * FROM PELCIF            ORDER BY PEL_CIF DESC                " & _
                  " ")
        End With
    End Sub

    ''' <summary>
    ''' Needs rsPELCIF to be open. At EOF it clears the controls and exits before the PELCIFB query
    ''' is built.
    ''' </summary>
    Private Sub load_details()
        Dim dEpage As String
        With rsPELCIF
            If .EOF Then
                init_details()
                Exit Sub
            End If
            txt_PEL_CIF.MyText = .Fields("PEL_CIF").Value
            txt_PEL_EPON.MyText = .Fields("PEL_EPON").Value
            txt_PEL_ONOM.MyText = .Fields("PEL_ONOM").Value
            txt_PEL_PATRON.MyText = .Fields("PEL_PATRON").Value
            txt_PEL_ODOS.MyText = .Fields("PEL_ODOS").Value
            txt_PEL_ODARI.MyText = .Fields("PEL_ODARI").Value
            txt_PEL_POLIS.MyText = .Fields("PEL_POLIS").Value
            txt_PEL_PERIOX.MyText = .Fields("PEL_PERIOX").Value
            txt_PEL_TAXKO.MyText = .Fields("PEL_TAXKO").Value
            txt_PEL_AFM.MyText = .Fields("PEL_AFM").Value
            txt_PEL_ADT.MyText = .Fields("PEL_ADT").Value
            txt_PEL_DOY_ONOM.MyText = .Fields("PEL_DOY_ONOM").Value
            txt_PEL_CODEPAG.MyText = .Fields("PEL_CODEPAG").Value
            ' dEpage is passed to get_epage_perigr and then shown as the description for the code.
            get_epage_perigr(.Fields("PEL_CODEPAG").Value, dEpage, 0)
            lbl_EPAGE_PERIGR.Text = dEpage
            txt_PEL_THLEF.MyText = .Fields("PEL_THLEF").Value
            txt_PEL_FAX.MyText = .Fields("PEL_FAX").Value
            txt_PEL_MOBILE.MyText = .Fields("PEL_MOBILE").Value
            txt_PEL_SYSTINON.MyText = .Fields("PEL_SYSTINON").Value
            txt_PEL_SXOLIA.MyText = .Fields("PEL_SXOLIA").Value
            ' Dates are stored as 8-character strings. STOC turns them into display text here, and
            ' the validators turn the text back with CTOS.
            txt_PEL_HMGEN.MyText = DATE_FUNCTIONS.STOC(.Fields("PEL_HMGEN").Value)
            ' The stored numeric codes are used directly as combo indexes, so each value must fall
            ' within that combo's item range.
            cmb_PEL_OIK_KATAST.SelectedIndex = .Fields("PEL_OIK_KATAST").Value
            cmb_PEL_CODE_TEKN.SelectedIndex = .Fields("PEL_CODE_TEKN").Value
            cmb_PEL_FYLO.SelectedIndex = .Fields("PEL_FYLO").Value
            txt_PEL_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC(.Fields("PEL_HM_ADEIAS").Value)
            txt_PEL_ARI_DIPLOM.MyText = .Fields("PEL_ARI_DIPLOM").Value
        End With
        ' The key comes from txt_PEL_CIF, which was just set from the loaded row, so these PELCIFB
        ' rows belong to the record on screen. XROMA_LIT is a constant empty-string column in the
        ' result.
        With rsPELCIFBDisplay
            ' Closes only when the recordset is open, so the first call works on a recordset that
            ' was never opened.
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .Open("SELECT PELCIFB.PEL_ARITH_KYKL, PELCIFB.PEL_KYB,PELCIFB.PEL_IPPOI, " & _
                  "           PELCIFB.PEL_THESEIS, PELCIFB.PEL_MARKA,                              " & _
                  "           PELCIFB.PEL_MODEL,'' AS XROMA_LIT,                                   " & _
                  "           PELCIFB.PEL_XROMA                                             " & _
                  "FROM   PELCIFB                                                       " & _
                  "WHERE  PEL_CIF = " & CDec(Trim(txt_PEL_CIF.MyText)) & "               " & _
                  "")
        End With
        display_oxim()
    End Sub

    ''' <summary>
    ''' txt_PEL_CIF is left as typed, so the user keeps the key they entered.
    ''' </summary>
    Private Sub init_details()
        txt_PEL_EPON.MyText = ""
        txt_PEL_ONOM.MyText = ""
        txt_PEL_PATRON.MyText = ""
        txt_PEL_ODOS.MyText = ""
        txt_PEL_ODARI.MyText = ""
        txt_PEL_POLIS.MyText = ""
        txt_PEL_PERIOX.MyText = ""
        txt_PEL_TAXKO.MyText = ""
        txt_PEL_AFM.MyText = ""
        txt_PEL_ADT.MyText = ""
        txt_PEL_DOY_ONOM.MyText = ""
        txt_PEL_CODEPAG.MyText = ""
        lbl_EPAGE_PERIGR.Text = ""
        txt_PEL_THLEF.MyText = ""
        txt_PEL_FAX.MyText = ""
        txt_PEL_MOBILE.MyText = ""
        txt_PEL_SYSTINON.MyText = ""
        txt_PEL_SXOLIA.MyText = ""
        ' Writes the all-zero date, which the validators accept as an empty date.
        txt_PEL_HMGEN.MyText = DATE_FUNCTIONS.STOC("00000000")
        cmb_PEL_OIK_KATAST.SelectedIndex = 0
        cmb_PEL_CODE_TEKN.SelectedIndex = 0
        cmb_PEL_FYLO.SelectedIndex = 0
        txt_PEL_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC("00000000")
        txt_PEL_ARI_DIPLOM.MyText = ""
        With rsPELCIFBDisplay
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            ' Uses the same column list as load_details, so display_oxim always receives the same
            ' columns. Here the filter is a fixed key rather than the form's key.
            .Open("SELECT PELCIFB.PEL_ARITH_KYKL, PELCIFB.PEL_KYB,PELCIFB.PEL_IPPOI, " & _
                  "           PELCIFB.PEL_THESEIS, PELCIFB.PEL_MARKA,                              " & _
                  "           PELCIFB.PEL_MODEL,'' AS XROMA_LIT,                                   " & _
                  "           PELCIFB.PEL_XROMA                                             " & _
                  "FROM   PELCIFB                                                       " & _
                  "WHERE  PEL_CIF = -999                                                " & _
                  " ")
        End With
        display_oxim()
    End Sub

    ''' <summary>
    ''' Chooses the F4 lookup by the name of the last active control. Focus is returned only to a
    ''' control that is enabled and visible.
    ''' </summary>
    Private Sub cmdf4_click()
        Select Case lastactivectrl.Name
            Case txt_PEL_CIF.Name
                txt_PEL_CIF_F4Pressed()
            Case txt_PEL_CODEPAG.Name
                txt_PEL_CODEPAG_F4Pressed()
        End Select
        If lastactivectrl.Enabled And lastactivectrl.Visible Then lastactivectrl.Focus()
    End Sub

    ''' <summary>
    ''' While editing, the user must confirm, and only ClipConfReg "1" goes on. Outside update mode,
    ''' including insert mode, the form closes. In update mode the flags are cleared and
    ''' load_details rereads the current rsPELCIF row, which drops the edits. The key frame is then
    ''' unlocked.
    ''' </summary>
    Private Sub cmdCancel_Click()
        If update_mode Or insert_mode Then
            lblStatus.Text = ("'Εξοδος χωρίς αποθήκευση των δεδομένων!")
            ConfirmRejectForm.ShowDialog()
            If Not ClipConfReg.Trim = "1" Then
                lblStatus.Text = ""
                Exit Sub
            End If
        End If
        lblStatus.Text = ""
        If Not update_mode Then
            Me.Close()
            Exit Sub
        End If
        insert_mode = False
        update_mode = False
        load_details()
        frmKey.Enabled = True
        frmDetails.Enabled = False
        txt_PEL_CIF.Focus()
        SF_H_MENU(hmenu_display, hmenu_all) ' READ MODE TOUS ARXIKOUS
    End Sub

    Private Sub txt_PEL_CODEPAG_F4Pressed() Handles txt_PEL_CODEPAG.F4Pressed
        Dim EpageForm As New frm_TEPAGE
        ' The current code goes to frm_TEPAGE through varClipboard. A non-blank value left there
        ' after the dialog closes is taken as the new code.
        varClipboard = Trim(txt_PEL_CODEPAG.MyText)
        EpageForm.ShowDialog()
        EpageForm.Dispose()
        If Trim(varClipboard) <> "" Then
            ' CDec raises an error if the dialog leaves non-numeric text.
            txt_PEL_CODEPAG.MyText = CDec(varClipboard)
            validate_EPAGE()
        End If
        ' Cleared so the lookup value does not reach later users of varClipboard.
        varClipboard = ""
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdAccept.Click
        If Trim(txt_PEL_CIF.MyText) <> "" Then
            ' Returns the key to the caller through varClipboard, formatted by STRZERO to width 8.
            ' A blank key returns an empty string, and non-numeric text makes CLng raise an error.
            varClipboard = STRZERO(CLng(Trim(txt_PEL_CIF.MyText)), 8, "")
        Else
            varClipboard = ""
        End If
        Close()
    End Sub

End Class
