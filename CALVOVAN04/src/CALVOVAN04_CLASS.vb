Imports ADODB
Imports CALRARIA.CALVOVAN3_CLASS
''' <summary>
''' The library's entry: copies the caller's connections into CALVOVAN04_MODULE and the insurer
''' into PROT_COMMON, and opens the boat quick quote (frm_SKAFSYNTOMH_NEW).
''' </summary>
Public Class CALVOVAN04_CLASS

    Public Sub Show_Form(ByRef connDB As ADODB.Connection, ByRef connPR As ADODB.Connection, ByVal frmParent As Form, ByVal ASFYSAE As Short, ByVal LicParams As LIC_PARAMS, Optional ByRef IsMdiChild As Boolean = False, Optional ByRef parClipboard As String = "", Optional ByVal UsrVisStyl As Integer = 0)
        Dim frm As New frm_SKAFSYNTOMH_NEW
        PROT_COMMON.My_ASFYSAE = ASFYSAE
        CALVOVAN04_MODULE.connSERVER = connDB
        CALVOVAN04_MODULE.connPROTAS = connPR
        If IsMdiChild Then
            frm.MdiParent = frmParent
            frm.Show()
        Else
            frm.ShowDialog()
        End If
    End Sub
End Class
