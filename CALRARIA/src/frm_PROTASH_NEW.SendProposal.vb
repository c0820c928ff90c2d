' Handles the proposal form's Send command: it checks the required fields and asks for
' confirmation if the proposal was already sent. It then saves the proposal, writes a .CAR file
' and, when cfg_SEND_HTM is set, a .PDF report into My_License_Dir, deletes both files again, and
' adds one to the PROT_SEND counter in PROTMAS. Both database steps use one ADODB recordset on
' connPROTAS, reopened for the second query after the first one is closed. Exit only closes the
' form.
Imports System.text.RegularExpressions
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports ADODB
Imports CALRARIA.PROT_COMMON
Imports CALRARIA.PROT_SQL
Imports CALRARIA.PROT_ARXEIA_FUNCTIONS

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdEXIT.Click
        Me.Close()
    End Sub
    Private Sub cmdSEND_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSEND.Click
        Dim my_txt_PROT_CODE As String
        Dim mysqlRecordSet As New Recordset
        Dim myResponse As DialogResult
        ' Each empty field only sets lblStatus and does not stop the send, so when several are
        ' empty the last failing check's message is the one shown.
        lblStatus.Text = ""
        If txt_PEL_EPON.MyText.Trim = "" Then
            lblStatus.Text = "Παρακαλώ εισάγεται Επωνυμία Πελάτη"
        End If
        If txt_CAR_ASF_ARITH_KYKL.MyText.Trim = "" Then
            lblStatus.Text = "Παρακαλώ εισάγεται Αριθμό Κυκλοφορίας Οχήματος"
        End If
        If txt_CAR_ASF_MARKA.MyText.Trim = "" Then
            lblStatus.Text = "Παρακαλώ εισάγεται Μάρκα Οχήματος"
        End If
        cmb_CAR_ASF_BM_BATH.Focus()
        With mysqlRecordSet
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' The two label values go through CDec before being joined into the SQL, so a
            ' non-numeric label raises an error here.
            .Open("SELECT TOP 1 PROT_SEND" & _
                  " FROM PROTMAS " & _
                  "            WHERE  PROSF_ID = " & CDec(Me.lblPROSFID.Text) & _
                  " AND    PROT_ID  = " & CDec(Me.lblPROTID.Text) & _
                  " ")
            ' With no matching row, the send goes ahead as if it were the first.
            If (.EOF) Then
                .Close()
            Else
                ' PROT_SEND holds the number of earlier sends, and any positive count needs a Yes
                ' to continue.
                If .Fields("PROT_SEND").Value > 0 Then
                    myResponse = MessageBox.Show("Η Πρόταση με αυτόν τον Αριθμό έχει αποσταλεί ήδη " & .Fields("PROT_SEND").Value & " Φορές !" & vbCrLf & _
                                                 "Θέλετε να Προχωρήσετε με νέα Αποστολή;", "ΑΠΟΣΤΟΛΗ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If myResponse = Windows.Forms.DialogResult.No Then
                        .Close()
                        Exit Sub
                    End If
                End If
                .Close()
            End If
        End With
        myResponse = MessageBox.Show("Πριν γίνει Αποστολή της Πρότασης θα προηγηθεί η Αποθήκευση της!" & vbCrLf & _
                                     "Θέλετε να Προχωρήσετε με την Αποστολή;", "ΑΠΟΣΤΟΛΗ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If myResponse = Windows.Forms.DialogResult.No Then Exit Sub

        ' The save runs before the files are built from the proposal.
        Call cmdSAVE_Click(sender, e)

        ' Everything that follows is skipped unless ProceedWithEmail is true.
        If Not ProceedWithEmail Then Exit Sub

        my_txt_PROT_CODE = lblPROTID.Text.Trim
        ' Only the last four characters of PROT_ID are kept: for 123456, Mid starts at position
        ' 6-3=3 and returns "3456". Shorter ids go through STRZERO to width four.
        If Len(my_txt_PROT_CODE) > 4 Then
            my_txt_PROT_CODE = Mid(my_txt_PROT_CODE, Len(my_txt_PROT_CODE) - 3, 4)
        Else
            my_txt_PROT_CODE = STRZERO(CLng(my_txt_PROT_CODE), 4, "")
        End If
        ' The file name is the agency code from LicParameters.ASFCODE, formatted to width eight,
        ' followed by the four-character proposal part.
        my_txt_PROT_CODE = STRZERO(CLng(LicParameters.ASFCODE), 8, "") & my_txt_PROT_CODE
        Call create_ascii_file(My_License_Dir & my_txt_PROT_CODE & ".CAR")
        If cfg_SEND_HTM Then
            Call create_report_file(My_License_Dir & my_txt_PROT_CODE & ".PDF")
        End If
        ' Dir returns the matching file name only if the file exists, compared case-insensitively.
        ' The attribute is reset to normal first because Kill fails on a read-only file.
        If UCase(Trim(Dir(My_License_Dir & my_txt_PROT_CODE & ".PDF", FileAttribute.Normal))) = UCase(my_txt_PROT_CODE & ".PDF") Then
            SetAttr(My_License_Dir & my_txt_PROT_CODE & ".PDF", vbNormal)
            Kill(My_License_Dir & my_txt_PROT_CODE & ".PDF")
        End If
        If UCase(Trim(Dir(My_License_Dir & my_txt_PROT_CODE & ".CAR", FileAttribute.Normal))) = UCase(my_txt_PROT_CODE & ".CAR") Then
            SetAttr(My_License_Dir & my_txt_PROT_CODE & ".CAR", vbNormal)
            Kill(My_License_Dir & my_txt_PROT_CODE & ".CAR")
        End If

        With mysqlRecordSet
            ' The recordset is reopened with all columns so the counter can be updated in place.
            .Open("SELECT TOP 1 *" & _
                  "         FROM PROTMAS " & _
                  "            WHERE  PROSF_ID = " & CDec(Me.lblPROSFID.Text) & _
                  " AND    PROT_ID  = " & CDec(Me.lblPROTID.Text) & _
                  " ")
            If (.EOF) Then
                .Close()
            Else
                .Fields("PROT_SEND").Value = .Fields("PROT_SEND").Value + 1
                Try
                    .Update()
                    .Close()
                Catch ex As Exception
                    ' Output mode overwrites any earlier PROTNET.ERR, so only the latest failure
                    ' is kept, and file number 1 is fixed.
                    FileOpen(1, My_License_Dir & "PROTNET.ERR", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                    Write(1, _
                        "SOURCE:    " & ex.Source & vbCrLf & _
                        "STACK:     " & ex.StackTrace & vbCrLf & _
                        "MESSAGE:   " & ex.Message & vbCrLf & _
                        "DATE-TIME: " & Date.Now.ToString)
                    FileClose(1)
                    ' CancelUpdate discards the pending increment before the recordset is closed.
                    .CancelUpdate()
                    .Close()
                End Try
            End If
        End With

    End Sub
End Class
