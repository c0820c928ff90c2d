' Read-only lookups over the shared connection connSERVER, each turning a numeric key into a
' description, flag or list from tables such as KALYPSEIS, PYRKALYPS, XRHSEIS, EKPTOS_EPIVAR,
' KALYPS_BINDED and OMAD_EKTYP. Each function opens its own client-side, forward-only, read-only
' recordset, puts the key into the SQL text through CInt, and closes the recordset before
' returning. The Boolean result says whether a matching row was found, and the ByRef parameters
' carry the looked-up values back. No call order is needed between the functions, since none keeps
' state between calls.
Option Strict Off
Option Explicit On
Module PROT_DECODE

    ''' <summary>
    ''' The optional ByRef SkapEpasf lets callers that only need the description omit it, while
    ''' others receive SKA_EPASF from the same row.
    ''' </summary>
    Public Function get_kalyps_perigr_big(ByVal kal_key As Short, ByRef perigrbig As String, Optional ByRef SkapEpasf As Short = 0) As Boolean
        'Καλύπσεων
        Dim rs As New ADODB.Recordset
        With rs
            ' A client-side cursor reads the whole result into memory. The settings here are
            ' repeated in every function of the module.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Passing the Short key through CInt puts only digits, and possibly a minus sign, into
            ' the SQL text.
            .Open("SELECT TOP 1 SKA_PERIG_BIG,SKA_EPASF FROM KALYPSEIS WHERE SKA_KALYPS = " & CInt(kal_key) & "                  ")
        End With
        ' EOF straight after Open means no row matched. The outputs are reset so the caller never
        ' keeps values from an earlier call.
        If rs.EOF Then
            perigrbig = ""
            SkapEpasf = 0
            get_kalyps_perigr_big = False
        Else
            ' With Option Strict Off, the Object returned by Field.Value is converted implicitly
            ' to String here and to Short on the next line.
            perigrbig = rs.Fields("SKA_PERIG_BIG").Value
            SkapEpasf = rs.Fields("SKA_EPASF").Value
            get_kalyps_perigr_big = True
        End If
        rs.Close()
        rs = Nothing
    End Function

    Public Function KalypshOnlyInPaket(ByVal KALYPS As Short) As Boolean

        'Μαντεύει αν η Καλύψη είναι συντελεστής ή μόνο σε πακέτο
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 SKA_NOTINASCII FROM KALYPSEIS WHERE SKA_KALYPS = " & CInt(KALYPS) & "          ")
        End With
        If rs.EOF Then
            KalypshOnlyInPaket = False
        Else
            ' Only the trimmed value "2" counts. Any other value, like a missing row, gives False,
            ' so " 2 " returns True but "3" does not.
            If Trim(rs.Fields("SKA_NOTINASCII").Value) = "2" Then
                'Ένδειξη ότι δεν υπολογίζεται σαν κάθετο ενώ δεν στιγματίζουν ασφαλισμένο
                KalypshOnlyInPaket = True
            Else
                KalypshOnlyInPaket = False
            End If
        End If
        rs.Close()
        rs = Nothing
    End Function

    ''' <summary>
    ''' BindedKal is filled only when rows exist. On the False path the caller's array is left as it
    ''' was.
    ''' </summary>
    Public Function BindedKalypseisFound(ByVal KAL_ODHG As Short, ByRef BindedKal() As Short) As Boolean
        'Ψάχνει αν υπάρχει δεμένη καλύψη με την κυριως
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT SKA_BINDED FROM KALYPS_BINDED WHERE SKA_ODHGOS = " & CInt(KAL_ODHG) & "  ")
        End With
        If rs.EOF Then
            BindedKalypseisFound = False
            rs.Close()
        Else
            ' RecordCount is exact here because the cursor is client-side, which is what allows
            ' the array to be sized before the loop.
            If rs.RecordCount > 0 Then rs.MoveFirst()
            ' The array is zero-based with one slot per row. For 3 rows it becomes
            ' BindedKal(0..2).
            ReDim BindedKal(rs.RecordCount - 1)
            Do While Not rs.EOF
                ' AbsolutePosition is 1-based, so subtracting 1 maps rows 1, 2 and 3 to indices 0,
                ' 1 and 2.
                BindedKal(rs.AbsolutePosition - 1) = rs.Fields("SKA_BINDED").Value
                rs.MoveNext()
            Loop
            BindedKalypseisFound = True
            rs.Close()
            rs = Nothing
        End If
    End Function

    Public Function get_xrh_perigr(ByVal xrh_key As Short, ByRef xrhperigr As String) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Unlike the coverage lookups, XRHSEIS is keyed by a single code.
            .Open("SELECT TOP 1 XRH_ANAL FROM XRHSEIS   WHERE XRH_KEY = " & CInt(xrh_key) & "      ")
        End With
        If rs.EOF Then
            xrhperigr = ""
            get_xrh_perigr = False
        Else
            xrhperigr = rs.Fields("XRH_ANAL").Value
            get_xrh_perigr = True
        End If
        rs.Close()
        rs = Nothing
    End Function

    Public Function get_ekpepi_onom(ByVal ekpepi As Short, ByRef ekpepionom As String) As Boolean

        'Ονομασία ΕΚΤΟΣ ΕΠΙΚΥΟΥ
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 EKP_EPI_ONOM FROM EKPTOS_EPIVAR WHERE EKP_EPI_KEY = " & CInt(ekpepi) & "          ")
        End With
        If rs.EOF Then
            ekpepionom = ""
            get_ekpepi_onom = False
        Else
            ekpepionom = rs.Fields("EKP_EPI_ONOM").Value
            get_ekpepi_onom = True
        End If
        rs.Close()
        rs = Nothing
    End Function

    ''' <summary>
    ''' This is the same check as KalypshOnlyInPaket, but against PYRKALYPS, where a coverage is
    ''' identified by branch (KLADOS) plus coverage code together.
    ''' </summary>
    Public Function PyrKalypshOnlyInPaket(ByVal KLADOS As Short, ByVal KALYPS As Short) As Boolean

        'Μαντεύει αν η Καλύψη είναι συντελεστής ή μόνο σε πακέτο
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Both key parts must match. The same KALYPS under another KLADOS is a different row.
            .Open("SELECT TOP 1 SKA_NOTINASCII FROM PYRKALYPS WHERE SKA_KLADOS = " & CInt(KLADOS) & "          AND   SKA_KALYPS = " & CInt(KALYPS) & "          ")
        End With
        If rs.EOF Then
            PyrKalypshOnlyInPaket = False
        Else
            If Trim(rs.Fields("SKA_NOTINASCII").Value) = "2" Then
                'Ένδειξη ότι δεν υπολογίζεται σαν κάθετο ενώ δεν στιγματίζουν ασφαλισμένο
                PyrKalypshOnlyInPaket = True
            Else
                PyrKalypshOnlyInPaket = False
            End If
        End If
        rs.Close()
        rs = Nothing
    End Function

    Public Function get_pyrkalyps_perigr_big(ByVal klados As Short, ByVal kal_key As Short, ByRef perigrbig As String) As Boolean
        'Καλύπσεων
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 SKA_PERIG_BIG FROM PYRKALYPS    WHERE SKA_KLADOS = " & CInt(klados) & "  AND   SKA_KALYPS = " & CInt(kal_key) & "  ")
        End With
        If rs.EOF Then
            perigrbig = ""
            get_pyrkalyps_perigr_big = False
        Else
            perigrbig = rs.Fields("SKA_PERIG_BIG").Value
            get_pyrkalyps_perigr_big = True
        End If
        rs.Close()
        rs = Nothing
    End Function

    ''' <summary>
    ''' The lookup runs in two steps: the group code comes from PYRKALYPS, then its description from
    ''' OMAD_EKTYP.
    ''' </summary>
    Public Function get_pyrkalyps_omad_ektyp(ByVal klados As Short, ByVal kal_key As Short, ByRef OmadEktyp As Short, ByRef OmadEktypPer As String) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 SKA_OMAD_EKTYP FROM PYRKALYPS   WHERE SKA_KLADOS = " & CInt(klados) & "  AND   SKA_KALYPS = " & CInt(kal_key) & "  ")
        End With
        If rs.EOF Then
            OmadEktyp = 0
            OmadEktypPer = ""
            get_pyrkalyps_omad_ektyp = False
        Else
            ' The group code is stored in the ByRef parameter first, so the second query can use
            ' it.
            OmadEktyp = rs.Fields("SKA_OMAD_EKTYP").Value
            ' The recordset must be closed before it is reopened. Its cursor settings and
            ' connection stay in place for the second Open.
            rs.Close()
            rs.Open("SELECT TOP 1 OME_PERIGR FROM OMAD_EKTYP       WHERE OME_CODE = " & CInt(OmadEktyp) & "  ")
            ' If no OMAD_EKTYP row matches, only the description is blanked. OmadEktyp keeps the
            ' code that was read.
            If rs.EOF Then
                OmadEktypPer = ""
            Else
                OmadEktypPer = rs.Fields("OME_PERIGR").Value
            End If
            ' True reflects only the PYRKALYPS match. A missing group description still returns
            ' True, with an empty OmadEktypPer.
            get_pyrkalyps_omad_ektyp = True
        End If
        rs.Close()
        rs = Nothing

    End Function

End Module
