' Builds the conditions text for the selected coverages, resets and fills the client and insured
' fields, and saves the client record. GET_APALLAG queries coverage, package and print-group
' tables and appends every non-empty text to rchtxt_PYR_ASFAL_APALLAG. init_details reloads the
' lookup lists and then blanks the entry fields. cmdSAVEPEL_Click runs the client-code, surname
' and tax-number checks before it writes PELCIF inside a connPROTAS transaction. The Validating
' handlers and the F4 lookup share those checks and the varClipboard exchange.
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports CYDALIO.CUSTOMDATE_HANDLER

#End Region

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region "Local Subs / Private functions"

	''' <summary>
	''' Builds the text in three passes. First it adds each qualifying checked coverage's
	''' SKA_APALLAG. Next it adds the selected package's PYRSPA_APALLAG. Last it adds the
	''' OME_APALLAG of every print group used by any checked coverage. Each non-empty text is
	''' followed by two line breaks. All queries share one client-side, forward-only, read-only
	''' recordset, so each Open must be closed before the next one.
	''' </summary>
	Private Sub GET_APALLAG()

		Dim k1 As Short
        Dim strKals As String, strEktyp As String
        Dim rs1 As New ADODB.Recordset

        ' Clearing both Text and Rtf drops the old content and its formatting before anything is
        ' appended.
        rchtxt_PYR_ASFAL_APALLAG.Text = ""
        rchtxt_PYR_ASFAL_APALLAG.Rtf = ""

        ' With no checked coverage nothing is appended. This exit also keeps the IN list built
        ' later from ever being empty.
        If lvw_PYR_ASF_KALYPS.CheckedItems.Count = 0 Then Exit Sub

        With rs1
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            For k1 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                ' Only checked rows whose column 10 is blank or "0" add their own text here.
                ' Checked rows with any other value are skipped in this pass but still count in
                ' the print-group pass.
                If lvw_PYR_ASF_KALYPS.Items(k1).Checked And _
                (Trim(lvw_PYR_ASF_KALYPS.Items(k1).SubItems(10).Text) = "" Or Trim(lvw_PYR_ASF_KALYPS.Items(k1).SubItems(10).Text) = "0") Then
                    ' The row's first column is converted with CDec, so a non-numeric code raises
                    ' an error here.
                    .Open("SELECT   TOP 1 SKA_KALYPS, SKA_PERIG, SKA_APALLAG FROM     PYRKALYPS                                WHERE    SKA_KLADOS = " & YGIAKLADOS & _
                    "           AND      SKA_KALYPS = " & CDec(Trim(lvw_PYR_ASF_KALYPS.Items(k1).Text)) & " " _
                    )

                    If Not .EOF Then
                        ' Trim cannot take DBNull, so a null text jumps straight to the Close
                        ' below instead.
                        If VB.IsDBNull(.Fields("SKA_APALLAG").Value) = True Then GoTo Bye_Alla
                        If Trim(.Fields("SKA_APALLAG").Value) <> "" Then
                            rchtxt_PYR_ASFAL_APALLAG.Text = rchtxt_PYR_ASFAL_APALLAG.Text & _
                            .Fields("SKA_APALLAG").Value & vbCrLf & vbCrLf
                        End If
                    End If
' Reached on both the normal path and the null jump, so every Open in the loop is closed exactly
' once.
Bye_Alla:
                    .Close()
                End If
            Next k1

            'ελεγχω αν εχει επιλεχθει πακετο με ασφαλιστικη εταιρεια
            If cmb_PYR_ASF_PAKETO.SelectedIndex > 0 Then
                ' The package code is read from the item string's characters 205 to 209 (Mid is
                ' 1-based, length 5). For example, "   42" at that position gives 42 after Trim
                ' and CDec.
                .Open("SELECT   TOP 1 PYRSPA_APALLAG                      FROM     PYRPAKETAA                                WHERE    PYRSPA_KLADOS = " & YGIAKLADOS & _
                      "         AND      PYRSPA_PAKET = " & CDec(Trim(VB.Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5))) & " " _
                      )
                If Not .EOF Then
                    If VB.IsDBNull(.Fields("PYRSPA_APALLAG").Value) = True Then GoTo Bye_Alla2
                    If Trim(.Fields("PYRSPA_APALLAG").Value) <> "" Then
                        rchtxt_PYR_ASFAL_APALLAG.Text = rchtxt_PYR_ASFAL_APALLAG.Text & _
                        .Fields("PYRSPA_APALLAG").Value & vbCrLf & vbCrLf
                    End If
                End If
Bye_Alla2:
                .Close()
            End If

        End With

		'KAI PROXORO TO ANTISTOIXO EKTYP
        strKals = ""
        ' Collects every checked code, whatever its column 10 holds. For example, checked codes 3
        ' and 7 give "3,7," and the trailing comma is then removed, leaving "3,7".
        strEktyp = ""

        For k1 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(k1).Checked Then strKals = strKals & CDec(Trim(lvw_PYR_ASF_KALYPS.Items(k1).Text)) & ","
        Next k1

        If Mid(strKals, Len(strKals), 1) = "," Then strKals = Mid(strKals, 1, Len(strKals) - 1)

		With rs1
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1

            .Open("SELECT   DISTINCT SKA_OMAD_EKTYP            FROM     PYRKALYPS                          WHERE    SKA_KLADOS  = " & YGIAKLADOS & "    AND      SKA_KALYPS IN (" & strKals & ")  ")

			' If none of the checked coverages belong to a print group, the text from the first
			' two passes is all that remains.
			If .EOF Then
                .Close()
                Exit Sub
            End If

            Do While Not .EOF
                ' DISTINCT lists each group code once, so a group's text is added once even when
                ' several coverages share it. Codes go into the next IN list exactly as read.
                strEktyp = strEktyp & .Fields("SKA_OMAD_EKTYP").Value & ","
                .MoveNext()
            Loop
            .Close()

			If Mid(strEktyp, Len(strEktyp), 1) = "," Then strEktyp = Mid(strEktyp, 1, Len(strEktyp) - 1)

            .Open("SELECT   OME_APALLAG                    FROM     OMAD_EKTYP                     WHERE    OME_CODE IN (" & strEktyp & ")   ")

			Do While Not .EOF
				' A null text skips to MoveNext, so the remaining groups are still read.
				If VB.IsDBNull(.Fields("OME_APALLAG").Value) = True Then GoTo Bye_Alla3
				If Trim(.Fields("OME_APALLAG").Value) <> "" Then
					rchtxt_PYR_ASFAL_APALLAG.Text = rchtxt_PYR_ASFAL_APALLAG.Text & _
					.Fields("OME_APALLAG").Value & vbCrLf & vbCrLf
				End If


Bye_Alla3:
				.MoveNext()
			Loop

            .Close()

        End With

    End Sub

    Private Sub FixKalypseisWidth()

        Try

        Catch ex As Exception
        End Try

        ' Only column 1 gets a fixed visible width. Zero width hides the other listed columns but
        ' keeps their values. Columns 0, 4 and 10 keep their designer widths.
        lvw_PYR_ASF_KALYPS.Columns(1).Width = 210
        lvw_PYR_ASF_KALYPS.Columns(2).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(3).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(5).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(6).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(7).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(8).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(9).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(11).Width = 0

    End Sub


#End Region

    ''' <summary>
    ''' Removing and re-adding the tab places it last and makes it present even if it had been
    ''' removed before; it is then shown with the property-type list focused.
    ''' </summary>
    Private Sub cmdFULLPROTASH_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdFULLPROTASH.Click
        tabMASTER.TabPages.Remove(tab_PYR_ASF_LOIPA)
        tabMASTER.TabPages.Add(tab_PYR_ASF_LOIPA)
        tabMASTER.SelectedTab = tab_PYR_ASF_LOIPA
        cmb_PYR_ASF_EIDKATAS.Focus()
    End Sub

    ''' <summary>
    ''' The form is reset first; AytomEkptosEpivar then runs only when My_ASFYSAE equals 1163, given
    ''' the duration combo's name.
    ''' </summary>
    Private Sub cmdNEW_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdNEW.Click
        init_details()
        If My_ASFYSAE = 1163 Then
            AytomEkptosEpivar(cmb_PYR_ASF_DIARK.Name)
        End If
    End Sub
    ''' <summary>
    ''' The Load_ routines run before any field is cleared, so the lists are refilled before the
    ''' combo indexes are set to 0 at the end.
    ''' </summary>
    Private Sub init_details()

        Load_Kalypseis()
        Load_KatKin()
        Load_EidKatas()
        Load_Ekptoseis()
        Load_Epivarinseis()
        Load_Paketa()
        Load_Praktores()


        Me.lblPROSFID.Text = "0"
        Me.lblPROTID.Text = "0"

		' "0" is the value that validate_PEL_CIF and cmdSAVEPEL_Click treat as no client code.
		txt_PEL_CIF.MyText = "0"
        Me.txt_PYR_ASF_KEFAL.MyValue = 0
        Me.txt_PYR_ASF_COMM_VALUE.MyValue = 0
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyValue = 0
        Me.txt_PYR_ASF_ETOS_KATAS.MyText = "0"
        Me.txt_PYR_ASF_SQM.MyText = "0"

        Me.lvw_PYR_ASF_ANAL.Items.Clear()
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Text = ""
        Me.lbl_PYR_ASF_OXHM_OLIKA.Text = ""
        Me.lbl_PYR_ASF_OXHM_KATHARA.Text = ""

        Me.txt_PYR_ASF_OROF.MyValue = 0
        Me.txt_PYR_ASF_PLITH_OROF.MyValue = 0

        Me.txt_PYR_ASF_ODOS.MyText = ""
        Me.txt_PYR_ASF_ODOARI.MyText = ""
        Me.txt_PYR_ASF_TAXKO.MyText = ""
        Me.txt_PYR_ASF_PERIOX.MyText = ""

        cmb_PYR_ASF_DIARK.Focus()
        Me.tabMASTER.SelectedTab = tab_PYR_ASF_BAS
        'ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ

        txt_PEL_EPON.MyText = ""
		txt_PEL_ONOM.MyText = ""
		txt_PEL_ODOS.MyText = ""
		txt_PEL_ODARI.MyText = ""
        txt_PEL_POLIS.MyText = ""
		txt_PEL_PERIOX.MyText = ""
		txt_PEL_TAXKO.MyText = ""
		txt_PEL_AFM.MyText = ""
        txt_PEL_ADT.MyText = ""
        txt_PEL_DOY_ONOM.MyText = ""
		txt_PEL_THLEF.MyText = ""


        ' If the box was checked, unchecking it fires chk_ASF_IDIOS_CheckedChanged, which already
        ' clears the insured fields; the explicit clears below also cover the case where it was
        ' already unchecked.
        chk_ASF_IDIOS.Checked = False
        txt_ASF_EPON.MyText = ""
        txt_ASF_ONOM.MyText = ""
        txt_ASF_ODOS.MyText = ""
        txt_ASF_ODARI.MyText = ""
        txt_ASF_POLIS.MyText = ""
        txt_ASF_PERIOX.MyText = ""
        txt_ASF_TAXKO.MyText = ""
        txt_ASF_AFM.MyText = ""
        txt_ASF_ADT.MyText = ""
        txt_ASF_DOY_ONOM.MyText = ""
        txt_ASF_THLEF.MyText = ""


        txt_PYR_ASF_HM_AGOR.MyText = "00/00/0000"
        cmb_PYR_ASF_PLASTO.SelectedIndex = 0
        cmb_PYR_ASF_PIOTKATAS.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' The client fields are copied once, at the moment of checking, and later edits to them are
    ''' not mirrored. Unchecking wipes the insured fields, including anything typed after the copy.
    ''' </summary>
    Private Sub chk_ASF_IDIOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_ASF_IDIOS.CheckedChanged
        If chk_ASF_IDIOS.Checked Then
            Me.txt_ASF_EPON.MyText = txt_PEL_EPON.MyText
            Me.txt_ASF_ONOM.MyText = txt_PEL_ONOM.MyText
            Me.txt_ASF_ODOS.MyText = txt_PEL_ODOS.MyText
            Me.txt_ASF_ODARI.MyText = txt_PEL_ODARI.MyText
            Me.txt_ASF_POLIS.MyText = txt_PEL_POLIS.MyText
            Me.txt_ASF_PERIOX.MyText = txt_PEL_PERIOX.MyText
            Me.txt_ASF_TAXKO.MyText = txt_PEL_TAXKO.MyText
            Me.txt_ASF_AFM.MyText = txt_PEL_AFM.MyText
            Me.txt_ASF_ADT.MyText = txt_PEL_ADT.MyText
            Me.txt_ASF_DOY_ONOM.MyText = txt_PEL_DOY_ONOM.MyText
            Me.txt_ASF_THLEF.MyText = txt_PEL_THLEF.MyText

        Else

            Me.txt_ASF_EPON.MyText = ""
            Me.txt_ASF_ONOM.MyText = ""
            Me.txt_ASF_ODOS.MyText = ""
            Me.txt_ASF_ODARI.MyText = ""
            Me.txt_ASF_POLIS.MyText = ""
            Me.txt_ASF_PERIOX.MyText = ""
            Me.txt_ASF_TAXKO.MyText = ""
            Me.txt_ASF_AFM.MyText = ""
            Me.txt_ASF_ADT.MyText = ""
            Me.txt_ASF_DOY_ONOM.MyText = ""
            Me.txt_ASF_THLEF.MyText = ""

        End If
    End Sub
    ''' <summary>
    ''' Forwards the toolbar command, with its own arguments, to the existing handler.
    ''' </summary>
    Private Sub cmdC1Ypol_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdC1Ypol.Click
        Call cmdArrangeKalypseis_Click(sender, e)
    End Sub

    Private Sub cmdC1AsfKef_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdC1AsfKef.Click
        Call cmdPYR_ASF_CHANGE_KEFAL_Click(sender, e)
    End Sub

	''' <summary>
	''' The checks run in order: client code, then surname, then tax number. Each failure leaves a
	''' message in lblStatus and returns before any database work. On an update, the columns without
	''' an input field (fax, mobile, birth date and the others below) are overwritten with blanks or
	''' zeros.
	''' </summary>
	Private Sub cmdSAVEPEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSAVEPEL.Click
		Dim V As System.Windows.Forms.DialogResult
		Dim rs As New ADODB.Recordset


		' Repeats the code check of validate_PEL_CIF without calling load_PEL_details, so saving
		' does not reload the fields from the database.
		If VB.Trim(txt_PEL_CIF.MyText) = "" Or VB.Trim(txt_PEL_CIF.MyText) = "0" Then
			lblStatus.Text = "Δώστε Κωδικό Πελάτη"
			Exit Sub
		End If

		If validate_PEL_EPON() = False Then
			txt_PEL_EPON.Focus()
			Exit Sub
		End If

		If validate_PEL_AFM() = False Then
			txt_PEL_AFM.Focus()
			Exit Sub
		End If

        ' The transaction starts before the Try. Any error inside it rolls back, cancels a pending
        ' edit, closes the recordset and rethrows to the caller.
        connPROTAS.BeginTrans()

        Try
		With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
			.CacheSize = 1
			.PageSize = 1

            .Open("SELECT TOP 1 * FROM PELCIF                               WHERE  PEL_CIF  = " & CDec(VB.Trim(txt_PEL_CIF.MyText)) & " ")

            If Not .EOF Then
                V = MessageBox.Show("Ο Πελάτης με αυτό τον Κωδικό υπάρχει ήδη. Θέλετε να γίνει μεταβολή των στοιχείων του;", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                ' Answering No rolls back and leaves, so CommitTrans is never reached on that
                ' path.
                If V = DialogResult.No Then
                    connPROTAS.RollbackTrans()
                    .Close()
                    Exit Sub
                End If

            End If

            ' A found row is edited in place; otherwise a new row is appended.
            If .EOF Then .AddNew()

            .Fields("PEL_CIF").Value = txt_PEL_CIF.MyText
            .Fields("PEL_EPON").Value = VB.Trim(txt_PEL_EPON.MyText)
            ' The surname and first name are joined with no separator before being passed to
            ' COLLATING_SEQUENCE_STRING.
            .Fields("PEL_KEYON").Value = COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim() & txt_PEL_ONOM.MyText.Trim())
            .Fields("PEL_ONOM").Value = VB.Trim(txt_PEL_ONOM.MyText)
            .Fields("PEL_PATRON").Value = ""
            .Fields("PEL_ODOS").Value = VB.Trim(txt_PEL_ODOS.MyText)
            .Fields("PEL_ODARI").Value = VB.Trim(txt_PEL_ODARI.MyText)
            .Fields("PEL_POLIS").Value = VB.Trim(txt_PEL_POLIS.MyText)
            .Fields("PEL_PERIOX").Value = VB.Trim(txt_PEL_PERIOX.MyText)
            ' A blank postal code is stored as "0". Any other value goes through CDec, so
            ' non-numeric text fails and takes the rollback path.
            If txt_PEL_TAXKO.MyText.Trim = "" Then
                .Fields("PEL_TAXKO").Value = "0"
            Else
                .Fields("PEL_TAXKO").Value = CDec(VB.Trim(txt_PEL_TAXKO.MyText))
            End If
            .Fields("PEL_AFM").Value = VB.Trim(txt_PEL_AFM.MyText)
            .Fields("PEL_ADT").Value = VB.Trim(txt_PEL_ADT.MyText)
            .Fields("PEL_DOY_ONOM").Value = VB.Trim(txt_PEL_DOY_ONOM.MyText)
            .Fields("PEL_CODEPAG").Value = 0

            .Fields("PEL_THLEF").Value = VB.Trim(txt_PEL_THLEF.MyText)
            .Fields("PEL_FAX").Value = ""
            .Fields("PEL_MOBILE").Value = ""

            .Fields("PEL_HMGEN").Value = "00000000"
            .Fields("PEL_OIK_KATAST").Value = 0
            .Fields("PEL_CODE_TEKN").Value = 0
            .Fields("PEL_FYLO").Value = 0
            .Fields("PEL_HM_ADEIAS").Value = "00000000"
            .Fields("PEL_ARI_DIPLOM").Value = ""
            .Fields("PEL_SYSTINON").Value = ""
            .Fields("PEL_SXOLIA").Value = ""
            .Update()
        End With
        Catch
            connPROTAS.RollbackTrans()
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                If rs.EditMode <> ADODB.EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            Throw
        End Try

        ' Commit is outside the Try and is reached only after Update has succeeded; the recordset
        ' is closed only after the commit.
        connPROTAS.CommitTrans()

        rs.Close()

        MessageBox.Show("Ο Πελάτης αποθηκεύτηκε επιτυχώς!", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

	''' <summary>
	''' The lookup form and this field exchange the code through varClipboard: it is seeded with the
	''' current code and read back after the dialog. A non-blank result is normalised through CDec,
	''' so "007" becomes "7". varClipboard is then cleared.
	''' </summary>
	Private Sub txt_PEL_CIF_F4Pressed() Handles txt_PEL_CIF.F4Pressed
		Dim temp As New frm_TPELCIF

		varClipboard = VB.Trim(txt_PEL_CIF.MyText)
		Call temp.ShowDialog()
		temp.Dispose()

		If VB.Trim(varClipboard) <> "" Then txt_PEL_CIF.MyText = CStr(CDec(varClipboard))

		varClipboard = ""
	End Sub

	Private Sub txt_PEL_CIF_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PEL_CIF.Text_Changed
		' A blanked code is replaced with 0, so the other checks always see "0" rather than an
		' empty field.
		If txt_PEL_CIF.MyText.Trim = "" Then
			txt_PEL_CIF.MyText = 0
			txt_PEL_CIF.Focus()
		End If
	End Sub
    ''' <summary>
    ''' The result is ignored and e.Cancel is never set, so focus can leave the field even after a
    ''' failed check; only lblStatus reports it.
    ''' </summary>
    Private Sub txt_PEL_CIFKey_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating
        validate_PEL_CIF()
    End Sub

    ''' <summary>
    ''' Trims the field in place. A real code calls load_PEL_details, so leaving the field fills in
    ''' the client's stored details.
    ''' </summary>
    Private Function validate_PEL_CIF() As Boolean

        lblStatus.Text = ""


        txt_PEL_CIF.MyText = VB.Trim(txt_PEL_CIF.MyText)
        If (VB.Trim(txt_PEL_CIF.MyText) = "") Or (VB.Trim(txt_PEL_CIF.MyText) = "0") Then
            lblStatus.Text = "Δώστε Κωδικό Πελάτη"
            validate_PEL_CIF = False
            Exit Function
        End If

        load_PEL_details()

        validate_PEL_CIF = True


    End Function

    Private Sub txt_PEL_EPON_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating
        validate_PEL_EPON()
    End Sub
    ''' <summary>
    ''' The surname is required and is trimmed in place; the result decides whether cmdSAVEPEL_Click
    ''' continues.
    ''' </summary>
    Private Function validate_PEL_EPON() As Boolean

        lblStatus.Text = ""


        txt_PEL_EPON.MyText = VB.Trim(txt_PEL_EPON.MyText)
        If VB.Trim(txt_PEL_EPON.MyText) = "" Then
            lblStatus.Text = "Δώστε Επίθετο"
            validate_PEL_EPON = False
            Exit Function
        End If

        validate_PEL_EPON = True


    End Function

    Private Sub txt_PEL_AFM_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating
        validate_PEL_AFM()
    End Sub
    ''' <summary>
    ''' A blank or "0" tax number counts as not given and passes. Any other value must pass
    ''' CHECK_AFM.
    ''' </summary>
    Private Function validate_PEL_AFM() As Boolean

        lblStatus.Text = ""


        txt_PEL_AFM.MyText = VB.Trim(txt_PEL_AFM.MyText)
        If (txt_PEL_AFM.MyText = "") Or (txt_PEL_AFM.MyText = "0") Then
            validate_PEL_AFM = True
            Exit Function
        ElseIf CHECK_AFM(txt_PEL_AFM.MyText) = False Then
            lblStatus.Text = "Δώστε Σωστό Α.Φ.Μ"
            validate_PEL_AFM = False
            Exit Function
        End If

        validate_PEL_AFM = True


    End Function

End Class
