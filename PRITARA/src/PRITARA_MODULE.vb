Imports ADODB
Imports PRITARA.PRITARA_CLASS
Module PRITARA_MODULE

    ''' <summary>
    ''' Shared connections, set by PRITARA_CLASS: connSERVER holds the tariff and reference tables,
    ''' connPROTAS the agency's proposals and clients.
    ''' </summary>
    Public connSERVER As New Connection
    Public connPROTAS As New Connection
    Public ModalForm As Boolean
    Public varClipboard As String
    Public LicParameters As LIC_PARAMS
    Public SelectedVisualStyle As Integer

    ''' <summary>
    ''' The quick quote's values that Show_Form_With_Values hands on, used by the form's load while
    ''' UseSynValues is True.
    ''' </summary>
    Public SyntomhValues As VALUES_FROM_SYNTOMH
    Public UseSynValues As Boolean

    ''' <summary>The vehicle that frmTPELOXHM picks from a client's vehicles.</summary>
    Public Structure PEL_OXHMA
        Dim PEL_ARITH_KYKL As String
        Dim PEL_KYB As Short
        Dim PEL_IPPOI As Short
        Dim PEL_THESEIS As Short
        Dim PEL_MARKA As String
        Dim PEL_MODEL As String
        Dim PEL_XROMA As Short
    End Structure
    Public TracePelOxhm As PEL_OXHMA

    ''' <summary>
    ''' Returns True and the agent's name when the code exists. Otherwise it returns False with
    ''' an empty name.
    ''' </summary>
    Public Function get_praktora(ByVal prakt_code As String, Optional ByRef prakt_eponym As String = "") As Boolean
        Dim rsPRACT As New ADODB.Recordset
        With rsPRACT
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = connSERVER
        cmd.CommandType = CommandTypeEnum.adCmdText
        cmd.CommandText = "SELECT TOP 1 * FROM PRAKTORESB WHERE PRAKT_CODE = ?"
        cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(prakt_code), 1), "" & prakt_code))
        rsPRACT.Open(cmd)
        If rsPRACT.EOF = True Then
            prakt_eponym = ""
            get_praktora = False
        Else
            prakt_eponym = rsPRACT.Fields("PRAKT_DET_EPONYMIA").Value
            get_praktora = True
        End If
        rsPRACT.Close()
    End Function
End Module
