Imports ADODB
Module ZENDEVIK_MODULE

    ''' <summary>
    ''' Shared connections, set by ZENDEVIK_CLASS.Show_Form. connSELTEVIO holds the client tables
    ''' that the import and export use, the same database as connPROTAS.
    ''' </summary>
    Public connSERVER As New Connection
    Public connPROTAS As New Connection
    Public connSELTEVIO As New Connection
    Public ModalForm As Boolean
    Public varClipboard As String
    Public SelectedVisualStyle As Integer
    ''' <summary>
    ''' True makes the client file read-only: modify, insert and delete are refused.
    ''' </summary>
    Public eplRead_Only As Boolean

    ''' <summary>
    ''' Enables the commands of hmenu_on and disables every other command of hmenu_all.
    ''' </summary>
    Public Sub SF_H_MENU(ByVal hmenu_on() As C1.Win.C1Command.C1Command, ByVal hmenu_all() As C1.Win.C1Command.C1Command)
        Dim cmd As C1.Win.C1Command.C1Command
        For Each cmd In hmenu_all
            cmd.Enabled = False
        Next
        For Each cmd In hmenu_on
            cmd.Enabled = True
        Next
    End Sub
End Module
