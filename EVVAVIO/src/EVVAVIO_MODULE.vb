Imports System.Security.Cryptography

Module EVVAVIO_MODULE

#Region "VARIABLES"


#Region "Standard Connections Objects "
    ''' <summary>
    ''' connSERVER serves the agent lookup and connSELTEVIO the customer table and its transactions.
    ''' Both must be open before use.
    ''' </summary>
    Public connSERVER As New ADODB.Connection
    Public connSELTEVIO As New ADODB.Connection
    Public connPROTAS As New ADODB.Connection

#End Region


    Public ModalForm As Boolean


    ''' <summary>
    ''' Carries a selected code between a form and the lookup dialog it opens.
    ''' </summary>
    Public varClipboard As String

    Public Function get_praktora(ByVal prakt_code As String, _
                                Optional ByRef prakt_eponym As String = "") As Boolean
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Single quotes are doubled, so O'R becomes 'O''R' inside the literal.
            .Open("SELECT TOP 1 * FROM PRAKTORESB " & _
                             "            WHERE PRAKT_CODE   =  '" & Replace(prakt_code, "'", "''") & "' ")
            ' When no agent matches, the name is set to "" and the function returns False.
            If .EOF = True Then
                prakt_eponym = ""
                .Close()
                Return False
            Else
                prakt_eponym = .Fields("prakt_det_eponymia").Value
                .Close()
                Return True
            End If

        End With

    End Function

    Public LicParameters As CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS

    Public SelectedVisualStyle As Integer

    ''' <summary>
    ''' Insurer codes (ASFYSAE) that the forms test for their own layouts.
    ''' </summary>
    Public Enum ASFKODIKOI As Short
        DEMCONET = 1163
    End Enum

#End Region

End Module
