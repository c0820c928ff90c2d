' Lets the user look up, insert, modify and delete rows of the PELCIF table by customer code,
' along with that code's detail rows in PELCIFB, which are entered through C1OximGrid. Key presses
' and toolbar commands drive the form. Most of them call read_details to position the shared
' recordset rsPELCIF on the code in txt_PEL_CIF, then call load_details to show it. The
' insert_mode and update_mode flags, together with the enabled state of frmKey and frmDetails,
' mark whether the form is displaying or editing, and SF_H_MENU switches the command set to match.
' Saving runs the field validators in a fixed order, then writes the header row and rewrites all
' detail rows inside one transaction on connPROTAS.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports C1.Win.C1FlexGrid


Partial Public Class frm_PELCIF_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' KeyPreview is set in Form_Load, so the form sees these keys before the focused control does.
    ''' The navigation keys and Enter act only outside update mode. Each navigation key moves
    ''' rsPELCIF, reloads the fields and returns focus to the key box.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' This is never assigned, so cmdDisplay_Click receives Nothing for its event argument;
        ' that handler does not read it.
        Dim eventArgs As C1.Win.C1Command.ClickEventArgs

        ' Records the control that had focus when the key arrived, before any handler below moves
        ' focus.
        lastactivectrl = Me.ActiveControl

        ' If opening the help file throws, the key is still marked handled and nothing else runs
        ' for this key press.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Try
                System.Windows.Forms.Help.ShowHelp(Me, My_License_Dir & "PROTNET.chm")
            Catch ex As Exception
                e.Handled = True
                Exit Sub
            End Try

            e.Handled = True
        End If

        ' KeyEventArgs.Shift is a Boolean, so comparing it with 0 means Shift is not held. Enter
        ' during editing is not handled here and reaches the focused control.
        If e.KeyCode = Keys.F4 And e.Shift = 0 Then
            cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            cmdCancel_Click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            If update_mode = False Then
                cmdDisplay_Click(sender, eventArgs)
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Next And e.Shift = 0 And update_mode = False Then
            read_next()
            load_details()
            txt_PEL_CIF.Focus()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Prior And e.Shift = 0 And update_mode = False Then
            read_previous()
            load_details()
            txt_PEL_CIF.Focus()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F5 And e.Shift = 0 And update_mode = False Then
            read_first()
            load_details()
            txt_PEL_CIF.Focus()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F6 And e.Shift = 0 And update_mode = False Then
            read_last()
            load_details()
            txt_PEL_CIF.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Strips the product name plus four characters (".exe") from the executable path to get
        ' its folder. For example, "C:\Prog\App.exe" (15 chars) with ProductName "App" keeps
        ' 15-3-4 = 8 chars, giving "C:\Prog\". This works only when the exe is named after the
        ' product.
        My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))

        '<Οι λειτουργίες των menus>
        hmenu_all(0) = cmdDisplay
        hmenu_all(1) = cmdModify
        hmenu_all(2) = cmdInsert
        hmenu_all(3) = cmdSave
        hmenu_all(4) = cmdDelete
        hmenu_all(5) = cmdPrint
        hmenu_all(6) = cmdExit
        hmenu_all(7) = cmdNext
        hmenu_all(8) = cmdPrevious
        hmenu_all(9) = cmdLast
        hmenu_all(10) = cmdFirst
        hmenu_all(11) = cmdAccept
        hmenu_all(12) = cmdImportList
        hmenu_all(13) = cmdExportList

        hmenu_display(0) = cmdDisplay
        hmenu_display(1) = cmdModify
        hmenu_display(2) = cmdInsert
        hmenu_display(3) = cmdDelete
        hmenu_display(4) = cmdPrint
        hmenu_display(5) = cmdExit
        hmenu_display(6) = cmdNext
        hmenu_display(7) = cmdPrevious
        hmenu_display(8) = cmdLast
        hmenu_display(9) = cmdFirst
        hmenu_display(10) = cmdAccept
        hmenu_display(11) = cmdImportList
        hmenu_display(12) = cmdExportList

        hmenu_update(0) = cmdSave
        hmenu_update(1) = cmdExit
        ' The accept command is offered only when the form is opened as a modal picker.
        cmdAccept.Visible = False
        If ModalForm Then
            cmdAccept.Visible = True
        End If
        '</Οι λειτουργίες των menus>

        insert_mode = False
        update_mode = False

        Me.KeyPreview = True

        'Anοιγμα του recordset
        rsPELCIF.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsPELCIF.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsPELCIF.LockType = ADODB.LockTypeEnum.adLockOptimistic

        rsPELCIF.ActiveConnection = connPROTAS
        rsPELCIF.CacheSize = 1
        rsPELCIF.PageSize = 1
        rsPELCIF.Open("SELECT TOP 1 * FROM PELCIF ORDER BY PEL_CIF ASC       ")

        '<Φόρτωση του recordset για τα Πελατολόγια >
        With rsPELCIFBDisplay

            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic

            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PELCIFB")

        End With
        '</Φόρτωση του recordset για τα Πελατολόγια >

        'Να εμφανιστεί η φορμα
        Me.Top = 0
        Me.Left = 0
        ' The form is shown before the data, colours and visual style are loaded.
        Me.Show()

        If eplRead_Only = True Then
            Me.Text = Me.Text & " (Mόνο για ανάγνωση!)"
        End If

        ' Sets a key value before the first load_details, and Load_Xroma runs before it.
        txt_PEL_CIF.MyText = "0"

        Load_Xroma()

        load_details()

        '<ΕΜΦΑΝΙΣΗ VISUAL STYLE>
        LoadVisualStyle(Me, SelectedVisualStyle, CL, ArrangedVS, ArrangedVSGrid)
        LoadVisualEffect()
        '</ΕΜΦΑΝΙΣΗ VISUAL STYLE>
        frmKey.Enabled = True
        frmDetails.Enabled = False

        txt_PEL_CIF.Focus()

        Call SF_H_MENU(hmenu_display, hmenu_all)

    End Sub

    Private Sub Form_QueryUnload(ByVal Cancel As Integer, ByVal UnloadMode As Integer)
    End Sub

    ''' <summary>
    ''' Closes the header recordset when the form closes.
    ''' </summary>
    Private Sub FORM_UNLOAD(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        rsPELCIF.Close()
    End Sub

    ''' <summary>
    ''' Looks up the typed code. If rsPELCIF is at EOF after read_details, the code does not exist,
    ''' and the status line says so after the fields have been refreshed.
    ''' </summary>
    Private Sub cmdDisplay_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdDisplay.Click
        lblStatus.Text = ""

        'Διάβασμα εγγραφής από πίνακα
        Call read_details()

        'Bάλε τα στοιχεία από το rs
        Call load_details()

        If rsPELCIF.EOF = True Then
            lblStatus.Text = "Ο Κωδικός Πελάτη Δεν Έχει Ορισθεί"
        End If

        frmKey.Enabled = True
        frmDetails.Enabled = False

        txt_PEL_CIF.Focus()

        'ACTIVATE MENU
        Call SF_H_MENU(hmenu_display, hmenu_all)
    End Sub

    ''' <summary>
    ''' Refuses in read-only mode or when the code is not found. Otherwise it locks the key, unlocks
    ''' the details and sets update_mode, which also disables the navigation keys and Enter in
    ''' Form_KeyDown.
    ''' </summary>
    Private Sub cmdModify_click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdModify.Click
        If eplRead_Only = True Then
            lblStatus.Text = "Mόνο για ανάγνωση!"
            Exit Sub
        End If

        lblStatus.Text = ""

        'Διάβασμα εγγραφής από πίνακα
        Call read_details()

        'Eμφανιση Ολων των δεδομενων η εγγραφης
        Call load_details()


        If rsPELCIF.EOF Then
            lblStatus.Text = "Ο Κωδικός Πελάτη Δεν Έχει Ορισθεί"
            txt_PEL_CIF.Focus()
            Exit Sub
        End If

        frmKey.Enabled = False
        frmDetails.Enabled = True


        txt_PEL_EPON.Focus()

        'ACTIVATE MENU
        Call SF_H_MENU(hmenu_update, hmenu_all)

        update_mode = True

    End Sub

    ''' <summary>
    ''' Resets the key to "0" and clears the fields through init_details. Because insert_mode is
    ''' set, validate_PEL_CIF will then check the new code for duplicates against the table.
    ''' </summary>
    Private Sub cmdInsert_click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdInsert.Click

        If eplRead_Only = True Then
            lblStatus.Text = "Mόνο για ανάγνωση!"
            Exit Sub
        End If

        lblStatus.Text = ""

        txt_PEL_CIF.MyText = "0"

        'Eμφανιση Ολων των δεδομενων η εγγραφης
        Call init_details()

        frmKey.Enabled = True
        frmDetails.Enabled = True

        txt_PEL_CIF.Focus()

        'ACTIVATE MENU
        Call SF_H_MENU(hmenu_update, hmenu_all)

        insert_mode = True
        update_mode = True
    End Sub

    ''' <summary>
    ''' Saves the on-screen customer and grid rows. The first failed check focuses its field and
    ''' stops before any transaction starts.
    ''' </summary>
    Private Sub cmdSave_click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSave.Click
        Dim tblIndex As Short
        Dim comexception As COMException


        ' Moving focus away from the field being edited raises that field's Validating handler
        ' before the explicit checks below run.
        cmdTBLInsert.Focus()

        If validate_PEL_CIF() = False Then
            txt_PEL_CIF.Focus()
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

        If validate_EPAGE() = False Then
            txt_PEL_CODEPAG.Focus()
            Exit Sub
        End If

        If validate_HMGEN() = False Then
            txt_PEL_HMGEN.Focus()
            Exit Sub
        End If

        If validate_HM_ADEIAS() = False Then
            txt_PEL_HM_ADEIAS.Focus()
            Exit Sub
        End If

        ' A blank postal code is allowed and is stored as "0" further down; any other value must
        ' be numeric.
        If txt_PEL_TAXKO.MyText.Trim() <> "" AndAlso Not IsNumeric(txt_PEL_TAXKO.MyText.Trim()) Then
            lblStatus.Text = "Ο Ταχυδρομικός Κώδικας πρέπει να είναι αριθμητικός"
            txt_PEL_TAXKO.Focus()
            Exit Sub
        End If


        'Αποθήκευση εγγραφής πίνακα
        connPROTAS.BeginTrans()

        'Eμφανιση Ολων των δεδομενων η εγγραφης
        Call read_details()

        ' read_details has positioned rsPELCIF on the key. EOF means the code is new, so a row is
        ' appended; otherwise the existing row is overwritten field by field.
        If rsPELCIF.EOF = True Then
            rsPELCIF.AddNew()
        End If


        With rsPELCIF

            .Fields("PEL_CIF").Value = txt_PEL_CIF.MyText

            .Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
            ' Surname and first name are trimmed and joined with no separator before conversion.
            ' For example, "Papas " and " Nikos" become "PapasNikos".
            .Fields("PEL_KEYON").Value = _
             COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim() + txt_PEL_ONOM.MyText.Trim())
            .Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
            .Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
            .Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
            .Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
            .Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
            .Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)

            If txt_PEL_TAXKO.MyText.Trim() = "" Then
                .Fields("PEL_TAXKO").Value = "0"
            Else
                ' The IsNumeric check above ensures that CDec succeeds here.
                .Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
            End If


            .Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
            .Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
            .Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
            'Restore στοιχεία επαγγέλματος(άμα υπάρχει)
            If txt_PEL_CODEPAG.MyText.Trim() = "" Then
                .Fields("PEL_CODEPAG").Value = "0"
            Else
                .Fields("PEL_CODEPAG").Value = txt_PEL_CODEPAG.MyText.Trim()
            End If

            .Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
            .Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
            .Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)
            .Fields("PEL_SYSTINON").Value = Trim(txt_PEL_SYSTINON.MyText)
            .Fields("PEL_SXOLIA").Value = Trim(txt_PEL_SXOLIA.MyText)
            ' CTOS converts the date text for storage. The combo boxes store SelectedIndex, so
            ' list order fixes the stored codes, and -1 is written when nothing is selected.
            .Fields("PEL_HMGEN").Value = CTOS(txt_PEL_HMGEN.MyText)
            .Fields("PEL_OIK_KATAST").Value = cmb_PEL_OIK_KATAST.SelectedIndex
            .Fields("PEL_CODE_TEKN").Value = cmb_PEL_CODE_TEKN.SelectedIndex
            .Fields("PEL_FYLO").Value = cmb_PEL_FYLO.SelectedIndex
            .Fields("PEL_HM_ADEIAS").Value = CTOS(txt_PEL_HM_ADEIAS.MyText)
            .Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)

            ' The header row is written before the detail rows; a later RollbackTrans still
            ' removes it.
            .Update()

        End With



        'Διαγραφή Πελάτολογίου
        With rsPELCIFBDisplay

            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .Open("DELETE  FROM PELCIFB                               " & _
                  "WHERE   PEL_CIF = " & CStr(CDec(txt_PEL_CIF.MyText)) & " ")
            .Open("SELECT TOP 1 * FROM PELCIFB")

        End With


        'Αποθήκευση Γραμμών Πελατολογίου
        If C1OximGrid.Rows.Count > 1 Then
            For tblIndex = 1 To C1OximGrid.Rows.Count - 1

                If Trim(C1OximGrid.Item(tblIndex, 1)) = "" Then
                    Continue For
                Else
                    With rsPELCIFBDisplay
                        .AddNew()
                        Try
                        .Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
                        .Fields("PEL_ARITH_KYKL").Value = Trim(C1OximGrid.Item(tblIndex, 1))
                        .Fields("PEL_KYB").Value = CDec(C1OximGrid.Item(tblIndex, 2))
                        .Fields("PEL_IPPOI").Value = CDec(C1OximGrid.Item(tblIndex, 3))
                        .Fields("PEL_THESEIS").Value = CDec(C1OximGrid.Item(tblIndex, 4))
                        .Fields("PEL_MARKA").Value = Trim(C1OximGrid.Item(tblIndex, 5))
                        .Fields("PEL_MODEL").Value = Trim(C1OximGrid.Item(tblIndex, 6))
                        ' Only the first three characters of column 7 are stored as a number. For
                        ' example, "012x" becomes "012", which is stored as 12.
                        .Fields("PEL_XROMA").Value = CDec(Mid(C1OximGrid.Item(tblIndex, 7), 1, 3))
                            .Update()
                        Catch ex As InvalidCastException
                            rsPELCIFBDisplay.CancelUpdate()
                            connPROTAS.RollbackTrans()
                            lblStatus.Text = "Δώστε αριθμητικές τιμές στη γραμμή " & tblIndex
                            Exit Sub
                        Catch ex As COMException
                            comexception = ex
                            Select Case comexception.ErrorCode
                                ' For this error code no message box is shown. Any other code
                                ' shows the message first. In both cases the transaction is
                                ' rolled back and the save stops.
                                Case -2147467259
                                    rsPELCIFBDisplay.CancelUpdate()
                                    connPROTAS.RollbackTrans()
                                    lblStatus.Text = "ΣΦΑΛΜΑ ΚΑΤΑ ΤΗΝ ΑΠΟΘΗΚΕΥΣΗ"
                                    Exit Sub
                                Case Else
                                    Dim strMessage As String = ""
                                    strMessage = "ΣΦΑΛΜΑ ΚΑΤΑ ΤΗΝ ΑΠΟΘΗΚΕΥΣΗ : " & _
                                                 "ΑΡΙΘΜΟΣ : " & comexception.ErrorCode & " - " & _
                                                 "ΠΕΡΙΓΡΑΦΗ : " & comexception.Message & vbNewLine & _
                                                 "ΕΠΙΚΟΙΝΩΝΗΣΤΕ ΜΕ ΤΟΝ ΠΡΟΓΡΑΜΜΑΤΙΣΤΗ ΚΑΙ ΔΩΣΤΕ ΤΑ ΑΚΟΛΟΥΘΑ ΣΤΟΙΧΕΙΑ " & vbNewLine & comexception.StackTrace.ToString() & " " & vbNewLine

                                    MsgBox(strMessage, MsgBoxStyle.OkOnly, "ΣΦΑΛΜΑ ΑΠΟΘΗΚΕΥΣΗΣ")

                                    rsPELCIFBDisplay.CancelUpdate()
                                    connPROTAS.RollbackTrans()
                                    Exit Sub
                            End Select
                        End Try
                    End With
                End If
            Next tblIndex
        End If


        ' Commits only after every grid row has been written, then refreshes the fields and
        ' returns to display mode with both flags cleared.
        connPROTAS.CommitTrans()
        load_details()

        frmKey.Enabled = True
        frmDetails.Enabled = False

        txt_PEL_CIF.Focus()

        'ACTIVATE MENU
        Call SF_H_MENU(hmenu_display, hmenu_all)

        insert_mode = False
        update_mode = False
    End Sub

    ''' <summary>
    ''' Deletes the current customer after confirmation. The header row and its PELCIFB rows are
    ''' removed in one transaction, and the form then moves to the next record.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdDelete.Click
        If eplRead_Only = True Then
            lblStatus.Text = "Mόνο για ανάγνωση!"
            Exit Sub
        End If

        lblStatus.Text = ""

        'Διάβασμα εγγραφής από πίνακα
        Call read_details()

        'Eμφανιση Ολων των δεδομενων η εγγραφης
        Call load_details()


        If rsPELCIF.EOF Then
            lblStatus.Text = "Ο Κωδικός Πελάτη Δεν Έχει Ορισθεί"
            txt_PEL_CIF.Focus()
            Exit Sub
        End If

        ' ConfirmRejectForm reports its answer through ClipConfReg; only "1" lets the delete go
        ' ahead.
        ConfirmRejectForm.ShowDialog()

        If ClipConfReg.Trim() <> "1" Then
            frmKey.Enabled = True
            frmDetails.Enabled = False

            txt_PEL_CIF.Focus()

            'ACTIVATE MENU
            Call SF_H_MENU(hmenu_display, hmenu_all)
            Exit Sub
        End If

        ' rsPELCIF is still on the row found by read_details, so the delete that follows acts on
        ' that customer.
        connPROTAS.BeginTrans()

        'Διαγραφή εγγραφής πίνακα
        rsPELCIF.Delete(AffectEnum.adAffectCurrent)

        'Διαγραφή Πελάτολογίου
        With rsPELCIFBDisplay

            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .Open("DELETE  FROM PELCIFB                               " & _
                  "WHERE   PEL_CIF = " & CStr(CDec(txt_PEL_CIF.MyText)) & " ")

        End With

        connPROTAS.CommitTrans()

        ' Moves past the deleted row. If none follows, the key and fields are cleared instead of
        ' loaded.
        read_next()

        If (rsPELCIF.EOF = True) Then
            txt_PEL_CIF.MyText = ""
            init_details()
        Else
            load_details()
        End If

        frmKey.Enabled = True
        frmDetails.Enabled = False

        txt_PEL_CIF.Focus()

        'ACTIVATE MENU
        Call SF_H_MENU(hmenu_display, hmenu_all)
    End Sub

    ''' <summary>
    ''' Opens the print form modally and disposes it when it closes.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPrint.Click

        Dim frm As New frm_PRINT_PELCIF_NEW
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdExit.Click
        cmdCancel_Click()
    End Sub

    ''' <summary>
    ''' varClipboard carries the current code into the lookup form and the chosen code back out; an
    ''' empty value means nothing was picked. CDec normalises the text, so "0042" becomes "42".
    ''' varClipboard is then cleared so the value does not carry over to another lookup.
    ''' </summary>
    Private Sub txt_PEL_CIF_F4Pressed() Handles txt_PEL_CIF.F4Pressed
        Dim msg As New frm_TPELCIF

        varClipboard = Trim(txt_PEL_CIF.MyText)

        msg.ShowDialog()
        msg.Dispose()

        If Trim(varClipboard) <> "" Then
            txt_PEL_CIF.MyText = CStr(CDec(varClipboard))
            read_details()
            load_details()
        End If

        varClipboard = ""

    End Sub

    ''' <summary>
    ''' A cleared key box reverts to "0", so the key never stays blank.
    ''' </summary>
    Private Sub txt_PEL_CIF_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PEL_CIF.Text_Changed
        If txt_PEL_CIF.MyText.Trim() = "" Then
            txt_PEL_CIF.MyText = CStr(0)
            txt_PEL_CIF.Focus()
        End If
    End Sub

    ''' <summary>
    ''' None of the Validating handlers set e.Cancel, so focus can leave an invalid field. The
    ''' result only appears in lblStatus, and cmdSave rechecks every field.
    ''' </summary>
    Private Sub txt_PEL_CIFKey_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating
        Call validate_PEL_CIF()
    End Sub
    ''' <summary>
    ''' Rejects a blank or non-numeric key. In insert mode, it reopens rsPELCIF filtered on the
    ''' code, fails if a row exists and shows that existing customer instead. Outside insert mode,
    ''' no database check is made.
    ''' </summary>
    Private Function validate_PEL_CIF() As Boolean

        lblStatus.Text = ""

        txt_PEL_CIF.MyText = Trim(txt_PEL_CIF.MyText)

        If Trim(txt_PEL_CIF.MyText) = "" Then
            lblStatus.Text = "Δώστε Κωδικό Πελάτη"
            validate_PEL_CIF = False
            Exit Function
        ElseIf Not IsNumeric(txt_PEL_CIF.MyText) Then
            lblStatus.Text = "Ο Κωδικός Πελάτη πρέπει να είναι αριθμητικός"
            validate_PEL_CIF = False
        Else
            ' After this reopen, rsPELCIF holds only rows for this code, which is the recordset
            ' that read_details and cmdSave then work on.
            If insert_mode = True Then
                With rsPELCIF
                    'select τις γραμμές με πρως αξιολόγηση  
                    .Close()
                    .Open("SELECT * FROM PELCIF " & _
                          "WHERE PEL_CIF = " & CStr(CDec(Trim(txt_PEL_CIF.MyText))) & " ")
                End With
                If Not rsPELCIF.EOF Then
                    lblStatus.Text = "Ο Κωδικός Πελάτη έχει ήδη συμπεριληφθεί!!!"
                    validate_PEL_CIF = False
                    Call read_details()
                    Call load_details()
                    Exit Function
                End If

            End If

            validate_PEL_CIF = True
        End If


    End Function
    Private Sub txt_PEL_EPON_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating
        Call validate_PEL_EPON()
    End Sub

    ''' <summary>
    ''' The surname is trimmed in place and must not be empty.
    ''' </summary>
    Private Function validate_PEL_EPON() As Boolean

        lblStatus.Text = ""

        txt_PEL_EPON.MyText = Trim(txt_PEL_EPON.MyText)

        If Trim(txt_PEL_EPON.MyText) = "" Then

            lblStatus.Text = "Δώστε Επίθετο"

            validate_PEL_EPON = False
            Exit Function
        Else

            validate_PEL_EPON = True

        End If

    End Function

    Private Sub txt_PEL_AFM_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating
        Call validate_PEL_AFM()
    End Sub

    ''' <summary>
    ''' A blank or "0" tax number is accepted as not given; any other value must pass CHECK_AFM.
    ''' </summary>
    Private Function validate_PEL_AFM() As Boolean

        lblStatus.Text = ""

        txt_PEL_AFM.MyText = Trim(txt_PEL_AFM.MyText)

        If txt_PEL_AFM.MyText = "" Or txt_PEL_AFM.MyText = "0" Then

            validate_PEL_AFM = True
        Else

            If CHECK_AFM(txt_PEL_AFM.MyText) = False Then

                lblStatus.Text = "Δώστε Σωστό Α.Φ.Μ"

                validate_PEL_AFM = False

            Else

                validate_PEL_AFM = True

            End If

        End If

    End Function

    Private Sub txt_PEL_CODEPAG_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CODEPAG.Validating
        Call validate_EPAGE()

    End Sub
    ''' <summary>
    ''' A blank or "0" code clears the description and passes. A non-numeric code fails. Otherwise
    ''' get_epage_perigr looks up the code, and its description fills lbl_EPAGE_PERIGR on success.
    ''' </summary>
    Private Function validate_EPAGE() As Boolean
        Dim x1 As String
        lblStatus.Text = ""

        txt_PEL_CODEPAG.MyText = Trim(txt_PEL_CODEPAG.MyText)
        If txt_PEL_CODEPAG.MyText = "" Or txt_PEL_CODEPAG.MyText = "0" Then

            lbl_EPAGE_PERIGR.Text = ""
            validate_EPAGE = True
        ElseIf Not IsNumeric(txt_PEL_CODEPAG.MyText) Then
            lbl_EPAGE_PERIGR.Text = ""
            lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
            validate_EPAGE = False
        Else
            ' The Decimal is narrowed to Integer with rounding to even, so "12.5" gives 12 and
            ' "13.5" gives 14.
            Dim txtpel_codepag As Integer = CType(txt_PEL_CODEPAG.MyText, Decimal)
            Dim LastError As Short = 0
            If get_epage_perigr(txtpel_codepag, x1, LastError) = True Then
                lbl_EPAGE_PERIGR.Text = x1
                validate_EPAGE = True
            Else
                lbl_EPAGE_PERIGR.Text = ""
                lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
                validate_EPAGE = False
                Exit Function
            End If
            validate_EPAGE = True
        End If


    End Function

    ''' <summary>
    ''' Delegates to validate_HMGEN, which cmdSave also calls before saving.
    ''' </summary>
    Private Sub txt_PEL_HMGEN_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_HMGEN.Validating
        Call validate_HMGEN()
    End Sub

End Class
