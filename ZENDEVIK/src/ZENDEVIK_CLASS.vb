''' <summary>
''' Show_Form copies the caller's connections and settings into shared module fields before the client
''' file opens. Calling it again replaces them for any window already open.
''' </summary>
Public Class ZENDEVIK_CLASS

    Public Sub Show_Form(ByRef connDB As ADODB.Connection, ByRef connPR As ADODB.Connection, ByVal frmParent As Form, ByVal ASFYSAE As Short, Optional ByRef IsMdiChild As Boolean = False, Optional ByRef parClipboard As String = "", Optional ByVal UsrVisStyl As Integer = 0)
        Dim frm As New frm_PELCIF_NEW
        PROT_COMMON.My_ASFYSAE = ASFYSAE
        ZENDEVIK_MODULE.connSERVER = connDB
        ZENDEVIK_MODULE.connPROTAS = connPR
        ZENDEVIK_MODULE.connSELTEVIO = connPR
        ZENDEVIK_MODULE.SelectedVisualStyle = UsrVisStyl
        ' In MDI mode Show returns at once, so parClipboard is never written.
        If IsMdiChild Then
            ZENDEVIK_MODULE.ModalForm = False
            frm.MdiParent = frmParent
            frm.Show()
        Else
            ' Modal: cmdAccept is shown and hands back the chosen client code.
            ZENDEVIK_MODULE.ModalForm = True
            frm.ShowDialog()
            parClipboard = ZENDEVIK_MODULE.varClipboard
            ZENDEVIK_MODULE.varClipboard = ""
        End If
    End Sub
End Class
