' Clears and then resets the charge row coded 19 in the charges list, and gives the form's
' controls a shared look. LoadVisualEffect applies the ArrangedVS style to the tab, toolbar,
' command holder and three buttons, puts the CL fore colour on frames and labels, and copies the
' tab area's back colour onto the form and its frames. FixEpiOriwnYdrog finds the first row coded
' 19 and clears it. It then reads the year-month of the start date and, under the yearly or
' six-month option, writes a matching amount and ticks the row. Any other month, or no option
' chosen, leaves the row cleared.
Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    Private Structure DUPLICATE_KALYPSEIS

        Dim Kal_Key As Short
        Dim Kal_Position As Short
        Dim Kal_Count As Short
        Dim Kal_Checked As Boolean

    End Structure

    ''' <summary>
    ''' Holds one cover entry: a numeric code plus text fields for its description, price, capital
    ''' and related values, and a tag.
    ''' </summary>
    Structure Kal_Rec

        Dim Kal_Code As Short
        Dim Kal_Perigr As String
        Dim Kal_Timol As String
        Dim Kal_Kefal As String
        Dim Kal_Apal As String
        Dim Kal_Asf As String
        Dim Kal_Ekpt As String
        Dim Kal_Epiv As String
        Dim Kal_Kath As String
        Dim Kal_Paket As String
        Dim Kal_Tag As String

    End Structure

    ''' <summary>
    ''' Only sets style and colours, so it needs the controls to exist already; calling it again
    ''' just reapplies the same values.
    ''' </summary>
    Sub LoadVisualEffect()

        '*********** MASTER TAB **************
        Me.tabMASTER.VisualStyle = ArrangedVS
        '*********** FENMEDORStandardToolBar **************
        Me.FENMEDORStandardToolBar.VisualStyle = ArrangedVS
        '*********** C1CommandHolder **************
        Me.C1CommandHolder.VisualStyle = ArrangedVS
        '******************** ΚΟΥΜΠΙΑ ***************************************
        Me.cmdArrangeKalypseis.VisualStyle = ArrangedVS
        Me.cmdASFKEF.VisualStyle = ArrangedVS
        Me.cmdAnalytika.VisualStyle = ArrangedVS
        '**************** ΟΠΤΙΚΟ ΘΕΜΑ FORMS *************************
        Me.C1CommandDock.ForeColor = CL
        Me.frmDIARKEIA.ForeColor = CL
        Me.frmKALYPSEIS.ForeColor = CL
        Me.frmSTOIXEIAOXHM.ForeColor = CL
        Me.frm_EKPTOS.ForeColor = CL
        Me.frm_EPIVAR.ForeColor = CL
        Me.frm_ANAL.ForeColor = CL
        Me.lblPLHTH_KALYPS.ForeColor = CL
        Me.lbl_CAR_ASF_PLHTH_KALYPS.ForeColor = CL
        Me.lblKATHARA.ForeColor = CL
        Me.lbl_CAR_ASF_OXHM_KATHARA.ForeColor = CL
        Me.lblOLIKA.ForeColor = CL
        Me.lbl_CAR_ASF_OXHM_OLIKA.ForeColor = CL
        Me.chk_CAR_ASF_PAKET.ForeColor = CL
        Me.lblASF_KEFAL.ForeColor = CL
        Me.lblARITHPROSF.ForeColor = CL
        Me.lblHmeromhnia.ForeColor = CL
        '**************** ΧΡΩΜΑ ΚΑΤΑΣΤΗΜΑΤΟΣ *********************
        Me.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.C1CommandDock.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmDIARKEIA.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmKALYPSEIS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmSTOIXEIAOXHM.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frm_EKPTOS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frm_EPIVAR.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frm_ANAL.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.lblPLHTH_KALYPS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.lblKATHARA.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.lblOLIKA.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.chk_CAR_ASF_PAKET.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.lblASF_KEFAL.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.lblARITHPROSF.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.lblHmeromhnia.BackColor = Me.tabMASTER.TabAreaBackColor

    End Sub
#Region "ΔΙΟΡΘΩΣΗ ΕΠΙΒΑΡΥΝΣΗ ΕΚΚΑΘΑΡΙΣΗ ΑΡΧΕΙΩΝ ΥΔΡΟΓΟΝΟΥ"
    '*********************************************************************************
    'ΔΙΟΡΘΩΣΗ ΕΠΙΒΑΡΥΝΣΗ ΕΚΚΑΘΑΡΙΣΗ ΑΡΧΕΙΩΝ ΥΔΡΟΓΟΝΟΥ ΓΙΑ ΒΟΗΘΗΤΙΚΟΥΣ ΥΔΡΟΓΟΝΟΥΣ
    'ΚΑΛΥΠΤΕΙ ΠΕΡΙΠΤΩΣΗ ΟΠΟΥ ΕΙΣΑΓΕΤΑΙ ΤΟ ΥΔΡΟΓΟΝΙΚΟ ΜΕΣΩ ΕΠΙΒΑΡΥΝΣΕΩΝ ΜΟΝΟΣ ΤΟΥ
    '*********************************************************************************
    Private Sub FixEpiOriwnYdrog()
        ' The row index is a Short, so the loop assumes the list stays within Short's range.
        Dim ir As Short
        Dim codEpi As Decimal
        codEpi = 0
        For ir = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            ' Column 0 is converted to Decimal before comparing with 19, so a non-numeric code in
            ' any row scanned before the match raises a cast error.
            If CType(lvw_CAR_ASF_EPIVAR.Items(ir).SubItems(0).Text, Decimal) = 19 Then
                ' The row is cleared first: unticked, with zero written to columns 2 and 3. Every
                ' Exit For below the reset therefore leaves it in this cleared state.
                lvw_CAR_ASF_EPIVAR.Items(ir).Checked = False
                lvw_CAR_ASF_EPIVAR.Items(ir).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                lvw_CAR_ASF_EPIVAR.Items(ir).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
                ' Yearly option: the first six characters of the converted start date form a
                ' year-month key. For example, a start in January 2009 gives "200901", so codEpi
                ' becomes 7. Keys run from 200812 (6) to 200906 (12).
                If (rdb_CAR_ASF_ETHS.Checked) Then
                    Select Case Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
                        Case "200812" 'ΔΕΚΕΜΒΡΙΟΣ 2008
                            codEpi = 6
                        Case "200901" 'ΙΑΝΟΥΑΡΙΟΣ 2009
                            codEpi = 7
                        Case "200902" 'ΦΕΒΡΟΥΑΡΙΟΣ 2009
                            codEpi = 8
                        Case "200903" 'ΜΑΡΤΙΟΣ 2009
                            codEpi = 9
                        Case "200904"  'ΑΠΡΙΛΙΟΣ 2009
                            codEpi = 10
                        Case "200905"  'ΜΑΙΟΣ 2009
                            codEpi = 11
                        Case "200906"  'ΙΟΥΝΙΟΣ 2009
                            codEpi = 12
                        Case Else
                            codEpi = 0
                            Exit For
                    End Select
                ElseIf (rdb_CAR_ASF_EKSAM.Checked) Then
                    Select Case Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
                        Case "200901" 'ΙΑΝΟΥΑΡΙΟΣ 2009
                            codEpi = 1
                        Case "200902" 'ΦΕΒΡΟΥΑΡΙΟΣ 2009
                            codEpi = 2
                        Case "200903" 'ΜΑΡΤΙΟΣ 2009
                            codEpi = 3
                        Case "200904"  'ΑΠΡΙΛΙΟΣ 2009
                            codEpi = 4
                        Case "200905"  'ΜΑΙΟΣ 2009
                            codEpi = 5
                        Case "200906"  'ΙΟΥΝΙΟΣ 2009
                            codEpi = 6
                        Case Else
                            codEpi = 0
                            Exit For
                    End Select
                Else
                    codEpi = 0
                    Exit For
                End If
                ' Only reached when a month matched. The row is ticked and codEpi is written to
                ' column 2, while column 3 stays zero.
                lvw_CAR_ASF_EPIVAR.Items(ir).Checked = True
                lvw_CAR_ASF_EPIVAR.Items(ir).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(codEpi, 2, 7, 1)
                lvw_CAR_ASF_EPIVAR.Items(ir).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
                ' Leaves after the first row coded 19, so any later row with the same code is not
                ' touched.
                Exit For
            End If
        Next
    End Sub
#End Region
End Class
