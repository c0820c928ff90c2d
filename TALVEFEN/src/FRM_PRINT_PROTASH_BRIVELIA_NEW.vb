' Previews a report defined in an XML template file, fed from five server recordsets. Printing
' first checks that the template exists, then opens the recordsets, loads the template, binds the
' main recordset and four subreports, and applies the two check boxes. The filled document then
' goes to the viewer, which is shown over the maximized form. Closing while the viewer is visible
' only hides it, and closing for real closes any recordset still open.
Imports System.IO
Imports C1.Win.C1Report
Imports ADODB
Imports C1.Win.C1ReportProxy
Imports CALRARIA
Imports CALRARIA.acc_variables
Public Class frm_PRINT_PROTASH_BRIVELIA_NEW
    ''' <summary>
    ''' Main report rows; the four recordsets after it feed the subreports. All five are opened
    ''' again on each print, with their settings reset.
    ''' </summary>
    Dim rsPROT As ADODB.Recordset = New ADODB.Recordset
    Dim rsPROTKAL As ADODB.Recordset = New ADODB.Recordset
    Dim rsPROTKAL_NOT As ADODB.Recordset = New ADODB.Recordset
    Dim rsEKPEPI As ADODB.Recordset = New ADODB.Recordset
    Dim rsEPI As ADODB.Recordset = New ADODB.Recordset
    Dim SeismosKtir As String
    Dim SeismosPer As String

    ''' <summary>
    ''' With KeyPreview on, Escape reaches this handler from any control. It closes the form, which
    ''' Form_Closing turns into hiding the viewer first.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call cmdCancel_Click()
            e.Handled = True
        End If
    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The viewer starts hidden behind the option controls. Only a successful cmdPrint_Click
        ' brings it forward.
        C1crviewer.Visible = False
        C1crviewer.SendToBack()
        chk_EKSOFIL.Checked = True
        chk_LOGO.Checked = True
        lblStatus.Text = ""

        Me.KeyPreview = True

        ' The visual style is applied only when My_ASFYSAE equals 1163.
        If My_ASFYSAE = 1163 Then
            Call LoadVisualEffect()
        End If


        ' The product name plus four characters are cut from the end of the executable path. For
        ' C:\App\Talv.exe with product name Talv, 15 - 4 - 4 = 7 gives C:\App\. The trailing
        ' separator stays, so Prepare_Report can append the template file name directly.
        My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))

        C1crviewer.PreviewOutlineView.Visible = False
    End Sub
    Private Sub Form_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Only open recordsets are closed, since the form may close before
        ' any print.
        If rsPROT.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROT.Close()
        If rsPROTKAL.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL.Close()
        If rsPROTKAL_NOT.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_NOT.Close()
        If rsEKPEPI.State = ADODB.ObjectStateEnum.adStateOpen Then rsEKPEPI.Close()
        If rsEPI.State = ADODB.ObjectStateEnum.adStateOpen Then rsEPI.Close()
    End Sub
    ''' <summary>
    ''' While the preview is showing, a close request only hides it, restores the window and cancels
    ''' the close. So the first Escape returns to the options and a second one closes the form.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If C1crviewer.Visible Then
            C1crviewer.Visible = False
            Me.WindowState = FormWindowState.Normal
            e.Cancel = True
        End If
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPrint.Click

        ' If Prepare_Report fails, the viewer stays hidden. Its status label or message box has
        ' already told the user why.
        If Not Prepare_Report() Then Exit Sub

        Me.WindowState = FormWindowState.Maximized
        C1crviewer.Visible = True
        C1crviewer.BringToFront()
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Returns False only when the main query has no rows. In that case the four subreport
    ''' recordsets are left as they were. Otherwise all five are open on connSERVER when it returns
    ''' True.
    ''' </summary>
    Private Function Fix_Recordset() As Boolean

        Dim sql As String = ""

        Me.Refresh()


        sql = "SELECT * FROM REP_PYR_PROTMAS "
        With rsPROT
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            ' Client-side cursors give an exact RecordCount. Prepare_Report relies on it to hide
            ' the headers of empty subreports.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open(sql)
        End With
        ' With no main rows there is nothing to print. The recordset is closed here, so
        ' Form_Closed will skip it.
        If rsPROT.EOF = True Then
            MsgBox("Δεν υπάρχουν δεδομένα για εκτύπωση!", MsgBoxStyle.Critical, "ΕΚΤΥΠΩΣΗ ΤΙΜΟΛΟΓΙΣΗΣ")
            rsPROT.Close()
            Fix_Recordset = False
            Me.Refresh()
            Exit Function
        End If

        With rsPROTKAL
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM REP_PYR_PROTKAL ")
        End With

        With rsPROTKAL_NOT
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM REP_PYR_PROTKAL_NOT ")
        End With

        With rsEKPEPI
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' rsEKPEPI and rsEPI read the same source split by two flags. A row with both flags
            ' set would appear in both subreports.
            .Open("SELECT * FROM REP_PYR_PROTEKPEPI WHERE PYR_MASB_IS_EKPTOS  = TRUE")
        End With

        With rsEPI
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM REP_PYR_PROTEKPEPI WHERE PYR_MASB_IS_EPIVAR = TRUE")
        End With
        Fix_Recordset = True
    End Function
    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReturn.Click
        Call cmdCancel_Click()
    End Sub
    Private Sub cmdCancel_Click()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The template is checked before any query runs, so a missing file costs no server round trip.
    ''' Each call reloads the template, so sections hidden by an earlier print come back before the
    ''' checks below.
    ''' </summary>
    Private Function Prepare_Report() As Boolean
        lblStatus.Text = ""

        If Not System.IO.File.Exists(My_License_Dir & "protmasBriveliaTEXN.xml") Then
            lblStatus.Text = "ΔΕΝ ΥΠΑΡΧΕΙ ΕΚΤΥΠΩΣΗ "
            Prepare_Report = False
            Exit Function
        End If
        If Not Fix_Recordset() Then
            Prepare_Report = False
            Exit Function
        End If

        C1BriveliaReport.Load(My_License_Dir & "protmasBriveliaTEXN.xml", "Protmas")
        C1BriveliaReport.DataSource.ConnectionString = connSERVER.ConnectionString
        ' The main report reads the already-open rsPROT, not a query of its own. The connection
        ' string is set alongside it.
        C1BriveliaReport.DataSource.Recordset = New ADOReportSource(rsPROT)

        ' The check boxes start checked in Form_Load. Unchecking them hides the section and the
        ' three logo fields together with the page footer.
        If chk_EKSOFIL.Checked = True Then
            C1BriveliaReport.Sections("SectEksofil1").Visible = True
        Else
            C1BriveliaReport.Sections("SectEksofil1").Visible = False
        End If
        If chk_LOGO.Checked = True Then
            C1BriveliaReport.Fields("Logo1").Visible = True
            C1BriveliaReport.Fields("Logo2").Visible = True
            C1BriveliaReport.Fields("Logo3").Visible = True
            C1BriveliaReport.Sections("PageFooter").Visible = True
        Else
            C1BriveliaReport.Fields("Logo1").Visible = False
            C1BriveliaReport.Fields("Logo2").Visible = False
            C1BriveliaReport.Fields("Logo3").Visible = False
            C1BriveliaReport.Sections("PageFooter").Visible = False
        End If
        With C1BriveliaReport.Fields("REP_PYR_PROTKAL").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL)
        End With
        With C1BriveliaReport.Fields("REP_PYR_PROTKAL_NOT").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_NOT)
            ' An empty subreport would leave a header with nothing under it, so the header section
            ' is hidden. The same applies to the two discount and surcharge subreports below.
            If rsPROTKAL_NOT.RecordCount = 0 Then C1BriveliaReport.Sections("Section17_Header").Visible = False
        End With

        With C1BriveliaReport.Fields("subEKPEPI").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsEKPEPI)
            If rsEKPEPI.RecordCount = 0 Then C1BriveliaReport.Sections("SectEkp_Header").Visible = False
        End With

        With C1BriveliaReport.Fields("subEPI").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsEPI)
            If rsEPI.RecordCount = 0 Then C1BriveliaReport.Sections("SectEpi_Header").Visible = False
        End With

        ' The viewer receives the document already filled with data. Showing it is left to
        ' cmdPrint_Click.
        C1crviewer.Document = C1BriveliaReport.Document
        Prepare_Report = True
    End Function
    Private Sub LoadVisualEffect()
        ' Office2007Blue is applied to the toolbar, and both labels copy its style. The frame
        ' takes the toolbar's back color with an orange foreground.
        C1ToolBar2.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Dim oColor As System.Drawing.Color = System.Drawing.Color.FromArgb(215, 107, 36)
        frmEKTYP1.ForeColor = oColor
        frmEKTYP1.BackColor = C1ToolBar2.BackColor

        C1Label2.VisualStyle = C1ToolBar2.VisualStyle
        C1Label1.VisualStyle = C1ToolBar2.VisualStyle


    End Sub
End Class
