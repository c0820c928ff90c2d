Imports ADODB
Module CALVOVAN04_MODULE

    ''' <summary>The connections that CALVOVAN04_CLASS.Show_Form hands in; the print form reads connSERVER.</summary>
    Public connSERVER As New Connection
    Public connPROTAS As New Connection
End Module
