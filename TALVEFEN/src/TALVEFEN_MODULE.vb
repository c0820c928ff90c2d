' Holds the program-wide ADODB connections and shared settings that the forms use, plus a lookup
' that reads a single PRAKTORESB row by code over connSERVER.
Imports ADODB
Imports CALRARIA.CALVOVAN3_CLASS
Module TALVEFEN_MODULE

    Public connSERVER As New Connection
    Public connPROTAS As New Connection
    Public ModalForm As Boolean
    Public varClipboard As String
    Public LicParameters As LIC_PARAMS
    Public SelectedVisualStyle As Integer

    ''' <summary>
    ''' Returns True and puts prakt_det_eponymia into prakt_eponym when a PRAKTORESB row has this
    ''' PRAKT_CODE; otherwise it returns False and sets prakt_eponym to an empty string. connSERVER
    ''' must already be open.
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
        ' Single quotes are doubled so the code stays inside the SQL literal, e.g. O'K is sent as
        ' O''K.
        rsPRACT.Open("SELECT TOP 1 * FROM PRAKTORESB " & _
            "            WHERE PRAKT_CODE   =  '" & Replace(prakt_code, "'", "''") & "' ")
        If rsPRACT.EOF = True Then
            prakt_eponym = ""
            get_praktora = False
            rsPRACT.Close()
        Else
            prakt_eponym = rsPRACT.Fields("prakt_det_eponymia").Value
            get_praktora = True
            rsPRACT.Close()
            rsPRACT = Nothing
        End If
    End Function
End Module
