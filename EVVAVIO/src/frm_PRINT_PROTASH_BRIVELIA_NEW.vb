' Builds and previews a printable report from a C1Report template file, with sub-reports and
' optional sections that are switched on or off from database content and two check boxes. Print
' calls Prepare_Report, which first calls Fix_Recordset to open sixteen form-level ADO recordsets
' on the shared connSERVER connection. It then loads the template, binds the master recordset and
' fifteen sub-report recordsets, and sets section and field visibility and pictures. Finally it
' hands the rendered document to the preview control, which is then shown over the option
' controls. Closing the form while the preview is visible only hides the preview; closing it again
' closes the form and the recordsets.
Imports System.IO
Imports C1.Win.C1Preview
Imports C1.Win.C1Input
Imports Microsoft.VisualBasic.DateAndTime
Imports C1.Win.C1Command
Imports C1.Win.C1Report

''' <summary>
''' The recordsets are fields rather than locals because the report sources built in Prepare_Report
''' wrap them and still read them while the preview is open. Form_Closed is where they are released.
''' </summary>
Public Class frm_PRINT_PROTASH_BRIVELIA_NEW
#Region "Formic variable declarations"

    ''' <summary>
    ''' Master recordset for the main report; it also serves as the data check, since an empty
    ''' result stops the whole print.
    ''' </summary>
    Dim rsPROT As New ADODB.Recordset
    ''' <summary>
    ''' Each numbered recordset here and in the two groups below holds one ASF_CODE value from 1 to
    ''' 5 of its source, and feeds the sub-report field with the same suffix. When one is empty,
    ''' Prepare_Report hides the matching header section.
    ''' </summary>
    Dim rsPROTKAL1 As New ADODB.Recordset
    Dim rsPROTKAL2 As New ADODB.Recordset
    Dim rsPROTKAL3 As New ADODB.Recordset
    Dim rsPROTKAL4 As New ADODB.Recordset
    Dim rsPROTKAL5 As New ADODB.Recordset
    '240613
    Dim rsPROTKAL_APWL_DED_1 As New ADODB.Recordset
    Dim rsPROTKAL_APWL_DED_2 As New ADODB.Recordset
    Dim rsPROTKAL_APWL_DED_3 As New ADODB.Recordset
    Dim rsPROTKAL_APWL_DED_4 As New ADODB.Recordset
    Dim rsPROTKAL_APWL_DED_5 As New ADODB.Recordset

    Dim rsPROTKAL_MOA_DED_1 As New ADODB.Recordset
    Dim rsPROTKAL_MOA_DED_2 As New ADODB.Recordset
    Dim rsPROTKAL_MOA_DED_3 As New ADODB.Recordset
    Dim rsPROTKAL_MOA_DED_4 As New ADODB.Recordset
    Dim rsPROTKAL_MOA_DED_5 As New ADODB.Recordset

#End Region

    ''' <summary>
    ''' Escape goes through the same close path as the Return button, so Form_Closing still applies:
    ''' the first Escape leaves the preview and a second one closes the form.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            cmdCancel_Click()
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' The form opens showing only the option controls. Both check boxes start ticked, so by
    ''' default the SectEksofil1 section, the logo and the page footer are printed.
    ''' </summary>
    Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        C1crviewer.Visible = False
        C1crviewer.SendToBack()
        chk_EKSOFIL.Checked = True
        chk_LOGO.Checked = True
        lblStatus.Text = ""

        ' Needed so the form sees Escape in Form_KeyDown even when a child control has focus.
        KeyPreview = True

        ' The toolbar, frame and label styling in LoadVisualEffect is applied only when the global
        ' My_ASFYSAE equals this value.
        If My_ASFYSAE = 1163 Then
            LoadVisualEffect()
        End If
        ' Strips the product name plus four more characters from the end of the executable path,
        ' leaving its folder with the trailing backslash. For example, "C:\App\Prog.exe" (15
        ' characters) with product name "Prog" (4) keeps Mid(path, 1, 15 - 4 - 4 = 7), giving
        ' "C:\App\". This only works when the executable file name is the product name plus
        ' ".exe". Prepare_Report joins the template and picture file names straight onto this
        ' folder.
        My_License_Dir = Trim(Mid((System.Windows.Forms.Application.ExecutablePath), 1, Len(System.Windows.Forms.Application.ExecutablePath) - Len(System.Windows.Forms.Application.ProductName) - 4))


        ' Hides the outline pane so the preview shows only the pages.
        C1crviewer.PreviewOutlineView.Visible = False


    End Sub
    ''' <summary>
    ''' Closes every recordset that Fix_Recordset may have opened, checking State first, because
    ''' Close on a recordset that never opened raises an error. That can happen after an early exit
    ''' on empty data or when nothing was printed.
    ''' </summary>
    Private Sub Form_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        If rsPROT.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROT.Close()
        If rsPROTKAL1.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL1.Close()
        If rsPROTKAL2.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL2.Close()
        If rsPROTKAL3.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL3.Close()
        If rsPROTKAL4.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL4.Close()
        If rsPROTKAL5.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL5.Close()
        If rsPROTKAL_APWL_DED_1.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_APWL_DED_1.Close()
        If rsPROTKAL_APWL_DED_2.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_APWL_DED_2.Close()
        If rsPROTKAL_APWL_DED_3.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_APWL_DED_3.Close()
        If rsPROTKAL_APWL_DED_4.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_APWL_DED_4.Close()
        If rsPROTKAL_APWL_DED_5.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_APWL_DED_5.Close()

        If rsPROTKAL_MOA_DED_1.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_MOA_DED_1.Close()
        If rsPROTKAL_MOA_DED_2.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_MOA_DED_2.Close()
        If rsPROTKAL_MOA_DED_3.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_MOA_DED_3.Close()
        If rsPROTKAL_MOA_DED_4.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_MOA_DED_4.Close()
        If rsPROTKAL_MOA_DED_5.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTKAL_MOA_DED_5.Close()
    End Sub
    ''' <summary>
    ''' Makes the close button act as "back" while the preview is visible: it hides the viewer,
    ''' restores the window size and cancels the close. Only when the preview is already hidden does
    ''' the form really close.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If C1crviewer.Visible = True Then
            C1crviewer.Visible = False
            Me.WindowState = FormWindowState.Normal

            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The preview is shown only if Prepare_Report succeeded. On failure the form stays as it was,
    ''' and lblStatus or a message box tells the user why.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPrint.Click
        If Prepare_Report() = False Then Exit Sub
        Me.WindowState = FormWindowState.Maximized
        C1crviewer.Visible = True
        C1crviewer.BringToFront()
        Me.Activate()


    End Sub
    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReturn.Click
        cmdCancel_Click()
    End Sub

    ''' <summary>
    ''' Shared by Escape and the Return button. It only requests a close, so Form_Closing decides
    ''' whether the form closes or just leaves the preview.
    ''' </summary>
    Private Sub cmdCancel_Click()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens all sixteen recordsets in a fixed order and returns True. It returns False only when
    ''' the master query has no rows; in that case it shows a message box, closes the master and
    ''' opens none of the other fifteen. Each block closes its recordset first if it is open, so
    ''' printing again re-queries fresh data. A client-side cursor is used so that RecordCount,
    ''' which Prepare_Report tests, returns a real row count.
    ''' </summary>
    Private Function Fix_Recordset() As Boolean

        Dim sqlstring As String = ""
        ' Repaints the form before the query runs, so the dialog is redrawn while the database
        ' call blocks.
        Me.Refresh()
        sqlstring = "SELECT * FROM YGEIA_REP_MAS "
        With rsPROT
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open(sqlstring)


            ' With a client cursor, EOF right after Open means the query returned no rows at all.
            If rsPROT.EOF Then

                MsgBox("Δεν υπάρχουν δεδομένα για εκτύπωση!", MsgBoxStyle.Critical, "ΕΚΤΥΠΩΣΗ ΤΙΜΟΛΟΓΗΣΗΣ")
                .Close()
                Fix_Recordset = False
                Me.Refresh()

                Exit Function
            End If

        End With
        ' The five blocks below differ only in the ASF_CODE filter. An empty result is allowed
        ' here, and Prepare_Report reacts to it by hiding the header.
        With rsPROTKAL1
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1


            .Open("SELECT * FROM vw_YGEIA_REP_ASF_KALYPS WHERE  ASF_CODE = 1                   ")
        End With

        With rsPROTKAL2
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM vw_YGEIA_REP_ASF_KALYPS WHERE  ASF_CODE = 2                   ")
        End With
        With rsPROTKAL3
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM vw_YGEIA_REP_ASF_KALYPS WHERE  ASF_CODE = 3                   ")
        End With
        With rsPROTKAL4
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM vw_YGEIA_REP_ASF_KALYPS WHERE  ASF_CODE = 4                   ")
        End With
        With rsPROTKAL5
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM vw_YGEIA_REP_ASF_KALYPS WHERE  ASF_CODE = 5                   ")
        End With


        '240613

        With rsPROTKAL_APWL_DED_1                                          'APOZIMIWSH ARXIKH
            ' Same pattern as the blocks above, but reading YGEIA_REP_KATAV_PIN_ASTH filtered by
            ' ASF_CODE 1 to 5.
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_ASTH WHERE  ASF_CODE = 1                    ")
        End With

        With rsPROTKAL_APWL_DED_2                                          'APOZIMIWSH ARXIKH
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_ASTH WHERE  ASF_CODE = 2                    ")
        End With


        With rsPROTKAL_APWL_DED_3                                          'APOZIMIWSH ARXIKH
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_ASTH WHERE  ASF_CODE = 3                    ")
        End With

        With rsPROTKAL_APWL_DED_4                                          'APOZIMIWSH ARXIKH
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_ASTH WHERE  ASF_CODE = 4                    ")
        End With

        With rsPROTKAL_APWL_DED_5                                          'APOZIMIWSH ARXIKH
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_ASTH WHERE  ASF_CODE = 5                    ")
        End With

        ' Same pattern again, reading YGEIA_REP_KATAV_PIN_MOA for ASF_CODE 1 to 5. These are the
        ' last recordsets the sub-reports need.
        With rsPROTKAL_MOA_DED_1
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_MOA WHERE  ASF_CODE = 1                   ")
        End With
        With rsPROTKAL_MOA_DED_2
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_MOA WHERE  ASF_CODE = 2                   ")
        End With
        With rsPROTKAL_MOA_DED_3
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_MOA WHERE  ASF_CODE = 3                   ")
        End With

        With rsPROTKAL_MOA_DED_4
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_MOA WHERE  ASF_CODE = 4                   ")
        End With
        With rsPROTKAL_MOA_DED_5
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM YGEIA_REP_KATAV_PIN_MOA WHERE  ASF_CODE = 5                   ")
        End With

        ' Reached only when the master query returned rows. Any error from the other queries is
        ' raised to the caller rather than turned into False.
        Fix_Recordset = True
    End Function
    ''' <summary>
    ''' Returns True only when the template exists, the master data is non-empty and the document
    ''' renders. Steps run in this order: data is opened, the old report is released, the template
    ''' is loaded and bound, sections are hidden or shown, pictures are set, and finally the
    ''' document is rendered into the viewer. Any False leaves the preview hidden.
    ''' </summary>
    Private Function Prepare_Report() As Boolean

        lblStatus.Text = ""

        ' A missing template is reported only through lblStatus, not a message box, and no
        ' recordsets are opened.
        If Not File.Exists(My_License_Dir & "protmasBriveliaYGEIA.xml") Then
            lblStatus.Text = "ΔΕΝ ΥΠΑΡΧΕΙ ΕΚΤΥΠΩΣΗ "
            Prepare_Report = False
            Exit Function
        End If


        If Fix_Recordset() = False Then

            Prepare_Report = False
            Exit Function
        End If

        ' The viewer is detached from the old document before the previous report object is
        ' disposed, so it never holds a disposed document.
        C1crviewer.Document = Nothing

        If C1BriveliaReport IsNot Nothing Then C1BriveliaReport.Dispose()
        C1BriveliaReport = Nothing


        ' A new report object is built on every print, so visibility and picture changes from an
        ' earlier run do not carry over.
        C1BriveliaReport = New C1.Win.C1Report.C1Report

        ' The second argument selects the report named "Protmas" inside the XML template file.
        C1BriveliaReport.Load(My_License_Dir & "protmasBriveliaYGEIA.xml", "Protmas")

        C1BriveliaReport.DataSource.ConnectionString = connSERVER.ConnectionString


        ' The report reads rows from the already open rsPROT through ADOReportSource rather than
        ' running its own query.
        C1BriveliaReport.DataSource.Recordset = New ADOReportSource(rsPROT)

        ' SectEksofil1 visibility follows the check box directly. Unlike the headers below, it
        ' does not depend on the data.
        If chk_EKSOFIL.Checked = True Then
            C1BriveliaReport.Sections("SectEksofil1").Visible = True

        Else
            C1BriveliaReport.Sections("SectEksofil1").Visible = False

        End If

        ' One check box controls both the Logo1 field and the whole PageFooter section.
        If chk_LOGO.Checked = True Then
            C1BriveliaReport.Fields("Logo1").Visible = True
            C1BriveliaReport.Sections("PageFooter").Visible = True
        Else
            C1BriveliaReport.Fields("Logo1").Visible = False
            C1BriveliaReport.Sections("PageFooter").Visible = False
        End If


        ' Each SUB_ASFAL_n sub-report is bound to its own recordset. When that recordset has no
        ' rows, the header section for that code is hidden. The section itself is never turned
        ' back on here, so every print starts from the template's visibility.
        With C1BriveliaReport.Fields("SUB_ASFAL_1").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL1)
            If rsPROTKAL1.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf1_Header").Visible = False

        End With
        With C1BriveliaReport.Fields("SUB_ASFAL_2").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL2)
            If rsPROTKAL2.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf2_Header").Visible = False

        End With
        With C1BriveliaReport.Fields("SUB_ASFAL_3").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL3)
            If rsPROTKAL3.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf3_Header").Visible = False


        End With
        With C1BriveliaReport.Fields("SUB_ASFAL_4").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL4)
            If rsPROTKAL4.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf4_Header").Visible = False


        End With
        With C1BriveliaReport.Fields("SUB_ASFAL_5").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL5)
            If rsPROTKAL5.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf5_Header").Visible = False


        End With

        '240613
        With C1BriveliaReport.Fields("SUB_ASFAL_APWL_DED_1").Subreport
            ' Same binding and hide-when-empty rule for the APWL_DED sub-reports, using section
            ' names of the form SectAsfnApwlDed_Header.
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_APWL_DED_1)
            If rsPROTKAL_APWL_DED_1.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf1ApwlDed_Header").Visible = False
        End With

        With C1BriveliaReport.Fields("SUB_ASFAL_APWL_DED_2").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_APWL_DED_2)
            If rsPROTKAL_APWL_DED_2.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf2ApwlDed_Header").Visible = False
        End With

        With C1BriveliaReport.Fields("SUB_ASFAL_APWL_DED_3").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_APWL_DED_3)
            If rsPROTKAL_APWL_DED_3.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf3ApwlDed_Header").Visible = False
        End With

        With C1BriveliaReport.Fields("SUB_ASFAL_APWL_DED_4").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_APWL_DED_4)
            If rsPROTKAL_APWL_DED_4.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf4ApwlDed_Header").Visible = False
        End With

        With C1BriveliaReport.Fields("SUB_ASFAL_APWL_DED_5").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_APWL_DED_5)
            If rsPROTKAL_APWL_DED_5.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf5ApwlDed_Header").Visible = False
        End With
        ' Same rule for the MOA_DED sub-reports, using section names of the form
        ' SectAsfnMOADed_Header.
        With C1BriveliaReport.Fields("SUB_ASFAL_MOA_DED_1").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_MOA_DED_1)
            If rsPROTKAL_MOA_DED_1.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf1MOADed_Header").Visible = False


        End With
        With C1BriveliaReport.Fields("SUB_ASFAL_MOA_DED_2").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_MOA_DED_2)
            If rsPROTKAL_MOA_DED_2.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf2MOADed_Header").Visible = False


        End With
        With C1BriveliaReport.Fields("SUB_ASFAL_MOA_DED_3").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_MOA_DED_3)
            If rsPROTKAL_MOA_DED_3.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf3MOADed_Header").Visible = False


        End With
        With C1BriveliaReport.Fields("SUB_ASFAL_MOA_DED_4").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_MOA_DED_4)
            If rsPROTKAL_MOA_DED_4.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf4MOADed_Header").Visible = False


        End With
        With C1BriveliaReport.Fields("SUB_ASFAL_MOA_DED_5").Subreport
            .DataSource.ConnectionString = connSERVER.ConnectionString
            .DataSource.Recordset = New ADOReportSource(rsPROTKAL_MOA_DED_5)
            If rsPROTKAL_MOA_DED_5.RecordCount = 0 Then C1BriveliaReport.Sections("SectAsf5MOADed_Header").Visible = False


        End With

        'kryvei ta perithoria triton asfalizomenwn
        C1BriveliaReport.Sections("SectPer9_Header").Visible = False
        C1BriveliaReport.Sections("SectPer10_Header").Visible = False
        C1BriveliaReport.Sections("SectPer11_Header").Visible = False
        C1BriveliaReport.Sections("SectPer12_Header").Visible = False
        C1BriveliaReport.Sections("SectPer13_Header").Visible = False
        C1BriveliaReport.Sections("SectPer14_Header").Visible = False
        C1BriveliaReport.Sections("SectPer15_Header").Visible = False
        C1BriveliaReport.Sections("SectPer16_Header").Visible = False
        C1BriveliaReport.Sections("SectPer17_Header").Visible = False
        C1BriveliaReport.Sections("SectPer18_Header").Visible = False

        C1BriveliaReport.Sections("SectPer20_Header").Visible = False
        C1BriveliaReport.Sections("SectPer21_Header").Visible = False
        C1BriveliaReport.Sections("SectPer22_Header").Visible = False
        C1BriveliaReport.Sections("SectPer23_Header").Visible = False
        C1BriveliaReport.Sections("SectPer24_Header").Visible = False
        C1BriveliaReport.Sections("SectPer102_Header").Visible = False
        C1BriveliaReport.Sections("SectPer107_Header").Visible = False
        C1BriveliaReport.Sections("SectPer108_Header").Visible = False

        ' The SectPer headers above are all hidden first, and then only the ones named in
        ' vw_PRINT_SECTIONS are shown again. The order matters: hiding after this loop would undo
        ' it. DISTINCT makes sure each listed name is processed once.
        Dim rs_a As New ADODB.Recordset
        Dim a1 As String
        Dim i As Short
        With rs_a
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT DISTINCT PLAN_SECTION FROM vw_PRINT_SECTIONS ")
        End With

        ' For each listed name, every section is checked. A section becomes visible when its name
        ' matches the listed value, ignoring case. A listed name that matches no section changes
        ' nothing. No rows leaves all the SectPer headers hidden.
        Do While rs_a.EOF = False
            For i = 0 To C1BriveliaReport.Sections.Count - 1
                a1 = CStr(UCase(rs_a.Fields("PLAN_SECTION").Value))
                ' The lookup uses the value from the database, while the match test uses
                ' upper-cased text. This relies on the section collection finding the name even
                ' when the case differs.
                If UCase(C1BriveliaReport.Sections(i).Name) = UCase(rs_a.Fields("PLAN_SECTION").Value) Then C1BriveliaReport.Sections.Item(rs_a.Fields("PLAN_SECTION").Value).Visible = True

            Next
            rs_a.MoveNext()
        Loop
        ' This recordset is local and read-only forward-only, so it is closed here and not in
        ' Form_Closed.
        rs_a.Close()
        rs_a = Nothing

        ' All picture paths are built from the executable folder. If any assignment throws, for
        ' example on a missing file, the remaining assignments in this block are skipped. The
        ' error is swallowed and the report is still produced.
        Try
            C1BriveliaReport.Fields("Logo1").Picture = My_License_Dir & "logo_cd.bmp"
            C1BriveliaReport.Fields("picDIEYTH").Picture = My_License_Dir & "dieythinsi.jpg"
            C1BriveliaReport.Fields("picEKSOF").Picture = My_License_Dir & "skitsakia_logo.jpg"

            C1BriveliaReport.Fields("picASFPROG9").Picture = My_License_Dir & "ne.jpg"
            C1BriveliaReport.Fields("picASFPROG10").Picture = My_License_Dir & "xe.jpg"
            C1BriveliaReport.Fields("picASFPROG11").Picture = My_License_Dir & "Pros10000.jpg"
            C1BriveliaReport.Fields("picASFPROG12").Picture = My_License_Dir & "Pros20000.jpg"
            C1BriveliaReport.Fields("picASFPROG13").Picture = My_License_Dir & "Pros30000.jpg"
            C1BriveliaReport.Fields("picASFPROG14").Picture = My_License_Dir & "Pros50000.jpg"
            C1BriveliaReport.Fields("picASFPROG15").Picture = My_License_Dir & "Pros100000.jpg"
            C1BriveliaReport.Fields("picASFPROG16").Picture = My_License_Dir & "apwlzwh.jpg"
            C1BriveliaReport.Fields("picASFPROG17").Picture = My_License_Dir & "apwleis.jpg"
            C1BriveliaReport.Fields("picASFPROG18").Picture = My_License_Dir & "efkatasth.jpg"
            C1BriveliaReport.Fields("picASFPROG20").Picture = My_License_Dir & "efkatmoa.jpg"
            C1BriveliaReport.Fields("picASFPROG21").Picture = My_License_Dir & "perkatmoa.jpg"
            C1BriveliaReport.Fields("picASFPROG22").Picture = My_License_Dir & "SeriousBEST.jpg"
            C1BriveliaReport.Fields("picASFPROG23").Picture = My_License_Dir & "SeriousVIP.jpg"
            C1BriveliaReport.Fields("picASFPROG24").Picture = My_License_Dir & "medplus.jpg"
            C1BriveliaReport.Fields("picASFPROG102").Picture = My_License_Dir & "pinakas_clinic_basic.jpg"
            C1BriveliaReport.Fields("picASFPROG107").Picture = My_License_Dir & "pinakas_prime_best.jpg"
            C1BriveliaReport.Fields("picASFPROG108").Picture = My_License_Dir & "pinakas_prime_vip.jpg"


        Catch ex As Exception

        End Try

        ' Reading Document is the step that renders the report with the bound data. A failure
        ' returns False and leaves the viewer empty, because its document was cleared earlier.
        Try
            C1crviewer.Document = C1BriveliaReport.Document

        Catch ex As Exception
            Prepare_Report = False
            Exit Function
        End Try


        Prepare_Report = True
    End Function
    ''' <summary>
    ''' Applies the Office 2007 blue style to the toolbar. It then copies that toolbar's resulting
    ''' background and style to the frame and both labels so they match, and gives the frame a fixed
    ''' foreground color.
    ''' </summary>
    Private Sub LoadVisualEffect()

        Dim Bk1 As Color

        C1ToolBar2.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Bk1 = Color.FromArgb(215, 107, 36)
        frmEKTYP1.ForeColor = Bk1
        frmEKTYP1.BackColor = C1ToolBar2.BackColor


        C1Label2.VisualStyle = C1ToolBar2.VisualStyle
        C1Label1.VisualStyle = C1ToolBar2.VisualStyle
    End Sub

End Class
