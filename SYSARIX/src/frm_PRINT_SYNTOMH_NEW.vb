' Loads every row of REP_PROTMAS into an ADO recordset and feeds it to a Crystal Reports report,
' which is either shown in an embedded viewer or sent to a printer picked in a print dialog. The
' print and preview paths both first call Fix_Recordset, which reopens the shared recordset and
' stops the action when no rows come back. They then point each report table's logon at the same
' server name and bind the recordset. The viewer starts hidden; preview reveals it, and closing
' the form while it shows only hides it again.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports VB = Microsoft.VisualBasic

Public Class frm_PRINT_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by print and preview, reopened on every call, and closed when the form closes.
    ''' </summary>
    Dim rsSYNT As New ADODB.Recordset
    ''' <summary>
    ''' One report instance serves the form's whole life and is disposed in Form_Closed.
    ''' </summary>
    Dim Report As New rpt_SYNTOMH
    Dim crtableLogoninfo As New TableLogOnInfo
    Dim crConnectionInfo As New ConnectionInfo
    Dim CrTables As CrystalDecisions.CrystalReports.Engine.Tables
    Dim CrTable As CrystalDecisions.CrystalReports.Engine.Table

    ''' <summary>
    ''' KeyPreview, set in Form_Load, lets the form see Escape before its controls do. Escape then
    ''' closes the form through the same path as Return.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdCancel_Click()
            e.Handled = True
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The viewer stays hidden behind the options until preview is chosen.
        crViewer.Visible = False
        crViewer.SendToBack()
        Me.KeyPreview = True
    End Sub
    Private Sub Form_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If rsSYNT.State = ADODB.ObjectStateEnum.adStateOpen Then rsSYNT.Close()
        crViewer.ReportSource = Nothing
        Report.Close()
        Report.Dispose()
    End Sub

    ''' <summary>
    ''' The first close while the preview shows only hides it and restores the window size. A second
    ''' close really closes the form.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If crViewer.Visible = True Then
            crViewer.Visible = False
            Me.WindowState = FormWindowState.Normal
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPrint.Click
        Dim a As System.Windows.Forms.DialogResult
        Dim myDoc As New System.Drawing.Printing.PrintDocument()

        ' With no rows, nothing is bound or printed.
        If Fix_Recordset() = False Then Exit Sub

        With crConnectionInfo
            .ServerName = My_License_Dir & Trim(My_ASFYSAE) & ".PRT"
        End With

        CrTables = Report.Database.Tables
        For Each CrTable In CrTables
            crtableLogoninfo = CrTable.LogOnInfo
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            CrTable.ApplyLogOnInfo(crtableLogoninfo)
        Next

        Report.SetDataSource(rsSYNT)
        Report.Refresh()
        crViewer.ReportSource = Report
        crViewer.RefreshReport()
        ' The viewer is refreshed here but stays hidden. A fresh PrintDocument gives the dialog
        ' printer settings to edit.
        PrintDialog.Document = myDoc
        a = PrintDialog.ShowDialog
        ' On cancel the report stays bound, but nothing is printed.
        If a = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Report.PrintOptions.PrinterName = PrintDialog.Document.PrinterSettings.PrinterName.ToString
        ' Copies, collation and the page range all come from the dialog's choices.
        Report.PrintToPrinter(PrintDialog.PrinterSettings.Copies, PrintDialog.PrinterSettings.Collate, PrintDialog.PrinterSettings.FromPage, PrintDialog.PrinterSettings.ToPage)

    End Sub
    Private Sub cmdPREVIEW_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPreview.Click
        If Fix_Recordset() = False Then Exit Sub

        With crConnectionInfo
            .ServerName = My_License_Dir & Trim(My_ASFYSAE) & ".PRT"
        End With

        CrTables = Report.Database.Tables
        For Each CrTable In CrTables
            crtableLogoninfo = CrTable.LogOnInfo
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            CrTable.ApplyLogOnInfo(crtableLogoninfo)
        Next

        Report.SetDataSource(rsSYNT)
        Report.Refresh()
        crViewer.ReportSource = Report
        crViewer.RefreshReport()

        Me.WindowState = FormWindowState.Maximized
        crViewer.Visible = True
        crViewer.BringToFront()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Returns True only when the query yields at least one row, and leaves rsSYNT open for
    ''' binding. On no rows it closes the recordset and returns False.
    ''' </summary>
    Private Function Fix_Recordset() As Boolean
        Dim mySQL As String = ""
        Me.Refresh()

        mySQL = "SELECT * FROM REP_PROTMAS "
        With rsSYNT
            ' An open recordset must be closed before its cursor settings can
            ' change.
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open(mySQL)

            ' EOF straight after Open means the table is empty.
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
    End Sub
    Private Sub cmdCancel_Click()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The style is applied first, and then its toolbar colour is copied to the form and the
    ''' details panel.
    ''' </summary>
    Public Sub LoadVisualEffect()
        Me.C1ToolBar2.VisualStyle = C1.Win.C1Command.VisualStyle.Office2003
        Dim col As Color = Color.FromArgb(215, 107, 36)

        Me.BackColor = C1ToolBar2.BackColor
        Me.frmDetails.BackColor = C1ToolBar2.BackColor
    End Sub
End Class
