Imports ADODB
Imports CALRARIA.CALVOVAN3_CLASS
Module SYSARIX_MODULE

    ''' <summary>
    ''' The two connections SYSARIX_CLASS hands in: connSERVER for the tariff and reference tables
    ''' and the REP_* print tables, connPROTAS for the agency's own quotes and proposals.
    ''' </summary>
    Public connSERVER As New Connection
    Public connPROTAS As New Connection
    Public ModalForm As Boolean
    ''' <summary>What a lookup form (frm_TSYNTOMH_NEW) hands back to the form that opened it.</summary>
    Public varClipboard As String
    Public LicParameters As LIC_PARAMS
    Public SelectedVisualStyle As Integer

End Module
