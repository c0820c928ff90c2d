''' <summary>
''' Lets the user pick a range of PELCIF codes and a sort order, then queries PELCIF joined to
''' PELCIFB and shows the rows in a report viewer on the same form. Print runs Prepare_Report, which
''' checks for the report file, calls Fix_Recordset to validate the bounds and open rsPELCIF, and
''' then binds that recordset to the report. The recordset stays open while the viewer shows it and
''' is closed when the form closes. F4 on either bound field opens a lookup dialog that trades
''' values through the shared varClipboard variable.
''' </summary>
Public Class frm_PRINT_PELCIF_NEW
    ''' <summary>
    ''' Set on every key that reaches the form, before F4 or Escape is handled, so cmdf4_click sees
    ''' the control that had focus when F4 was pressed.
    ''' </summary>
    Dim lastactivectrl As Control
    ''' <summary>
    ''' Reopened by Fix_Recordset on each print, read by the report source in Prepare_Report, and
    ''' released in the Closed handler.
    ''' </summary>
    Dim rsPELCIF As New ADODB.Recordset
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        lastactivectrl = Me.ActiveControl
        ' KeyPreview, set in Load, lets the form see F4 and Escape before the focused text box
        ' does.
        If e.KeyCode = Keys.F4 And e.Shift = 0 Then
            Call cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            Call cmdCancel_Click()
            e.Handled = True
        End If
    End Sub
    Private Sub frm_PRINT_PELCIF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The viewer starts hidden behind the criteria controls; Print brings it forward and
        ' Closing hides it again.
        Me.C1crviewer.Visible = False
        Me.C1crviewer.SendToBack()
        ' 0 in both bounds means from the first code with no upper limit, as Fix_Recordset reads
        ' them.
        Me.txt_PEL_FROM.MyText = "0"
        Me.txt_PEL_TO.MyText = "0"
        Me.cmb_ORDER_BY.SelectedIndex = 0
        Me.txt_PEL_FROM.Focus()
        Me.lblStatus.Text = ""
        Me.KeyPreview = True

        'ΕΛΕΓΧΟΣ ΓΙΑ LOOK AND FEEL
        If My_ASFYSAE = 1163 Then
            Call LoadVisualEffect()
        End If

        ' Cuts the product name plus four characters off the executable path, e.g.
        ' "C:\App\Prog.exe" with product "Prog" has length 15, so 15-4-4 keeps "C:\App\", the
        ' folder Prepare_Report looks in for the report file.
        My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))
        Me.C1crviewer.PreviewOutlineView.Visible = False

    End Sub

    Private Sub frm_PRINT_PELCIF_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If rsPELCIF.State = ADODB.ObjectStateEnum.adStateOpen Then rsPELCIF.Close()
    End Sub

    Private Sub frm_PRINT_PELCIF_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' While a report is shown, closing only hides the viewer and cancels the close, so Escape
        ' returns to the criteria first and closes the form on the second press.
        If Me.C1crviewer.Visible Then
            C1crviewer.Visible = False
            Me.WindowState = FormWindowState.Normal
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPrint.Click
        If Not Prepare_Report() Then Return

        Me.WindowState = FormWindowState.Maximized
        C1crviewer.Visible = True
        C1crviewer.BringToFront()
        Me.Activate()
    End Sub

    Private Function Fix_Recordset() As Boolean

        Dim strSQL As String = ""

        If Not validate_PEL_FROM() Then
            Me.txt_PEL_FROM.Focus()
            Return False
        End If

        If Not validate_PEL_TO() Then
            Me.txt_PEL_TO.Focus()
            Return False
        End If

        ' Example: from 100 and to 0 gives only PEL_CIF >= 100; from 100 and to 250 also adds
        ' PEL_CIF <= 250 below.
        strSQL = "SELECT * FROM " & _
        "                                               " & _
        " PELCIF LEFT JOIN PELCIFB ON PELCIF.PEL_CIF = PELCIFB.PEL_CIF" & _
        " WHERE " & _
        " PELCIF.PEL_CIF >= " & CDec(Me.txt_PEL_FROM.MyText) & _
        " "

        ' A "to" code of 0 means no upper limit.
        If CDec(Me.txt_PEL_TO.MyText) <> 0 Then
            strSQL = strSQL & " AND    PELCIF.PEL_CIF <= " & CDec(Me.txt_PEL_TO.MyText) & " "
        End If

        ' Index 0 sorts by code; any other index sorts by PEL_KEYON.
        If Me.cmb_ORDER_BY.SelectedIndex = 0 Then
            strSQL = strSQL & " ORDER BY PELCIF.PEL_CIF   ASC "
        Else
            strSQL = strSQL & " ORDER BY PELCIF.PEL_KEYON ASC "
        End If


        With rsPELCIF
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            ' Any previous result is closed first, so each print reads a fresh client-side copy of
            ' the rows.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            .Open(strSQL)

            ' An empty result closes the recordset and returns False, so Prepare_Report stops and
            ' the viewer stays hidden.
            If .EOF Then
                MsgBox("Δεν υπάρχουν δεδομένα για εκτύπωση!", MsgBoxStyle.Critical, "ΕΚΤΥΠΩΣΗ ΤΙΜΟΛΟΓΙΩΝ")
                .Close()
                Fix_Recordset = False
                lblStatus.Text = ""
                Me.Refresh()
                Exit Function
            End If
            ' The status text is painted by Refresh and then cleared at once, so it shows only
            ' while the form repaints.
            lblStatus.Text = "Γίνεται προετοιμασία της εκτύπωσης..."
            Me.Refresh()
            Me.lblStatus.Text = ""
            Return True
        End With
    End Function
    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReturn.Click
        cmdCancel_Click()
    End Sub

    Private Sub txt_PEL_FROM_F4Pressed() Handles txt_PEL_FROM.F4Pressed
        Dim FormListSearch As New frm_TPELCIF

        ' The current value goes into varClipboard for the lookup dialog, which leaves the chosen
        ' code there.
        varClipboard = Trim(txt_PEL_FROM.MyText)
        FormListSearch.ShowDialog()
        FormListSearch.Dispose()

        ' Blank after the dialog means nothing was chosen, so the field keeps its value; clearing
        ' the shared variable keeps it from reaching the next lookup.
        If Trim(varClipboard) <> "" Then
            txt_PEL_FROM.MyText = CDec(varClipboard)
        End If
        varClipboard = ""
    End Sub

    Private Sub txt_PEL_FROM_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_FROM.Validating
        validate_PEL_FROM()
    End Sub
    Private Function validate_PEL_FROM() As Boolean
        Me.lblStatus.Text = ""
        ' Blank becomes 0, meaning from the first code; the lower bound is compared to the upper
        ' one only in validate_PEL_TO.
        Me.txt_PEL_FROM.MyText = Trim(Me.txt_PEL_FROM.MyText)
        If Trim(Me.txt_PEL_FROM.MyText) = "" Then
            Me.txt_PEL_FROM.MyText = "0"
            Return True
        End If
        If CDec(Trim(Me.txt_PEL_FROM.MyText)) = "0" Then Return True

        Return True
    End Function
    Private Sub txt_PEL_TO_F4Pressed() Handles txt_PEL_TO.F4Pressed
        Dim FormListSearch As New frm_TPELCIF

        varClipboard = Trim(Me.txt_PEL_TO.MyText)
        FormListSearch.ShowDialog()
        FormListSearch.Dispose()

        If Trim(varClipboard) <> "" Then
            Me.txt_PEL_TO.MyText = CDec(varClipboard)
        End If

        varClipboard = ""
    End Sub
    Private Sub txt_PEL_TO_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_TO.Validating
        validate_PEL_TO()
    End Sub
    Private Function validate_PEL_TO() As Boolean

        Me.lblStatus.Text = ""
        Me.txt_PEL_TO.MyText = Trim(Me.txt_PEL_TO.MyText)

        If Trim(Me.txt_PEL_TO.MyText) = "" Then
            Me.txt_PEL_TO.MyText = "0"
            Return True
        End If

        ' 0 and 9999 skip the order check; otherwise from 50 and to 20 sets the status message and
        ' returns False, which makes Fix_Recordset refocus the to field.
        If CDec(Trim(Me.txt_PEL_TO.MyText)) = "0" Or CDec(Trim(Me.txt_PEL_TO.MyText)) = "9999" Then Return True

        If CDec(Trim(Me.txt_PEL_TO.MyText)) < CDec(Trim(Me.txt_PEL_FROM.MyText)) Then
            Me.lblStatus.Text = "Λάθος στα όρια"

            Return False
        End If

        Return True
    End Function

    Private Sub cmdCancel_Click()

        Me.Close()
        Exit Sub

    End Sub
    Private Sub cmdf4_click()

        ' The field that had focus decides which lookup opens; F4 anywhere else opens nothing.
        Select Case lastactivectrl.Name
            Case Me.txt_PEL_FROM.Name
                Call txt_PEL_FROM_F4Pressed()

            Case Me.txt_PEL_TO.Name
                Call txt_PEL_TO_F4Pressed()

        End Select

        ' Gives focus back to the field after the lookup dialog closes.
        If lastactivectrl.Enabled = True And lastactivectrl.Visible = True Then lastactivectrl.Focus()
    End Sub
    Private Function Prepare_Report() As Boolean

        Me.lblStatus.Text = ""

        ' The file check comes before the query, so no recordset is opened when there is no report
        ' to fill.
        If Not System.IO.File.Exists(My_License_Dir & "pelcif_new.xml") Then
            Me.lblStatus.Text = "ΔΕΝ ΥΠΑΡΧΕΙ ΕΚΤΥΠΩΣΗ "
            Return False
        End If

        If Not Fix_Recordset() Then Return False
        C1BriveliaReport.Load(My_License_Dir & "pelcif_new.xml", "PELCIF_NEW")
        C1BriveliaReport.DataSource.ConnectionString = connSERVER.ConnectionString
        ' The report reads the rows already opened in rsPELCIF through this wrapper.
        C1BriveliaReport.DataSource.Recordset = New ADOReportSource(rsPELCIF)
        C1crviewer.Document = C1BriveliaReport.Document

        Return True

    End Function
    Sub LoadVisualEffect()

        ' Only runs when the setting checked in Load matches, so the default look stays otherwise.
        Me.C1ToolBar2.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Black

        Dim str_Gray_ForeColor As New System.Drawing.Color
        str_Gray_ForeColor = Drawing.Color.FromArgb(215, 107, 36)

        Me.frmEKTYP1.ForeColor = str_Gray_ForeColor
        Me.lblPELCIF.ForeColor = str_Gray_ForeColor
        Me.lblFrom.ForeColor = str_Gray_ForeColor
        Me.lblTo.ForeColor = str_Gray_ForeColor
        Me.lblSortBy.ForeColor = str_Gray_ForeColor
        Me.frmEKTYP1.BackColor = Me.C1ToolBar2.BackColor
    End Sub
    
End Class
