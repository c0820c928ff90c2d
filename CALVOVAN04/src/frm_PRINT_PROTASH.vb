' Builds and previews a printable report from a report definition file kept beside the executable,
' fed by five ADO recordsets read through the shared connSERVER connection. A print click runs
' Prepare_Report, which checks that the file exists, opens every recordset through Fix_Recordset,
' loads the definition, binds the main recordset and four subreports, and sets section visibility
' from the two checkboxes and from empty subreport data. The document then goes to the viewer,
' which is shown over the maximized form. Closing while the viewer is visible only hides it, and
' Form_Closed closes whichever recordsets are open. FindSeismo separately sets two string flags
' from a pair of lookup queries.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System.IO


Public Class frm_PRINT_PROTASH
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Main report data. These recordsets live as long as the form, so Fix_Recordset closes each
    ''' one before reopening it on a repeat print.
    ''' </summary>
    Private rsPROT As New Recordset
    Private rsPROTBOITHXOR As New Recordset
    Private rsPROTKAL As New Recordset
    Private rsEKPEPI As New Recordset
    Private rsEPI As New Recordset

    ''' <summary>
    ''' FindSeismo sets these to "1" when its queries match and never clears them, so once set they
    ''' stay "1" while the form is open.
    ''' </summary>
    Private SeismosKtir As String
    Private SeismosPer As String


    ''' <summary>
    ''' The form sees Escape before the focused control because Form_Load sets KeyPreview.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Call cmdCancel_Click()
            e.Handled = True
        End If
    End Sub


    Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        C1crviewer.Visible = False
        C1crviewer.SendToBack()

        chk_EKSOFIL.Checked = True
        chk_LOGO.Checked = True
        lblStatus.Text = ""
        KeyPreview = True
        ' Strips the file name from the executable path, assuming the file is named ProductName
        ' plus a 4-character extension. For example, "C:\App\Calvo.exe" has 16 characters and the
        ' product name "Calvo" has 5, so 16-5-4=7 and the result is "C:\App\".
        My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))
        C1crviewer.PreviewOutlineView.Visible = False
    End Sub

    Private Sub Form_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        ' Only open recordsets are closed. Closed or never-opened recordsets are skipped,
        ' because Close on them raises an error.
        If rsPROT.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROT.Close()
        If rsPROTBOITHXOR.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTBOITHXOR.Close()
        If rsPROTKAL.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL.Close()
        If rsEKPEPI.State = ADODB.ObjectStateEnum.adStateOpen Then rsEKPEPI.Close()
        If rsEPI.State = ADODB.ObjectStateEnum.adStateOpen Then rsEPI.Close()
    End Sub

    ''' <summary>
    ''' The first close request while the report is on screen returns to the options view and is
    ''' cancelled. Only a request made with the viewer hidden actually closes the form.
    ''' </summary>
    Private Sub Form_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If C1crviewer.Visible Then
            C1crviewer.Visible = False
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPrint.Click
        ' On failure nothing is shown; Prepare_Report has already put the reason in lblStatus or a
        ' message box.
        If Prepare_Report = False Then Exit Sub
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        C1crviewer.Visible = True
        C1crviewer.BringToFront()
        Me.Activate()

    End Sub
    ''' <summary>
    ''' Only an empty main table aborts the print. The four detail recordsets may be empty, and
    ''' Prepare_Report hides their headers instead. Client-side cursors make RecordCount usable for
    ''' those checks.
    ''' </summary>
    Private Function Fix_Recordset() As Boolean
        Dim sSql As String = ""
        Me.Refresh()
        sSql = "SELECT * FROM REP_PYR_PROTMAS "
        With rsPROT
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = _
             CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open(sSql)
            If .EOF Then
                MsgBox("Δεν υπάρχουν δεδομένα για εκτύπωση!", MsgBoxStyle.Critical, "ΕΚΤΥΠΩΣΗ ΤΙΜΟΛΟΓΙΣΗΣ")
                ' Closed here so the recordset isn't left open with no data after an aborted
                ' print.
                .Close()
                Fix_Recordset = False
                Me.Refresh()
                Exit Function
            End If
        End With
        With rsPROTBOITHXOR
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = _
             CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM REP_PYR_PROTBOITHXOR ")
        End With

        With rsPROTKAL
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = _
             CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM REP_PYR_PROTKAL ")
        End With

        With rsEKPEPI
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = _
             CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The same table feeds two subreports, split by two flags. A row with both flags true
            ' appears in both, and a row with neither appears in none.
            .Open("SELECT * FROM REP_PYR_PROTEKPEPI WHERE PYR_MASB_IS_EKPTOS  = TRUE")
        End With
        With rsEPI
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = _
             CursorLocationEnum.adUseClient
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

    Private Function Prepare_Report() As Boolean


        ' The file is checked before any query runs, so a missing definition never touches the
        ' database.
        If Not File.Exists(My_License_Dir & "PyrSyntomh.xml") Then
            lblStatus.Text = "ΔΕΝ ΥΠΑΡΧΕΙ ΕΚΤΥΠΩΣΗ "
            Prepare_Report = False
            Exit Function
        End If

        If Not Fix_Recordset() Then
            Prepare_Report = False
            Exit Function
        End If

        ' The definition is loaded fresh on each print. The visibility settings below are applied
        ' afterwards, and the empty-data checks only ever hide headers and never re-show them.
        C1SyntomhReport.Load(My_License_Dir & "PyrSyntomh.xml", "REP_PYR_PROTMAS Report")

        'Use the conn object
        C1SyntomhReport.DataSource.ConnectionString = connSERVER.ConnectionString

        'Assign a RecordSet to DataSource.Recordset
        C1SyntomhReport.DataSource.Recordset = New ADOReportSource(rsPROT)

        ' Turns the header section on or off to match the checkbox, applied to each load.
        If chk_EKSOFIL.Checked = True Then
            C1SyntomhReport.Sections("SectEksofil_Header").Visible = True
        Else
            C1SyntomhReport.Sections("SectEksofil_Header").Visible = False
        End If

        ' One checkbox drives both logo fields and the page footer together, so they are always
        ' shown or hidden as a set.
        If chk_LOGO.Checked = True Then
            C1SyntomhReport.Fields("Logo1").Visible = True
            C1SyntomhReport.Fields("Logo2").Visible = True
            C1SyntomhReport.Sections("PageFooter").Visible = True
        Else
            C1SyntomhReport.Fields("Logo1").Visible = False
            C1SyntomhReport.Fields("Logo2").Visible = False
            C1SyntomhReport.Sections("PageFooter").Visible = False
        End If

        'Notice that Sections and Subreports are 
        ' considered Objects of the report

        With C1SyntomhReport.Fields("REP_PYR_PROTBOITHXOR").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTBOITHXOR)
        End With
        ' The header is hidden according to the recordset's row count, so a subreport with no rows
        ' prints no empty title.
        If rsPROTBOITHXOR.RecordCount = 0 Then
            C1SyntomhReport.Sections("Section11_Header").Visible = False
        End If
        With C1SyntomhReport.Fields("REP_PROTKAL").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL)
        End With
        If rsPROTKAL.RecordCount = 0 Then
            C1SyntomhReport.Sections("SectKalypseis_Header").Visible = False
        End If
        With C1SyntomhReport.Fields("subEKPEPI").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsEKPEPI)
        End With
        If rsEKPEPI.RecordCount = 0 Then
            C1SyntomhReport.Sections("SectEkp_Header").Visible = False
        End If
        With C1SyntomhReport.Fields("subEPI").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsEPI)
        End With
        If rsEPI.RecordCount = 0 Then
            C1SyntomhReport.Sections("SectEpi_Header").Visible = False
        End If

        ' The viewer only receives the document here. cmdPrint_Click makes it visible after this
        ' returns True.
        C1crviewer.Document = C1SyntomhReport.Document
        Prepare_Report = True
    End Function
    ''' <summary>
    ''' Runs two queries that differ only in SKA_KTIRPER, 'K' or 'P'. Each joins PYRKALYPS to the
    ''' report's cover rows for branch 17 with SKA_SEISMOS = -1. Any returned row sets the matching
    ''' flag, while no rows leaves the flag unchanged.
    ''' </summary>
    Private Sub FindSeismo()
        Dim rsKalyps As New Recordset

        With rsKalyps
            .CursorLocation = CursorLocationEnum.adUseClient
            ' A forward-only, read-only cursor is enough because only EOF is tested.
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            '============================================================================
            '== ΠΡΙΝ ΑΠΟ ΤΑ ΔΙΑΔΟΧΙΚΑ
            '============================================================================
            .Open("SELECT PYRKALYPS.SKA_SEISMOS, PYRKALYPS.SKA_KTIRPER             FROM   PYRKALYPS,REP_PYR_PROTKAL                                WHERE  PYRKALYPS.SKA_KALYPS  = REP_PYR_PROTKAL.PYR_MASC_KALYPS  AND    PYRKALYPS.SKA_KLADOS  = 17                               AND    PYRKALYPS.SKA_SEISMOS = -1                               AND    PYRKALYPS.SKA_KTIRPER = 'K'                              ")
            If Not .EOF Then
                SeismosKtir = "1"
            End If
            ' The recordset must be closed before it is reused for the second Open, because ADO
            ' raises an error when Open is called on an open recordset.
            .Close()

            .Open("SELECT PYRKALYPS.SKA_SEISMOS, PYRKALYPS.SKA_KTIRPER             FROM   PYRKALYPS,REP_PYR_PROTKAL                                WHERE  PYRKALYPS.SKA_KALYPS  = REP_PYR_PROTKAL.PYR_MASC_KALYPS  AND    PYRKALYPS.SKA_KLADOS  = 17                               AND    PYRKALYPS.SKA_SEISMOS = -1                               AND    PYRKALYPS.SKA_KTIRPER = 'P'                              ")
            If Not .EOF Then
                SeismosPer = "1"
            End If
            ' Closed at the end because rsKalyps is local and is reopened on every call.
            .Close()
            '============================================================================
        End With
    End Sub


End Class
