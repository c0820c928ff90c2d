Imports CALRARIA.CALVOVAN3_CLASS
''' <summary>
''' The car quick quote's entry. Show_Form copies the caller's connections and settings into the
''' module's fields before the form opens; calling it again replaces them for any window already open.
''' </summary>
Public Class SYSARIX_CLASS

    Public Sub Show_Form(ByRef connDB As ADODB.Connection, ByRef connPR As ADODB.Connection, ByVal frmParent As Form, ByVal ASFYSAE As Short, ByVal LicParams As LIC_PARAMS, Optional ByRef IsMdiChild As Boolean = False, Optional ByRef parClipboard As String = "", Optional ByVal UsrVisStyl As Integer = 0)
        Dim frm As New frm_SYNTOMH_NEW
        PROT_COMMON.My_ASFYSAE = ASFYSAE
        SYSARIX_MODULE.connSERVER = connDB
        SYSARIX_MODULE.connPROTAS = connPR
        SYSARIX_MODULE.SelectedVisualStyle = UsrVisStyl
        SYSARIX_MODULE.LicParameters = LicParams
        ' In MDI mode Show returns at once, so parClipboard is never written.
        If IsMdiChild Then
            SYSARIX_MODULE.ModalForm = False
            frm.MdiParent = frmParent
            frm.Show()
        Else
            SYSARIX_MODULE.ModalForm = True
            frm.ShowDialog()
            parClipboard = SYSARIX_MODULE.varClipboard
            SYSARIX_MODULE.varClipboard = ""
        End If
    End Sub
End Class
