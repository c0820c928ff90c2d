' Looks up single values from reference tables over the shared connSERVER connection, one small
' read-only client-side query per call, keyed by numeric codes. Each function opens its own
' recordset, copies the wanted columns into its return value or ByRef arguments, and closes the
' recordset before returning, so no state is kept between calls. The get_ functions return whether
' a matching row was found and clear their text or numeric outputs on a miss. The OnlyInPaket
' checks return a flag that is False when no row exists.
Option Strict Off
Option Explicit On

Imports PRITARA.NUMERIC_FUNCTIONS
Imports PRITARA.STRING_FUNCTIONS
Imports ADODB

Module PROT_DECODE

    ''' <summary>
    ''' Returns True only when a KALYPSEIS row exists for the code and its SKA_NOTINASCII, after
    ''' trimming, equals "2". A missing row or any other value gives False, and TOP 1 means only the
    ''' first matching row is read.
    ''' </summary>
    Function KalypshOnlyInPaket(ByVal KALYPS As Short) As Boolean

        Dim rsKal As New ADODB.Recordset

        With rsKal
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'query from server
            .PageSize = 1
            ' The numeric key is joined straight into the SQL text, and the trailing spaces do not
            ' change the query.
            .Open("SELECT TOP 1 SKA_NOTINASCII FROM KALYPSEIS" _
                    & " WHERE SKA_KALYPS = " & KALYPS & "          ")
        End With

        If rsKal.EOF = True Then
            KalypshOnlyInPaket = False
        Else
            ' Trim removes padding that a fixed-width column may carry, so a stored "2 " still
            ' counts as a match.
            If Trim(rsKal.Fields("SKA_NOTINASCII").Value) = "2" Then
                KalypshOnlyInPaket = True
            Else
                KalypshOnlyInPaket = False
            End If

        End If

        rsKal.Close()

    End Function

    ''' <summary>
    ''' Fills BindedKal with every SKA_BINDED value stored under the given SKA_ODHGOS key and
    ''' returns True. With no rows it returns False and leaves BindedKal exactly as the caller
    ''' passed it.
    ''' </summary>
    Function BindedKalypseisFound(ByVal KAL_ODHG As Short, ByRef BindedKal() As Short) As Boolean

        Dim rsKal As New ADODB.Recordset

        With rsKal
            ' The client-side cursor loads the whole result locally, which is what gives the
            ' RecordCount and AbsolutePosition values used below.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'query from server
            .PageSize = 1
            .Open("SELECT SKA_BINDED FROM KALYPS_BINDED" _
                    & " WHERE SKA_ODHGOS = " & KAL_ODHG & "  ")
        End With

        If rsKal.EOF = True Then
            BindedKalypseisFound = False
            rsKal.Close()
        Else

            ' MoveFirst runs only when RecordCount reports rows, so the fill below starts from the
            ' first row.
            If rsKal.RecordCount > 0 Then rsKal.MoveFirst()

            ' The array is sized from the row count, so three rows give indices 0 to 2.
            ReDim BindedKal(rsKal.RecordCount - 1)
            While Not rsKal.EOF
                ' AbsolutePosition is 1-based, so row 1 goes to index 0 and row 3 to index 2. Each
                ' slot is written once as the loop moves forward.
                BindedKal(rsKal.AbsolutePosition - 1) = rsKal.Fields("SKA_BINDED").Value
                rsKal.MoveNext()
            End While

            BindedKalypseisFound = True
            rsKal.Close()

        End If

    End Function

    ''' <summary>
    ''' Returns the SKA_PERIG_BIG text and, through the optional SkapEpasf, the SKA_EPASF value of
    ''' the first KALYPSEIS row with the given code. Callers that omit SkapEpasf get only the
    ''' description. On a miss, both outputs are reset to "" and 0.
    ''' </summary>
    Function get_kalyps_perigr_big(ByVal kal_key As Short, ByRef perigrbig As String, Optional ByRef SkapEpasf As Short = 0) As Boolean
        Dim rsKalyp As New ADODB.Recordset

        With rsKalyp
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'query from server
            .PageSize = 1
            .Open("SELECT TOP 1 SKA_PERIG_BIG,SKA_EPASF FROM KALYPSEIS" _
                    & " WHERE SKA_KALYPS = " & kal_key & "                  ")
        End With

        If rsKalyp.EOF = True Then
            perigrbig = ""
            SkapEpasf = 0
            get_kalyps_perigr_big = False
        Else
            perigrbig = rsKalyp.Fields("SKA_PERIG_BIG").Value
            SkapEpasf = rsKalyp.Fields("SKA_EPASF").Value

            get_kalyps_perigr_big = True
        End If

        rsKalyp.Close()
    End Function

    ''' <summary>
    ''' Follows the same pattern against XRHSEIS: XRH_ANAL goes into xrhperigr, which is set to ""
    ''' when no row matches the key.
    ''' </summary>
    Function get_xrh_perigr(ByVal xrh_key As Short, ByRef xrhperigr As String) As Boolean
        Dim rsXrhsh As New ADODB.Recordset

        With rsXrhsh
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'query from server
            .PageSize = 1
            .Open("SELECT TOP 1 XRH_ANAL FROM XRHSEIS  " _
                    & " WHERE XRH_KEY = " & xrh_key & "      ")
        End With

        If rsXrhsh.EOF = True Then
            xrhperigr = ""
            get_xrh_perigr = False
        Else
            xrhperigr = rsXrhsh.Fields("XRH_ANAL").Value
            get_xrh_perigr = True
        End If

        rsXrhsh.Close()
    End Function

    ''' <summary>
    ''' Reads EKP_EPI_ONOM for one EKPTOS_EPIVAR key and returns False with "" when the key is
    ''' absent.
    ''' </summary>
    Function get_ekpepi_onom(ByVal ekpepi As Short, ByRef ekpepionom As String) As Boolean
        Dim rsEpivar As New ADODB.Recordset

        With rsEpivar
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'query from server
            .PageSize = 1
            .Open("SELECT TOP 1 EKP_EPI_ONOM FROM EKPTOS_EPIVAR" _
                    & " WHERE EKP_EPI_KEY = " & ekpepi & "          ")
        End With

        If rsEpivar.EOF = True Then
            ekpepionom = ""
            get_ekpepi_onom = False
        Else
            ekpepionom = rsEpivar.Fields("EKP_EPI_ONOM").Value
            get_ekpepi_onom = True
        End If

        rsEpivar.Close()
    End Function

    ''' <summary>
    ''' Works like KalypshOnlyInPaket on PYRKALYPS, except the row is chosen by both SKA_KLADOS and
    ''' SKA_KALYPS. The result is True only when the trimmed SKA_NOTINASCII is "2".
    ''' </summary>
    Function PyrKalypshOnlyInPaket(ByVal KLADOS As Short, ByVal KALYPS As Short) As Boolean

        Dim rsPyrKal As New ADODB.Recordset

        With rsPyrKal
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'query from server
            .PageSize = 1
            .Open("SELECT TOP 1 SKA_NOTINASCII FROM PYRKALYPS" _
                    & " WHERE SKA_KLADOS = " & KLADOS & "          AND   SKA_KALYPS = " _
                    & KALYPS & "          ")
        End With

        If rsPyrKal.EOF = True Then
            PyrKalypshOnlyInPaket = False
        Else
            If Trim(rsPyrKal.Fields("SKA_NOTINASCII").Value) = "2" Then
                PyrKalypshOnlyInPaket = True
            Else
                PyrKalypshOnlyInPaket = False
            End If
        End If

        rsPyrKal.Close()

    End Function

    ''' <summary>
    ''' Looks up the description in PYRKALYPS by the klados and kal_key pair, so the same kal_key
    ''' under a different klados can give a different text or none.
    ''' </summary>
    Function get_pyrkalyps_perigr_big(ByVal klados As Short, ByVal kal_key As Short, ByRef perigrbig As String) As Boolean
        Dim rsPyrKalyp As New ADODB.Recordset

        With rsPyrKalyp
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'query from server
            .PageSize = 1
            .Open("SELECT TOP 1 SKA_PERIG_BIG FROM PYRKALYPS   " _
                    & " WHERE SKA_KLADOS = " & klados & "  AND   SKA_KALYPS = " & kal_key & "  ")
        End With

        If rsPyrKalyp.EOF = True Then
            perigrbig = ""
            get_pyrkalyps_perigr_big = False
        Else
            perigrbig = rsPyrKalyp.Fields("SKA_PERIG_BIG").Value
            get_pyrkalyps_perigr_big = True
        End If

        rsPyrKalyp.Close()
    End Function

    ''' <summary>
    ''' Does a two-step lookup on one recordset: first the SKA_OMAD_EKTYP code for the
    ''' klados/kal_key pair, then the OME_PERIGR text for that code from OMAD_EKTYP. It returns True
    ''' whenever the first row exists, even when the second query finds nothing and OmadEktypPer is
    ''' left as "".
    ''' </summary>
    Function get_pyrkalyps_omad_ektyp(ByVal klados As Short, ByVal kal_key As Short, ByRef OmadEktyp As Short, ByRef OmadEktypPer As String) As Boolean
        Dim rsPyrKalyp As New ADODB.Recordset

        With rsPyrKalyp
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'query from server
            .PageSize = 1
            .Open("SELECT TOP 1 SKA_OMAD_EKTYP FROM PYRKALYPS  " _
                    & " WHERE SKA_KLADOS = " & klados & "  AND   SKA_KALYPS = " & kal_key & "  ")
        End With

        If rsPyrKalyp.EOF = True Then
            OmadEktyp = 0
            OmadEktypPer = ""
            get_pyrkalyps_omad_ektyp = False
        Else
            OmadEktyp = rsPyrKalyp.Fields("SKA_OMAD_EKTYP").Value
            ' The recordset is closed here so the same object can be opened again for the second
            ' query.
            rsPyrKalyp.Close()

            ''get perigr omad_ektyp
            rsPyrKalyp.Open("SELECT TOP 1 OME_PERIGR FROM OMAD_EKTYP      " _
                    & " WHERE OME_CODE = " & OmadEktyp & "  ")

            If rsPyrKalyp.EOF = True Then
                OmadEktypPer = ""
            Else
                OmadEktypPer = rsPyrKalyp.Fields("OME_PERIGR").Value
            End If

            get_pyrkalyps_omad_ektyp = True
        End If

        ' Closes whichever query is open at this point: the first one on a miss, the second one
        ' otherwise.
        rsPyrKalyp.Close()
    End Function

End Module
