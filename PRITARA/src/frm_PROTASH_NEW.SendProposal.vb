' Handles the proposal form's exit and send buttons. Sending first reads PROTMAS to see how often
' the proposal keyed by the PROSF_ID and PROT_ID labels was already sent, and asks before a
' repeat. It then saves the form through cmdSAVE_Click and goes on only when ProceedWithEmail is
' true. Next it builds a .CAR file, plus a .PDF when cfg_SEND_HTM is set, in My_License_Dir under
' a name made from the license code and proposal number. Finally it deletes both files and adds
' one to PROT_SEND in the same row.
#Region "Imports"

Imports System
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Convert
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.Win.C1Command
Imports C1.Win.C1Preview
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB

Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared

#End Region

Partial Public Class frm_PROTASH_NEW

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdEXIT.Click
        Me.Close()
    End Sub

    Private Sub cmdSEND_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSEND.Click
        Dim ascii_file As String
        Dim dlgres As System.Windows.Forms.DialogResult
        Dim register_rs As New ADODB.Recordset

        ' These checks only set the status text and never leave the sub, so sending goes on
        ' regardless. When several fields are empty, each failed check overwrites the label and
        ' the marca message is the one left showing.
        Me.lblStatus.Text = ""
        '---------------------------------------------
        If Me.txt_PEL_EPON.MyText.Trim = "" Then
            Me.lblStatus.Text = "Παρακαλώ εισάγετε Επωνυμία Πελάτη"
        End If
        If Me.txt_CAR_ASF_ARITH_KYKL.MyText.Trim = "" Then
            Me.lblStatus.Text = "Παρακαλώ εισάγετε Αριθμό Κυκλοφορίας Οχήματος"
        End If
        If Me.txt_CAR_ASF_MARKA.MyText.Trim = "" Then
            Me.lblStatus.Text = "Παρακαλώ εισάγετε Μάρκα Οχήματος"
        End If
        Me.cmb_CAR_ASF_BM_BATH.Focus()

        '-------------------------------------------------------------------------------------

        'Διαβασμα Απο Πίνακα PROTMAS όπου πεδίο PROT_SEND
        'αν PROT_SEND > 0 τοτε εμφανίζεται μήνυμα ΠΡΟΤΑΣΗ ΗΔΗ ΑΠΟΣΤΑΛΗ
        'αν ΟΧΙ τότε εμφανίζεται μήνυμα αποστολής κτλ
        '--------------------------------------------------------------------------------------

        With register_rs
            ' A client-side keyset cursor with optimistic locking lets the same recordset object
            ' be reopened further down to edit PROT_SEND and call Update.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' The key values come from the form labels through CDec, so a label that is not
            ' numeric throws here before any prompt appears.
            .Open("SELECT TOP 1 PROT_SEND " & _
                   "FROM PROTMAS " & _
                   "WHERE  PROSF_ID = " & CDec(Me.lblPROSFID.Text) & " " & _
                   "AND    PROT_ID  = " & CDec(Me.lblPROTID.Text) & " " & _
                   " ")
            If .EOF Then
                .Close()
            Else
                ' A PROT_SEND of 2, for example, produces a prompt saying the proposal was sent 2
                ' times, and the user must confirm a further send.
                If .Fields("PROT_SEND").Value > 0 Then
                    dlgres = MessageBox.Show("Η Πρόταση με αυτόν τον Αριθμό έχει αποσταλεί ήδη " & .Fields("PROT_SEND").Value & " Φορές !" & vbCrLf & "Θέλετε να Προχωρήσετε με νέα Αποστολή;", "ΑΠΟΣΤΟΛΗ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If dlgres = Windows.Forms.DialogResult.No Then
                        .Close()
                        Exit Sub

                    End If  'If dlgres = Windows.Forms.DialogResult.No Then
                End If ' If .Fields("PROT_SEND").Value > 0 Then
                ' The recordset must be closed here, because the same object is opened again after
                ' the files are handled.
                .Close()
            End If ' If .EOF Then
        End With ' With register_rs

        'Προτάσεις

        dlgres = MessageBox.Show("Πριν γίνει Αποστολή της Πρότασης θα προηγηθεί η Αποθήκευση της!" & vbCrLf & "Θέλετε να Προχωρήσετε με την Αποστολή;", "ΑΠΟΣΤΟΛΗ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dlgres = Windows.Forms.DialogResult.No Then
            Exit Sub

        End If 'If dlgres = Windows.Forms.DialogResult.No Then
        ' The save always runs before any file is built, so the files reflect the stored data.
        cmdSAVE_Click(sender, e)
        ' ProceedWithEmail is read right after the save, and False ends the send with PROT_SEND
        ' unchanged.
        If ProceedWithEmail = False Then Exit Sub

        ascii_file = lblPROTID.Text.Trim
        ' Only the last four characters of the proposal number are kept. For "123456", Mid starts
        ' at 6 − 3 = 3 and returns "3456". Shorter numbers go through STRZERO with width 4.
        If Len(ascii_file) > 4 Then
            ascii_file = Mid(ascii_file, Len(ascii_file) - 3, 4)
        Else
            ascii_file = STRZERO(CLng(ascii_file), 4, "")
        End If
        ' The license ASFCODE is put through STRZERO with width 8 and prefixed, so the base name
        ' is that code followed by the four proposal characters.
        ascii_file = STRZERO(CLng(LicParameters.ASFCODE), 8, "") & ascii_file

        '----------------------------
        create_ascii_file(My_License_Dir & ascii_file & ".CAR")
        If cfg_SEND_HTM Then
            create_report_file(My_License_Dir & ascii_file & ".PDF")
        End If
        ' Dir returns the bare file name only when the file exists, so the case-insensitive match
        ' tests for its presence before deleting.
        If UCase(Trim(Dir(My_License_Dir & ascii_file & ".PDF", FileAttribute.Normal))) = UCase(ascii_file & ".PDF") Then
            ' The attributes are reset to Normal first so that Kill can remove a file marked
            ' read-only.
            SetAttr(My_License_Dir & ascii_file & ".PDF", FileAttribute.Normal)
            Kill(My_License_Dir & ascii_file & ".PDF")

        End If 'If UCase(Trim(Dir(My_License_Dir & ascii_file & ".PDF", FileAttribute.Normal))) = UCase(ascii_file & ".PDF") Then
        If UCase(Trim(Dir(My_License_Dir & ascii_file & ".CAR", FileAttribute.Normal))) = UCase(ascii_file & ".CAR") Then
            SetAttr(My_License_Dir & ascii_file & ".CAR", FileAttribute.Normal)
            Kill(My_License_Dir & ascii_file & ".CAR")

        End If ' If UCase(Trim(Dir(My_License_Dir & ascii_file & ".CAR", FileAttribute.Normal))) = UCase(ascii_file & ".CAR") Then

        'here we increase the PROT_SEND fields
        With register_rs
            ' The same row is reopened with all columns so that PROT_SEND can be edited and
            ' written back. If the row is missing, the sub exits without counting the send.
            .Open("SELECT TOP 1 * " & _
                   "FROM PROTMAS " & _
                   "WHERE  PROSF_ID = " & CDec(Me.lblPROSFID.Text) & " " & _
                   "AND    PROT_ID  = " & CDec(Me.lblPROTID.Text) & " " & _
                   " ")
            If .EOF Then
                .Close()
                Exit Sub
            End If ' If .EOF Then
            .Fields("PROT_SEND").Value = .Fields("PROT_SEND").Value + 1
            Try
                .Update()
                .Close()
            Catch ex As Exception
                ' Output mode truncates PROTNET.ERR, so only the latest update failure is kept,
                ' and Write puts each string in quotes.
                FileOpen(1, My_License_Dir & "PROTNET.ERR", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                Write(1, _
                        "SOURCE:    " & ex.Source & vbCrLf & _
                        "STACK:     " & ex.StackTrace & vbCrLf & _
                        "MESSAGE:   " & ex.Message & vbCrLf & _
                        "DATE-TIME: " & Date.Now.ToString)
                FileClose(1)
                ' CancelUpdate drops the pending increment so that the recordset can be closed
                ' after the failed Update.
                .CancelUpdate()
                .Close()
            End Try '    Try
        End With 'With register_rs

    End Sub


End Class
