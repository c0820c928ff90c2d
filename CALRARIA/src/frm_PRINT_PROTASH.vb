' Builds and outputs a Crystal report from every row of REP_PROTMAS, either to a printer or to an
' on-form viewer. Print and preview both call Prepare_Report. It calls Fix_Recordset to open the
' rows, sets each report table's server path, then shows or hides report sections and objects
' based on the form's checkbox and radio buttons. The recordset and report are form-level objects,
' rebuilt on every print or preview and released in Form_Closed. While the preview is shown, a
' close request only hides the viewer, so leaving the form from preview takes two close requests.
Option Strict Off
Option Explicit On

Public Class frm_PRINT_PROTASH

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opened by Fix_Recordset and bound to the report by Prepare_Report. It is reopened on every
    ''' print or preview rather than kept between clicks.
    ''' </summary>
    Private rsPROT As New ADODB.Recordset
    ''' <summary>
    ''' One report instance is reused across clicks, so suppress settings made in one call stay in
    ''' place until a later call changes them.
    ''' </summary>
    Private Report As New rpt_PROTASH
    Private crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
    Private crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
    Private CrTables As CrystalDecisions.CrystalReports.Engine.Tables
    Private CrTable As CrystalDecisions.CrystalReports.Engine.Table

    Private Sub Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape goes through the same close path as the Return button, so Form_Closing still
            ' gets the chance to hide the preview instead of closing.
            cmdCancel_Click()
            e.Handled = True
        End If
    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The viewer starts hidden so the option controls are usable. KeyPreview lets the form
        ' receive Escape even when a child control has focus.
        crViewer.Visible = False
        crViewer.SendToBack()
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' The recordset is closed only if it is open.
    ''' </summary>
    Private Sub Form_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If rsPROT.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROT.Close()
        crViewer.ReportSource = Nothing
        Report.Close()
        Report.Dispose()
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' A close request while previewing is turned into leaving the preview: the viewer is
        ' hidden, the window size is restored and the close is cancelled.
        If crViewer.Visible = True Then
            crViewer.Visible = False
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPrint.Click
        Dim result As DialogResult
        Dim printDocument As New System.Drawing.Printing.PrintDocument

        ' If there is no data, the method stops before the printer dialog appears.
        If Not (Prepare_Report()) Then Exit Sub
        PrintDialog.Document = printDocument
        result = PrintDialog.ShowDialog()
        If result = DialogResult.Cancel Then Exit Sub
        ' The chosen printer, copy count, collation and page range are handed from the dialog to
        ' the report engine.
        Report.PrintOptions.PrinterName = PrintDialog.Document.PrinterSettings.PrinterName.ToString()
        Call Report.PrintToPrinter(CInt(PrintDialog.PrinterSettings.Copies), PrintDialog.PrinterSettings.Collate, PrintDialog.PrinterSettings.FromPage, PrintDialog.PrinterSettings.ToPage)
        Exit Sub
    End Sub
    Private Sub cmdPREVIEW_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPreview.Click
        ' Preview reuses the same preparation. The viewer already holds the refreshed report, so
        ' it only needs to be made visible over the option controls.
        If Not (Prepare_Report()) Then Exit Sub
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        crViewer.Visible = True
        crViewer.BringToFront()
        Me.Activate()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Returns True only when the query yields at least one row. On an empty result it warns the
    ''' user, closes the recordset and returns False, so the caller never binds an empty source.
    ''' </summary>
    Private Function Fix_Recordset() As Boolean
        Dim strSQL As String = ""

        Me.Refresh()
        strSQL = "SELECT * FROM REP_PROTMAS "
        With rsPROT
            ' Closing first lets the same recordset object be reopened on each click. ADO cursor
            ' settings can be changed only while the recordset is closed.
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open(strSQL)
            If .EOF Then
                MsgBox("Δεν υπάρχουν δεδομένα για εκτύπωση!", MsgBoxStyle.Critical, "ΕΚΤΥΠΩΣΗ ΤΙΜΟΛΟΓΙΩΝ")
                .Close()
                Fix_Recordset = False
                Me.Refresh()
                Exit Function
            End If
        End With
        Fix_Recordset = True
    End Function
    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReturn.Click
        cmdCancel_Click()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Takes no arguments so both the Escape key handler and the Return button can share it.
    ''' </summary>
    Private Sub cmdCancel_Click()
        Me.Close()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Returns False without touching the report when there is no data. Otherwise it configures the
    ''' report, binds the rows and loads them into the viewer, then returns True.
    ''' </summary>
    Private Function Prepare_Report() As Boolean
        If Not (Fix_Recordset()) Then
            Prepare_Report = False
            Exit Function
        End If

        With crConnectionInfo
            ' Each table's server is a file path: the license directory plus trimmed My_ASFYSAE
            ' plus ".PRT". For example, a value of 1093 gives My_License_Dir & "1093.PRT".
            .ServerName = My_License_Dir & Trim(My_ASFYSAE) & ".PRT"
        End With
        CrTables = Report.Database.Tables
        For Each CrTable In CrTables
            crtableLogoninfo = CrTable.LogOnInfo
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            CrTable.ApplyLogOnInfo(crtableLogoninfo)
        Next

        If chk_EKSOFIL.Checked Then
            Report.ReportDefinition.Sections("SectEksofil").SectionFormat.EnableSuppress = False
        Else
            Report.ReportDefinition.Sections("SectEksofil").SectionFormat.EnableSuppress = True
        End If

        ' These four objects are reset to hidden on every call because the report is reused. They
        ' become visible again only in the second radio branch when My_ASFYSAE equals 1093.
        Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("picYDROG").ObjectFormat.EnableSuppress = True
        Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblYDROGDIEYTH").ObjectFormat.EnableSuppress = True
        Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblYDROGTO").ObjectFormat.EnableSuppress = True
        Report.ReportDefinition.Sections("SectEksofil").ReportObjects("picYDROG2").ObjectFormat.EnableSuppress = True
        ' If neither radio button is checked, the title, footer and ID objects keep whatever state
        ' the previous call or the report design left them in.
        If rdb_PROSF.Checked Then
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblPROSFTITLE").ObjectFormat.EnableSuppress = False
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblAITTITLE").ObjectFormat.EnableSuppress = True
            Report.ReportDefinition.Sections("SectRepFooter").SectionFormat.EnableSuppress = True
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblKATOXOS").ObjectFormat.EnableSuppress = True
            Report.ReportDefinition.Sections("SectRepFooter").SectionFormat.EnableSuppress = True
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblPROTID").ObjectFormat.EnableSuppress = True
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("fldPROTID").ObjectFormat.EnableSuppress = True
        ElseIf rdb_AITHS.Checked Then
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblPROSFTITLE").ObjectFormat.EnableSuppress = True
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblAITTITLE").ObjectFormat.EnableSuppress = False
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblKATOXOS").ObjectFormat.EnableSuppress = False
            Report.ReportDefinition.Sections("SectRepFooter").SectionFormat.EnableSuppress = False
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblPROTID").ObjectFormat.EnableSuppress = False
            Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("fldPROTID").ObjectFormat.EnableSuppress = False
            If My_ASFYSAE = 1093 Then
                Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("picYDROG").ObjectFormat.EnableSuppress = False
                Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblYDROGDIEYTH").ObjectFormat.EnableSuppress = False
                Report.ReportDefinition.Sections("SectRepHeader").ReportObjects("lblYDROGTO").ObjectFormat.EnableSuppress = False
                Report.ReportDefinition.Sections("SectEksofil").ReportObjects("picYDROG2").ObjectFormat.EnableSuppress = False
            End If
        End If

        ' The recordset is bound and the viewer refreshed for printing too, even though the viewer
        ' stays hidden in that case.
        Report.SetDataSource(rsPROT)
        Report.Refresh()
        crViewer.ReportSource = Report
        crViewer.RefreshReport()
        Prepare_Report = True
    End Function
End Class
