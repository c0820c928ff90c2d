' Edits and saves one customer row in the PELCIF table over the shared connSELTEVIO connection,
' which must already be open. Leaving the code field validates it and loads any matching row into
' the textboxes. F4 passes the code to a lookup dialog through the module-level varClipboard and
' reads the chosen code back from it. Saving checks the code, surname and tax number in that
' order, then writes the row inside a transaction that is committed on success or rolled back on a
' decline or an error. Helpers restyle the form and set one entry in a discount list on another
' form.
Partial Public Class frm_YGEIASYNTOMH_NEW
    Inherits System.Windows.Forms.Form


#Region "Buttons"

    ''' <summary>
    ''' Each failed check sets lblStatus or focuses the field, then exits before BeginTrans, so no
    ''' rollback is needed on those paths.
    ''' </summary>
    Private Sub cmdSAVEPEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSAVEPEL.Click
        Dim YESNO As DialogResult
        Dim rs As New ADODB.Recordset

        If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
            Me.lblStatus.Text = "Δώστε Κωδικό Πελάτη"
            Exit Sub
        End If

        If validate_PEL_EPON() = False Then
            Me.txt_PEL_EPON.Focus()
            Exit Sub
        End If

        If validate_PEL_AFM() = False Then
            Me.txt_PEL_AFM.Focus()
            Exit Sub
        End If


        '/*---   ΠΕΛΑΤΕΣ  (PELCIF)  -------*/
        connSELTEVIO.BeginTrans()

        ' The transaction covers both the lookup and the write. On any exception the Catch rolls
        ' back, cancels a pending edit, closes the recordset and rethrows, so the caller receives
        ' the original error.
        Try
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSELTEVIO
            .CacheSize = 1
            .PageSize = 1
            ' CDec turns the trimmed code into a number before it is built into the SQL, so "0012"
            ' is queried as 12. Non-numeric text throws here, inside the Try.
            .Open("SELECT TOP 1 * FROM PELCIF " & _
                        "                              WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " ")

            If .EOF = False Then
                YESNO = MessageBox.Show("Ο Πελάτης με αυτό τον Κωδικό υπάρχει ήδη." & _
                                                    " Θέλετε να γίνει μεταβολή των στοιχείων του;", _
                                                    "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Declining rolls back and closes the recordset itself, so the Catch block never
                ' runs on this path.
                If YESNO = DialogResult.No Then
                    connSELTEVIO.RollbackTrans()
                    .Close()
                    Exit Sub
                End If
            End If

            ' New and existing customers share one path: AddNew only when nothing matched,
            ' otherwise the assignments below overwrite the fetched row.
            If .EOF = True Then .AddNew()

            .Fields("PEL_CIF").Value = txt_PEL_CIF.MyText
            .Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
            ' The key is the trimmed surname followed directly by the trimmed first name, with no
            ' separator, passed through COLLATING_SEQUENCE_STRING.
            .Fields("PEL_KEYON").Value = COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim & txt_PEL_ONOM.MyText.Trim)
            .Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
            ' Columns that are not on this form are reset to blanks, zeros or "00000000" on every
            ' save, so updating an existing customer replaces whatever those columns held.
            .Fields("PEL_PATRON").Value = ""
            .Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
            .Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
            .Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
            .Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
            ' A blank value is stored as "0". Any other text goes through CDec, and non-numeric
            ' text throws and ends in the Catch.
            If txt_PEL_TAXKO.MyText.Trim = "" Then
                .Fields("PEL_TAXKO").Value = "0"
            Else
                .Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
            End If
            .Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
            .Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
            .Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
            .Fields("PEL_CODEPAG").Value = 0
            .Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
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
            connSELTEVIO.RollbackTrans()
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
                If rs.EditMode <> ADODB.EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            Throw
        End Try

        ' Commit is reached only after Update succeeds. The recordset is closed after the commit.
        connSELTEVIO.CommitTrans()

        rs.Close()
        MessageBox.Show("Ο Πελάτης αποθηκεύτηκε επιτυχώς!", _
                        "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#End Region

#Region "Textboxes"

#Region "PEL_CIF"

    ''' <summary>
    ''' varClipboard is set to the current code before the dialog and read after it. A non-blank
    ''' value then replaces the code through CDec, and varClipboard is cleared afterwards.
    ''' </summary>
    Private Sub txt_PEL_CIF_F4Pressed() Handles txt_PEL_CIF.F4Pressed
        Using varCIF As New frm_TPELCIF

            varClipboard = Trim(txt_PEL_CIF.MyText)
            varCIF.ShowDialog()
        End Using
        If Trim(varClipboard) <> "" Then txt_PEL_CIF.MyText = CDec(varClipboard)
        varClipboard = ""
    End Sub

    ''' <summary>
    ''' An emptied code field is refilled with 0, so it never stays blank. The validators still
    ''' reject that 0.
    ''' </summary>
    Private Sub txt_PEL_CIF_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PEL_CIF.Text_Changed

        If txt_PEL_CIF.MyText.Trim = "" Then
            txt_PEL_CIF.MyText = 0
            txt_PEL_CIF.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The Boolean result is discarded and e.Cancel is never set, so focus can still leave the
    ''' field. lblStatus is the only feedback.
    ''' </summary>
    Private Sub txt_PEL_CIFKey_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating
        validate_PEL_CIF()
    End Sub

    Private Function validate_PEL_CIF() As Boolean
        Me.lblStatus.Text = ""

        '/*---   Έλεγχος για ΚΩΔΙΚΟ  ---*/
        txt_PEL_CIF.MyText = Trim(txt_PEL_CIF.MyText)

        If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
            Me.lblStatus.Text = "Δώστε Κωδικό Πελάτη"
            Return False
        End If

        ' This runs on every successful validation. A code with no row leaves the textboxes as
        ' they are, so a new customer can be typed in.
        load_PEL_details()

        Return True
    End Function
#End Region

#Region "PEL_EPON"
    Private Sub txt_PEL_EPON_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating
        validate_PEL_EPON()
    End Sub

    Private Function validate_PEL_EPON() As Boolean
        '/*---   Έλεγχος για ΕΠΩΝΥΜΟ  ---*/
        Me.lblStatus.Text = ""
        txt_PEL_EPON.MyText = Trim(txt_PEL_EPON.MyText)

        If Trim(txt_PEL_EPON.MyText) = "" Then
            Me.lblStatus.Text = "Δώστε Επίθετο"
            Return False
        End If

        Return True
    End Function
#End Region

#Region "PEL_AFM"
    Private Sub txt_PEL_AFM_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating
        validate_PEL_AFM()
    End Sub

    Private Function validate_PEL_AFM() As Boolean
        '/*---  Έλεγχος ΑΦΜ  ---*/
        Me.lblStatus.Text = ""
        txt_PEL_AFM.MyText = Trim(txt_PEL_AFM.MyText)

        ' A blank or "0" value counts as having no tax number and passes. Any other value is
        ' accepted only if AFM_CHECK.CHECK_AFM returns True.
        If txt_PEL_AFM.MyText = "" Or txt_PEL_AFM.MyText = "0" Then
            Return True
        Else
            If AFM_CHECK.CHECK_AFM(txt_PEL_AFM.MyText) = False Then
                Me.lblStatus.Text = "Δώστε Σωστό Α.Φ.Μ"
                Return False
            End If
        End If

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Fills the twelve textboxes whose values cmdSAVEPEL writes back. It uses the same CDec
    ''' conversion of the code as the save query.
    ''' </summary>
    Private Sub load_PEL_details()
        Dim rs As New ADODB.Recordset

        With rs

            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSELTEVIO
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PELCIF " & _
                            "                              WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " ")

            ' When nothing matches, it closes and leaves the form untouched.
            If .EOF = True Then
                .Close()
                Exit Sub
            End If

            txt_PEL_CIF.MyText = .Fields("PEL_CIF").Value
            txt_PEL_EPON.MyText = .Fields("PEL_EPON").Value
            txt_PEL_ONOM.MyText = .Fields("PEL_ONOM").Value
            txt_PEL_ODOS.MyText = .Fields("PEL_ODOS").Value
            txt_PEL_ODARI.MyText = .Fields("PEL_ODARI").Value
            txt_PEL_POLIS.MyText = .Fields("PEL_POLIS").Value
            txt_PEL_PERIOX.MyText = .Fields("PEL_PERIOX").Value
            txt_PEL_TAXKO.MyText = .Fields("PEL_TAXKO").Value
            txt_PEL_AFM.MyText = .Fields("PEL_AFM").Value
            txt_PEL_ADT.MyText = .Fields("PEL_ADT").Value
            txt_PEL_DOY_ONOM.MyText = .Fields("PEL_DOY_ONOM").Value
            txt_PEL_THLEF.MyText = .Fields("PEL_THLEF").Value

            .Close()
        End With

    End Sub

#End Region

#Region "LOAD VISUAL EFFECTS"

    ''' <summary>
    ''' Applies ArrangedVS to the command and tab controls and CL as the fore colour of frames and
    ''' labels. The form and its containers take the tab area's back colour so they match the tabs.
    ''' </summary>
    Public Sub LoadVisualEffect()

        Me.cmdSAVEPEL.VisualStyle = ArrangedVS
        Me.IRPStandardToolBar.VisualStyle = ArrangedVS
        Me.C1CommandHolder.VisualStyle = ArrangedVS
        Me.tabMASTER.VisualStyle = ArrangedVS

        Me.frmDIARKEIA1_YGEIA.ForeColor = CL
        Me.frmGENSYN1_YGEIA.ForeColor = CL
        Me.frmPELATHS.ForeColor = CL
        Me.frmSYNERGA.ForeColor = CL
        Me.lblKATH.ForeColor = CL
        Me.lblHmeromhnia.ForeColor = CL
        Me.lbl_PYR_ASF_OXHM_KATHARA.ForeColor = CL

        Me.lbl_PYR_ASF_OLIKA_ETHS.ForeColor = CL
        Me.lbl_PYR_ASF_OLIKA_EKSAM.ForeColor = CL
        Me.lbl_PYR_ASF_OLIKA_MHN.ForeColor = CL
        Me.lbl_PYR_ASF_OLIKA_TRIM.ForeColor = CL

        Me.BackColor = tabMASTER.TabAreaBackColor
        Me.frmDIARKEIA1_YGEIA.BackColor = tabMASTER.TabAreaBackColor
        Me.frmGENSYN1_YGEIA.BackColor = tabMASTER.TabAreaBackColor
        Me.frmPELATHS.BackColor = tabMASTER.TabAreaBackColor
        Me.frmSYNERGA.BackColor = tabMASTER.TabAreaBackColor
        Me.C1CommandDock.BackColor = tabMASTER.TabAreaBackColor

    End Sub
#End Region

    ''' <summary>
    ''' Rows in lvw_PYR_ASF_EKPTOS are matched by comparing column 0, read as a number, with
    ''' CodeEkptos, and only the first match is touched. The first pass always unchecks the match.
    ''' With InitOnly nothing more happens. If no row matches, nothing changes. Column 0 text that
    ''' is not numeric makes CDec throw.
    ''' </summary>
    Private Sub InitializeAsfEkptosEpivar(ByVal InitOnly As Boolean, ByRef Frm_YGEIA_ASF As CYDALIO.frm_YGEIA_ASF, ByVal CodeEkptos As Short, ByVal PosostoEkptos As Decimal)
        Dim i As Short

        For i = 0 To Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If CDec(Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items(i).SubItems(0).Text) = CodeEkptos Then
                Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items(i).Checked = False
                Exit For
            End If
        Next

        If InitOnly Then Exit Sub

        For i = 0 To Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If CDec(Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items(i).SubItems(0).Text) = CodeEkptos Then
                Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items(i).Checked = False
                ' Unchecking and then checking forces a real change of state, so item-check
                ' handlers on that list run even when the row was already checked.
                Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items(i).Checked = True
                ' Column 2 receives the percentage with 2 decimals, column 3 a zero with none, and
                ' column 4 is cleared.
                Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(PosostoEkptos, 2, 7, 1)
                Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items(i).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0D, 0, 10, 1)
                Frm_YGEIA_ASF.lvw_PYR_ASF_EKPTOS.Items(i).SubItems(4).Text = ""
                Exit For
            End If
        Next
    End Sub


End Class
