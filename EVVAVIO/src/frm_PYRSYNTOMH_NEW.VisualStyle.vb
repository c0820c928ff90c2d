' Fills the customer fields from a PELCIF row, reads a package description from PYRPAKETAA,
' applies a shared visual style and colors to the form's controls, and declares two record
' structures. Both lookups open a short-lived ADO recordset on a module-level connection
' (connPROTAS or connSERVER), build their SQL by concatenation, and close it when a row is found.
' LoadVisualEffect copies tabMASTER's tab area color to the form and its frames.
Imports PROTASEIS_GENIKES_ROUTINES
Imports EVVAVIO.PROTASEIS_ROUTINES

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Trim, CDec and CStr turn the CIF text into a plain number before the query, so " 00123 "
    ''' queries PEL_CIF = 123, and empty or non-numeric text throws before any query runs.
    ''' </summary>
    Private Sub load_PEL_details()
        Dim rsADO As New ADODB.Recordset
        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PELCIF " & _
            "                              WHERE  PEL_CIF  = " & CStr(CDec(Trim(Me.txt_PEL_CIF.MyText))) & " ")

            ' With no matching row the recordset is closed and every textbox keeps its current
            ' text.
            If .EOF = True Then
                .Close()
            Else

                ' The CIF box is overwritten with the stored value, so after a match it shows 123
                ' rather than the typed " 00123 ".
                txt_PEL_CIF.MyText = rsADO.Fields("PEL_CIF").Value
                txt_PEL_EPON.MyText = rsADO.Fields("PEL_EPON").Value
                txt_PEL_ONOM.MyText = rsADO.Fields("PEL_ONOM").Value
                txt_PEL_ODOS.MyText = rsADO.Fields("PEL_ODOS").Value
                txt_PEL_ODARI.MyText = rsADO.Fields("PEL_ODARI").Value
                txt_PEL_POLIS.MyText = rsADO.Fields("PEL_POLIS").Value
                txt_PEL_PERIOX.MyText = rsADO.Fields("PEL_PERIOX").Value
                txt_PEL_TAXKO.MyText = rsADO.Fields("PEL_TAXKO").Value
                txt_PEL_AFM.MyText = rsADO.Fields("PEL_AFM").Value
                txt_PEL_ADT.MyText = rsADO.Fields("PEL_ADT").Value
                txt_PEL_DOY_ONOM.MyText = rsADO.Fields("PEL_DOY_ONOM").Value
                txt_PEL_THLEF.MyText = rsADO.Fields("PEL_THLEF").Value


                .Close()
                rsADO = Nothing
            End If
        End With
    End Sub
    ''' <summary>
    ''' Only when My_ASFYSAE equals 1163 are the discount and surcharge list views recolored through
    ''' LoadColors, and any exception is swallowed so the caller always continues.
    ''' </summary>
    Private Sub AytomEkptosEpivar(ByVal ControlName As String)
        Try
            If My_ASFYSAE = 1163 Then
                LoadColors(Me.lvw_PYR_ASF_EKPTOS)
                LoadColors(Me.lvw_PYR_ASF_EPIVAR)
            End If
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Buttons, toolbar, command holder and tab control take ArrangedVS, while frames, the checkbox
    ''' and labels take CL as their text color.
    ''' </summary>
    Public Sub LoadVisualEffect()

        Me.cmdArrangeKalypseis.VisualStyle = ArrangedVS
        Me.cmdSAVEPEL.VisualStyle = ArrangedVS
        Me.IRPStandardToolBar.VisualStyle = ArrangedVS
        Me.C1CommandHolder.VisualStyle = ArrangedVS
        Me.tabMASTER.VisualStyle = ArrangedVS

        Me.frmDIARKEIA.ForeColor = CL
        Me.frmKATSYMBAS.ForeColor = CL
        Me.frmDEMCOADDKAL.ForeColor = CL
        Me.frmKALYPSEIS.ForeColor = CL
        Me.frm_EKPTOS.ForeColor = CL
        Me.frm_EPIVAR.ForeColor = CL
        Me.frmSTOIXEIAODOY.ForeColor = CL
        Me.frmPELATHS.ForeColor = CL
        Me.frmSTOIXEIAASFAL.ForeColor = CL
        Me.frmSYNERGA.ForeColor = CL
        Me.chk_ASF_IDIOS.ForeColor = CL
        Me.lblKATH.ForeColor = CL
        Me.lblHmeromhnia.ForeColor = CL
        Me.lbl_PYR_ASF_OXHM_KATHARA.ForeColor = CL
        Me.lbl_PYR_ASF_OXHM_OLIKA.ForeColor = CL

        Me.frm_ANAL.ForeColor = CL

        ' The back colors are read after tabMASTER receives ArrangedVS above, so the form and
        ' frames take the tab area color of that style.
        Me.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmDIARKEIA.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmKATSYMBAS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmDEMCOADDKAL.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmKALYPSEIS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frm_EKPTOS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frm_EPIVAR.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmSTOIXEIAODOY.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmPELATHS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmSTOIXEIAASFAL.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmSYNERGA.BackColor = Me.tabMASTER.TabAreaBackColor

        Me.C1CommandDock.BackColor = Me.tabMASTER.TabAreaBackColor

    End Sub
    ''' <summary>
    ''' Returns True and puts PYRSPA_EKTYP_PERIG in PerBig for the first row matching both Klados
    ''' and inPAKET_CODE; otherwise PerBig becomes "" and the result is False.
    ''' </summary>
    Private Function get_paket_big_perigr(ByVal Klados As Short, ByVal inPAKET_CODE As Short, ByRef PerBig As String) As Boolean

        Dim rsADO As New ADODB.Recordset
        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PYRSPA_EKTYP_PERIG " & _
            "                FROM     PYRPAKETAA " & _
            "                              WHERE    PYRSPA_KLADOS = " & CStr(Klados) & "" & _
            "     AND      PYRSPA_PAKET  = " & CStr(inPAKET_CODE) & "     ")
            ' The client-side cursor lets ADO report a real RecordCount here, so zero reliably
            ' means no row.
            If .RecordCount = 0 Then
                PerBig = ""
                get_paket_big_perigr = False
            Else
                PerBig = rsADO.Fields("PYRSPA_EKTYP_PERIG").Value
                get_paket_big_perigr = True
            End If
            .Close()
            rsADO = Nothing
        End With
    End Function

    ''' <summary>
    ''' Only the code is numeric; description and the other two values are held as text.
    ''' </summary>
    Public Structure Bxor_Rec
        Public Bxor_Code As Short
        Public Bxor_Perigr As String
        Public Bxor_Syntel As String
        Public Bxor_Sqm As String
    End Structure

    ''' <summary>
    ''' Kal_Code is the only numeric field, and the other twelve are Strings, so any numeric content
    ''' must be converted by whoever reads them.
    ''' </summary>
    Public Structure Kal_Rec
        Public Kal_Code As Short
        Public Kal_Perigr As String
        Public Kal_Timol As String
        Public Kal_AddKefal As String
        Public Kal_Kefal As String
        Public Kal_Apal As String
        Public Kal_Asf As String
        Public Kal_Ekpt As String
        Public Kal_Epiv As String
        Public Kal_Kath As String
        Public Kal_Paket As String
        Public Kal_Os As String
        Public Kal_Tag As String
    End Structure
End Class
