' Loads the customer's vehicle rows from an ADO recordset into a DataSet table named PELCIFB and
' binds that table to a flex grid. It then sets each column's caption, input mask and width, and
' fills a readable colour column by looking up each row's colour code. Insert and Delete, from the
' buttons or the matching keys, add or remove grid rows. Edits to column 1 are checked and
' rewritten by ValidateEdit.
Imports System.Windows.Forms
Imports System.Drawing
Imports ADODB
Imports System.Data.OleDb

Partial Public Class frm_PELCIF_NEW
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Pairs a numeric colour code with its description; display_oxim matches row codes against the
    ''' XromaCode and XromaPerig fields of CarXroma entries.
    ''' </summary>
    Public Structure XromaData
        Public XromaCode As Short
        Public XromaPerig As String
    End Structure

    Private Sub display_oxim()
        ' Clearing both the rows and the tables lets Fill rebuild PELCIFB from scratch, so a
        ' reload neither appends duplicate rows nor keeps an old schema.
        PelDataSet.Clear()
        PelDataSet.Tables.Clear()
        ' This OleDbDataAdapter.Fill overload reads an ADODB Recordset, so the ADO data reaches a
        ' DataTable the grid can bind to.
        PelDataAdapter.Fill(PelDataSet, rsPELCIFBDisplay, "PELCIFB")

        Me.C1OximGrid.DataSource = PelDataSet.Tables("PELCIFB")

        C1OximGrid.Cols("PEL_ARITH_KYKL").Caption = "Αρ.Κυκλοφ."
        C1OximGrid.Cols("PEL_ARITH_KYKL").EditMask = "CCCCCCCCCCCC"
        C1OximGrid.Cols("PEL_ARITH_KYKL").Width = 140

        C1OximGrid.Cols("PEL_KYB").Caption = "Κυβικά"
        C1OximGrid.Cols("PEL_KYB").EditMask = "#####"
        C1OximGrid.Cols("PEL_KYB").Width = 45

        C1OximGrid.Cols("PEL_IPPOI").Caption = "Φορ.Ίπποι"
        C1OximGrid.Cols("PEL_IPPOI").EditMask = "#####"
        C1OximGrid.Cols("PEL_IPPOI").Width = 55

        C1OximGrid.Cols("PEL_THESEIS").Caption = "Θέσεις"
        C1OximGrid.Cols("PEL_THESEIS").EditMask = "###"
        C1OximGrid.Cols("PEL_THESEIS").Width = 40

        C1OximGrid.Cols("PEL_MARKA").Caption = "Μάρκα"
        C1OximGrid.Cols("PEL_MARKA").EditMask = "CCCCCCCCCCCCCCCCCC"

        C1OximGrid.Cols("PEL_MODEL").Caption = "Μοντέλο"
        C1OximGrid.Cols("PEL_MODEL").EditMask = "CCCCCCCCCCCCCCCCCC"

        C1OximGrid.Cols("XROMA_LIT").Caption = "Χρώμα"

        ' The raw code stays in the table for the colour lookup but is hidden from the user.
        C1OximGrid.Cols("PEL_XROMA").Visible = False
        C1OximGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        C1OximGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None

        ' ComboList turns the colour cell into a drop-down of the XromaEpilog choices.
        C1OximGrid.Cols("XROMA_LIT").ComboList = XromaEpilog

        Dim row_counter As Integer
        Dim j As Short
        ' Example: a row whose PEL_XROMA is "5" matches the entry with XromaCode 5. Exit For keeps
        ' the first match. A row with no match keeps its XROMA_LIT as loaded.
        For row_counter = 0 To PelDataSet.Tables("PELCIFB").Rows.Count - 1
            With PelDataSet.Tables("PELCIFB")
                For j = 0 To UBound(CarXroma)
                    If CDec(Trim(CStr(.Rows(row_counter).Item("PEL_XROMA")))) = CarXroma(j).XromaCode Then
                        .Rows(row_counter).Item("XROMA_LIT") = STRZERO(Convert.ToInt64(CDec(.Rows(row_counter).Item("PEL_XROMA"))), 3, "") & "." & CarXroma(j).XromaPerig
                        Exit For
                    End If
                Next
            End With
        Next
    End Sub

    Private Sub cmdTBLInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTBLInsert.Click

        C1OximGrid.Rows.Add()
        ' Selects the new last row so that the default values below go into it.
        C1OximGrid.Row = C1OximGrid.Rows.Count - 1

        If C1OximGrid.Row = -1 Then C1OximGrid.StartEditing(1, 1)
        C1OximGrid.StartEditing(C1OximGrid.Row, 1)
        C1OximGrid(C1OximGrid.Row, 1) = ""
        C1OximGrid(C1OximGrid.Row, 2) = 0
        C1OximGrid(C1OximGrid.Row, 3) = 0
        C1OximGrid(C1OximGrid.Row, 4) = 0
        C1OximGrid(C1OximGrid.Row, 5) = ""
        C1OximGrid(C1OximGrid.Row, 6) = ""
        ' New rows start with this literal colour text, and 0 in the other numeric columns.
        C1OximGrid(C1OximGrid.Row, 7) = "000.ΑΛΛΟ"
        C1OximGrid(C1OximGrid.Row, 8) = 0
    End Sub

    Private Sub cmdTBLDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTBLDelete.Click
        ' Uses Or, so both checks are evaluated. The grid's single remaining row is never removed.
        If PelDataSet.Tables.Count = 0 Or C1OximGrid.Rows.Count = 1 Then Exit Sub
        C1OximGrid.Rows.Remove(C1OximGrid.Row)
    End Sub

    Private Sub C1OximGrid_ValidateEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles C1OximGrid.ValidateEdit
        If e.Col = 1 Then
            ' A blank value in column 1 cancels the edit. The editor text is still passed to
            ' MAZEMA_STRING afterwards.
            If C1OximGrid.Editor.Text.Trim = "" Then e.Cancel = True
            C1OximGrid.Editor.Text = MAZEMA_STRING(C1OximGrid.Editor.Text)
        End If
    End Sub

    Private Sub C1OximGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1OximGrid.KeyDown

        If e.KeyCode = Keys.Insert Then
            cmdTBLInsert_Click(sender, e)
            ' Setting Handled stops the grid from also acting on the key itself.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            cmdTBLDelete_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Public Sub LoadVisualEffect()

        C1OximGrid.VisualStyle = ArrangedVS
        cmdTBLInsert.VisualStyle = ArrangedVS
        cmdTBLDelete.VisualStyle = ArrangedVS
        FENMEDORStandardToolBar.VisualStyle = ArrangedVS
        C1CommandHolder.VisualStyle = ArrangedVS
        ' d_sacolor is never assigned, so the labels get Color.Empty as their ForeColor.
        Dim d_sacolor As Color
        frmSXOLIA.ForeColor = d_sacolor
        lblOXHMATA.ForeColor = d_sacolor
        frmDetails.ForeColor = d_sacolor
        ' The form, the dock and the details frame all copy the toolbar's background so they match
        ' it.
        Me.BackColor = FENMEDORStandardToolBar.BackColor
        C1CommandDock.BackColor = FENMEDORStandardToolBar.BackColor
        frmDetails.BackColor = FENMEDORStandardToolBar.BackColor
    End Sub

End Class
