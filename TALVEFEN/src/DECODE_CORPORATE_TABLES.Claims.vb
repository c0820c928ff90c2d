' Reads and maintains rows keyed by branch (Klados) and number (Arith_Zhmias) in ZHMIES and
' ZHMIESB, and looks up single values from ZHMSAPEKS, PRAOMADES, NOMOI and CIF. Every function
' opens its own ADODB recordset or command on the module-level connSERVER, so that connection must
' be open before any call. Change_ZHM_HM_METAB and Update_KOD_ZHM_HM_METAB_ZHMIASB share a
' convention: a blank code slot is held as "ZZ" in the caller's nine-element array.
' Change_ZHM_HM_METAB converts blanks to "ZZ" before comparing, and the update converts "ZZ" back
' to blanks before writing. Lookups return True when a row was found and set their ByRef outputs
' to zero or "" otherwise.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Module DECODE_CORPORATE_TABLES

    ''' <summary>
    ''' Returns True when the nine stored codes for branch, number and path differ from PathCodZhm
    ''' as a set, ignoring order, or when no ZHMIESB row exists; otherwise False. PathCodZhm must
    ''' have at least nine elements with blanks given as "ZZ". Because an array argument passes a
    ''' reference even ByVal, the Array.Sort below reorders the caller's own array. Example: stored
    ''' "B","","A" and the caller's "ZZ","A","B" (other slots equal) both sort to "A","B","ZZ", so
    ''' the result is False.
    ''' </summary>
    Function Change_ZHM_HM_METAB(ByVal Klados As Short, ByVal Arith_Zhmias As Integer, ByVal Path As Integer, ByVal PathCodZhm() As String) As Boolean

        Dim RsSap As Recordset
        Dim P_Ind As Short

        ' Nine slots, indexes 0 to 8, matching columns ZHMB_KOD_ZHM_1 to ZHMB_KOD_ZHM_9.
        Dim KodZhmFromZhmiesp(8) As String

        RsSap = New ADODB.Recordset
        With RsSap
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        With RsSap

            .Open("SELECT TOP 1 ZHMB_KOD_ZHM_1, " & _
                  "                   ZHMB_KOD_ZHM_2, " & _
                  "                   ZHMB_KOD_ZHM_3, " & _
                  "                   ZHMB_KOD_ZHM_4, " & _
                  "                   ZHMB_KOD_ZHM_5, " & _
                  "                   ZHMB_KOD_ZHM_6, " & _
                  "                   ZHMB_KOD_ZHM_7, " & _
                  "                   ZHMB_KOD_ZHM_8, " & _
                  "                   ZHMB_KOD_ZHM_9  " & _
                  "       FROM         ZHMIESB         " & _
                  "       WHERE        ZHMB_KLAD_KEY     = " & Klados & _
                  "  AND          ZHMB_ARITH_ZHMIAS = " & Arith_Zhmias & _
                  "  AND          ZHMB_PATH_KEY     = " & Path & "  ")

            ' A missing row counts as a change, so the caller treats it as needing an update.
            If .EOF Then
                .Close()
                Change_ZHM_HM_METAB = True
                Exit Function
            End If

            KodZhmFromZhmiesp(0) = Trim(.Fields("ZHMB_KOD_ZHM_1").Value)
            KodZhmFromZhmiesp(1) = Trim(.Fields("ZHMB_KOD_ZHM_2").Value)
            KodZhmFromZhmiesp(2) = Trim(.Fields("ZHMB_KOD_ZHM_3").Value)
            KodZhmFromZhmiesp(3) = Trim(.Fields("ZHMB_KOD_ZHM_4").Value)
            KodZhmFromZhmiesp(4) = Trim(.Fields("ZHMB_KOD_ZHM_5").Value)
            KodZhmFromZhmiesp(5) = Trim(.Fields("ZHMB_KOD_ZHM_6").Value)
            KodZhmFromZhmiesp(6) = Trim(.Fields("ZHMB_KOD_ZHM_7").Value)
            KodZhmFromZhmiesp(7) = Trim(.Fields("ZHMB_KOD_ZHM_8").Value)
            KodZhmFromZhmiesp(8) = Trim(.Fields("ZHMB_KOD_ZHM_9").Value)

            ' Blank stored codes become "ZZ" so they match the caller's placeholder for an empty
            ' slot.
            For P_Ind = 0 To 8
                If KodZhmFromZhmiesp(P_Ind).Trim = "" Then KodZhmFromZhmiesp(P_Ind) = "ZZ"
            Next

            .Close()

            ' Both arrays are sorted so the element-by-element comparison below ignores slot
            ' order.
            Array.Sort(KodZhmFromZhmiesp)

            Array.Sort(PathCodZhm)

            ' The first mismatching position ends the check as a change.
            For P_Ind = 0 To 8
                If KodZhmFromZhmiesp(P_Ind) <> PathCodZhm(P_Ind) Then
                    Change_ZHM_HM_METAB = True
                    Exit Function
                End If
            Next

            RsSap = Nothing
            Change_ZHM_HM_METAB = False
        End With

    End Function
    ''' <summary>
    ''' Stamps ZHM_HM_TEL_METAB on the first ZHMIES row for the branch and number with today's date
    ''' as an eight-character yyyymmdd string. The date comes from the local machine clock, unlike
    ''' get_server_date, which reads the database server's clock. The function returns True once the
    ''' update has been written.
    ''' </summary>
    Function Update_HM_TEL_METAB_ZHMIAS(ByVal Klados As Short, ByVal Arith_Zhmias As Integer, ByVal Path As Integer) As Boolean
        Dim Rs As Recordset

        Dim Hm_Tel_Metab As String
        Dim Today_year, Today_month As String
        Dim Change_Hm_Metab As Boolean

        Rs = New ADODB.Recordset
        Today_year = STRZERO(Year(Date.Now), 4, "")
        Today_month = STRZERO(Month(Date.Now), 2, "")
        ' Year padded to four digits, then month and day each padded to two, joined without
        ' separators.
        Hm_Tel_Metab = Today_year & Today_month & STRZERO(Date.Now.Day, 2, "")

        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' A keyset cursor with optimistic locking lets the row be edited and written back
            ' through Update.
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        With Rs
            .Open("SELECT TOP 1 ZHM_HM_TEL_METAB FROM ZHMIES " & _
                  "       WHERE ZHM_KLAD_KEY    = " & Klados & _
                  "  AND  ZHM_ARITH_ZHMIAS = " & Arith_Zhmias & "  ")

            ' The field is set on the current record, which is the first row returned by the
            ' query.
            .Fields("ZHM_HM_TEL_METAB").Value = Hm_Tel_Metab
            .Update()
            .Close()
            Rs = Nothing
            Change_Hm_Metab = True
            Update_HM_TEL_METAB_ZHMIAS = Change_Hm_Metab
        End With

    End Function
    ''' <summary>
    ''' Writes the nine codes from PathCodZhm into the ZHMIESB row for branch, number and path. When
    ''' Change_Hm_Metab is True it also sets ZHMB_HM_METABOLHS to the server date. PathCodZhm must
    ''' have at least nine elements. If the same array was first passed to Change_ZHM_HM_METAB, it
    ''' is already sorted, so the codes are stored in sorted order.
    ''' </summary>
    Function Update_KOD_ZHM_HM_METAB_ZHMIASB(ByVal Klados As Short, ByVal Arith_Zhmias As Integer, ByVal Path As Integer, ByVal PathCodZhm() As String, Optional ByVal Change_Hm_Metab As Boolean = False) As Boolean

        Dim Rs As Recordset
        Dim P_Ind As Short
        Dim Hm_Metab As String
        Rs = New ADODB.Recordset

        ' The server date is read before the edit recordset is opened, through its own separate
        ' recordset.
        Hm_Metab = get_server_date()

        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        With Rs
            .Open("SELECT TOP 1 ZHMB_KOD_ZHM_1, " & _
                  "                   ZHMB_KOD_ZHM_2, " & _
                  "                   ZHMB_KOD_ZHM_3, " & _
                  "                   ZHMB_KOD_ZHM_4, " & _
                  "                   ZHMB_KOD_ZHM_5, " & _
                  "                   ZHMB_KOD_ZHM_6, " & _
                  "                   ZHMB_KOD_ZHM_7, " & _
                  "                   ZHMB_KOD_ZHM_8, " & _
                  "                   ZHMB_KOD_ZHM_9, " & _
                  "                   ZHMB_HM_METABOLHS " & _
                  "       FROM         ZHMIESB         " & _
                  "       WHERE        ZHMB_KLAD_KEY     = " & Klados & _
                  "  AND          ZHMB_ARITH_ZHMIAS = " & Arith_Zhmias & _
                  "  AND          ZHMB_PATH_KEY     = " & Path & "  ")

            ' The date column is changed only on request; otherwise its stored value is kept.
            If Change_Hm_Metab Then .Fields("ZHMB_HM_METABOLHS").Value = Hm_Metab

            ' The "ZZ" placeholders become blanks again, so blank slots are stored as empty
            ' strings. This also changes the caller's array, since it is shared by reference.
            For P_Ind = 0 To 8
                If PathCodZhm(P_Ind).Trim = "ZZ" Then PathCodZhm(P_Ind) = ""
            Next


            .Fields("ZHMB_KOD_ZHM_1").Value = PathCodZhm(0)
            .Fields("ZHMB_KOD_ZHM_2").Value = PathCodZhm(1)
            .Fields("ZHMB_KOD_ZHM_3").Value = PathCodZhm(2)
            .Fields("ZHMB_KOD_ZHM_4").Value = PathCodZhm(3)
            .Fields("ZHMB_KOD_ZHM_5").Value = PathCodZhm(4)
            .Fields("ZHMB_KOD_ZHM_6").Value = PathCodZhm(5)
            .Fields("ZHMB_KOD_ZHM_7").Value = PathCodZhm(6)
            .Fields("ZHMB_KOD_ZHM_8").Value = PathCodZhm(7)
            .Fields("ZHMB_KOD_ZHM_9").Value = PathCodZhm(8)
            ' All changed fields of the current row are written back in a single Update.
            .Update()
            .Close()
            Rs = Nothing

        End With

    End Function
    ''' <summary>
    ''' Returns the database server's current date as yyyymmdd, built from three dbo.STR_LEAD_ZERO
    ''' calls joined with + in one row-less SELECT.
    ''' </summary>
    Function get_server_date() As String
        Dim Rs As Recordset
        Rs = New ADODB.Recordset

        ' The initial value has the same eight-character width as a real result.
        get_server_date = "00000000"


        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT dbo.STR_LEAD_ZERO(YEAR (GETDATE()),4) + " & _
                  "                 dbo.STR_LEAD_ZERO(MONTH(GETDATE()),2) + " & _
                  "                 dbo.STR_LEAD_ZERO(DAY  (GETDATE()),2) AS CURRDATE ")

            get_server_date = .Fields("CURRDATE").Value

            .Close()
            Rs = Nothing
        End With

    End Function
    ''' <summary>
    ''' Returns the database server's current time as hhmm, built from the hour and minute parts of
    ''' GETDATE().
    ''' </summary>
    Function get_server_time() As String
        Dim Rs As Recordset
        Rs = New ADODB.Recordset

        get_server_time = "0000"

        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT dbo.STR_LEAD_ZERO(DATEPART(hh,GETDATE()),2) + " & _
                  "                 dbo.STR_LEAD_ZERO(DATEPART(mi,GETDATE()),2)AS CURRTIME  ")

            get_server_time = .Fields("CURRTIME").Value

            .Close()
            Rs = Nothing
        End With

    End Function
    ''' <summary>
    ''' Looks up ZHMSAPEKS by number and returns SAP_PARAST and SAP_STATUS through the optional
    ''' ByRef arguments. Both are set to 0 when no row matches, and the return value tells found
    ''' (True) from not found (False).
    ''' </summary>
    Public Function get_arithmo_zhmias_sapeks(ByVal arithmos_zhmias As Integer, _
                         Optional ByRef Parast As Short = 0, _
                         Optional ByRef Status As Short = 0) As Boolean

        Dim Rs As Recordset
        Rs = New ADODB.Recordset

        With Rs
            ' A client-side cursor keeps RecordCount accurate, which the found check below relies
            ' on; a server-side forward-only cursor would report -1.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 SAP_AM_ARITH_ZHMIAS,SAP_PARAST,SAP_STATUS FROM   ZHMSAPEKS  " & _
                  "                                     WHERE  SAP_AM_ARITH_ZHMIAS  = " & arithmos_zhmias & "  ")

            If .RecordCount < 1 Then
                Parast = 0
                Status = 0
                get_arithmo_zhmias_sapeks = False
            Else
                Parast = .Fields("SAP_PARAST").Value
                Status = .Fields("SAP_STATUS").Value
                get_arithmo_zhmias_sapeks = True
            End If
            .Close()
            Rs = Nothing
        End With

    End Function
    ''' <summary>
    ''' Collects into zhmies_string, as a comma-separated list, the ZHMIES numbers for a branch that
    ''' lie in the inclusive range zhmia_from to zhmia_to and whose ZHM_DIAKANON (SearchBy "" or
    ''' "DIAKANON") or ZHM_PRA_CIF ("PRACIF") is in the comma-separated search_by_string. Any other
    ''' SearchBy returns False with an empty string and runs no query. The result is True only when
    ''' at least one row matched.
    ''' </summary>
    Public Function get_ypokat_zhmies(ByVal klados As Short, ByVal zhmia_from As Integer, ByVal zhmia_to As Integer, ByVal search_by_string As String, ByRef zhmies_string As String, Optional ByVal SearchBy As String = "") As Boolean
        Dim Rs1 As Recordset

        Rs1 = New ADODB.Recordset
        zhmies_string = ""

        ' No ActiveConnection is set here; opening with the ADODB.Command from
        ' Build_In_List_Command uses the connection set on that command.
        With Rs1
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .CacheSize = 1
            .PageSize = 1
            If SearchBy = "" Or SearchBy = "DIAKANON" Then
                ' The head string ends with "IN (" so Build_In_List_Command can append one
                ' placeholder per list item and the closing parenthesis.
                .Open(Build_In_List_Command("SELECT     ZHM_ARITH_ZHMIAS                           FROM       ZHMIES  " & _
                      "                                   WHERE      ZHM_KLAD_KEY      = " & klados & _
                      "         AND        ZHM_ARITH_ZHMIAS >= " & zhmia_from & _
                      "   AND        ZHM_ARITH_ZHMIAS <= " & zhmia_to & _
                      "   AND        ZHM_DIAKANON IN (   ", search_by_string))

            ElseIf SearchBy = "PRACIF" Then
                .Open(Build_In_List_Command("SELECT     ZHM_ARITH_ZHMIAS                           FROM       ZHMIES  " & _
                      "                                   WHERE      ZHM_KLAD_KEY      = " & klados & _
                      "         AND        ZHM_ARITH_ZHMIAS >= " & zhmia_from & _
                      "   AND        ZHM_ARITH_ZHMIAS <= " & zhmia_to & _
                      "   AND        ZHM_PRA_CIF IN  (   ", search_by_string))
            Else
                zhmies_string = ""
                get_ypokat_zhmies = False
                Exit Function
            End If

            If .RecordCount < 1 Then
                zhmies_string = ""
                get_ypokat_zhmies = False
            Else
                ' Each number is followed by a comma, so rows 101 and 102 give "101,102,".
                While Not .EOF
                    zhmies_string = zhmies_string & .Fields("ZHM_ARITH_ZHMIAS").Value & ","
                    .MoveNext()
                End While

                ' The last character is removed when it is a comma, so "101,102," becomes
                ' "101,102".
                If Trim(Mid(zhmies_string.Trim, Len(zhmies_string.Trim), 1)) = "," Then
                    zhmies_string = Trim(Mid(zhmies_string.Trim, 1, Len(zhmies_string.Trim) - 1))
                End If

                get_ypokat_zhmies = True
            End If
            .Close()
            Rs1 = Nothing
            If zhmies_string.Trim = "," Then zhmies_string = ""
        End With

    End Function
    ''' <summary>
    ''' Builds a parameterised text command from SqlHead plus one "?" for each non-empty item of the
    ''' comma-separated ListText, closed with " ) ". Each item is trimmed, loses one pair of
    ''' surrounding single quotes, and has doubled quotes reduced to one. It is then appended as a
    ''' Unicode string input parameter in list order. Example: "'A', 'O''B',,C" gives "?,?,?" with
    ''' parameters A, O'B and C; the empty item is skipped. A Nothing ListText is treated as "".
    ''' </summary>
    Private Function Build_In_List_Command(ByVal SqlHead As String, ByVal ListText As String) As ADODB.Command
        Dim Cmd As New ADODB.Command
        Dim Marks As New System.Text.StringBuilder
        Dim Item As String

        Cmd.ActiveConnection = connSERVER
        Cmd.CommandType = CommandTypeEnum.adCmdText
        For Each Item In If(ListText, "").Split(","c)
            Item = Item.Trim
            If Item = "" Then Continue For
            If Item.Length >= 2 AndAlso Item.StartsWith("'") AndAlso Item.EndsWith("'") Then
                Item = Item.Substring(1, Item.Length - 2).Replace("''", "'")
            End If
            If Marks.Length > 0 Then Marks.Append(",")
            Marks.Append("?")
            ' The size is kept at least 1, so an item that ends up empty, such as "''", still gets
            ' a valid parameter length.
            Cmd.Parameters.Append(Cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(Item.Length, 1), Item))
        Next
        Cmd.CommandText = SqlHead & Marks.ToString() & " ) "
        Return Cmd
    End Function
    ''' <summary>
    ''' Returns through Diakan the ZHM_DIAKANON of the ZHMIES row for the number and branch, or 0
    ''' with False when no row matches.
    ''' </summary>
    Public Function get_diakano_zhmias(ByVal arithmos_zhmias As Integer, ByVal klados_key As Short, ByRef Diakan As Integer) As Boolean

        Dim Rs As Recordset
        Rs = New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT   TOP 1 ZHM_DIAKANON " & _
                  " FROM ZHMIES              " & _
                  " WHERE    ZHM_ARITH_ZHMIAS  = " & arithmos_zhmias & _
                  "  AND      ZHM_KLAD_KEY      = " & klados_key & "  ")

            If .RecordCount < 1 Then
                Diakan = 0
                get_diakano_zhmias = False
            Else
                Diakan = .Fields("ZHM_DIAKANON").Value
                get_diakano_zhmias = True
            End If

            .Close()
            Rs = Nothing

        End With

    End Function
    ''' <summary>
    ''' Returns ZHM_PEL_KATHG and ZHM_PEL_CIF for the number and branch through the ByRef arguments,
    ''' or zeros with False when no row matches. The query has no TOP 1, so when several rows match,
    ''' the values come from the first row returned.
    ''' </summary>
    Public Function get_pelcif_zhmias(ByVal arithmos_zhmias As Integer, ByVal klados_key As Short, ByRef pel_kathg As Short, ByRef pel_cif As Integer) As Boolean

        Dim Rs As Recordset
        Rs = New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT   ZHM_PEL_KATHG, ZHM_PEL_CIF " & _
                  "                   FROM     ZHMIES   " & _
                  "                                    WHERE    ZHM_ARITH_ZHMIAS  = " & arithmos_zhmias & _
                  "  AND      ZHM_KLAD_KEY      = " & klados_key & "  ")

            If .RecordCount < 1 Then
                pel_kathg = 0
                pel_cif = 0
                get_pelcif_zhmias = False
            Else
                pel_kathg = .Fields("ZHM_PEL_KATHG").Value
                pel_cif = .Fields("ZHM_PEL_CIF").Value
                get_pelcif_zhmias = True
            End If

            .Close()
            Rs = Nothing

        End With
    End Function
    ''' <summary>
    ''' Returns the PRAOMADES description for a group type and code, or "" with False when none
    ''' matches.
    ''' </summary>
    Public Function get_pra_om_per(ByVal om_eidos As Short, ByVal Omada As String, ByRef Perigr As String) As Boolean

        Dim Rs As Recordset
        Rs = New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Doubling single quotes keeps a quote inside Omada within the SQL string literal.
            .Open("SELECT   TOP 1 PRAOM_PERIGR " & _
                  "                 FROM     PRAOMADES  " & _
                  "                          WHERE    PRAOM_EIDOS =  " & om_eidos & _
                  "   AND      PRAOM_CODE  = '" & Replace(Omada, "'", "''") & "'  ")

            If .RecordCount < 1 Then
                Perigr = ""
                get_pra_om_per = False
            Else
                Perigr = .Fields("PRAOM_PERIGR").Value
                get_pra_om_per = True
            End If

            .Close()
            Rs = Nothing

        End With
    End Function
    ''' <summary>
    ''' Returns the NOMOI name for a numeric code, or "" with False when none matches.
    ''' </summary>
    Public Function get_nomos_per(ByVal CodeNomos As Short, ByRef Perigr As String) As Boolean

        Dim Rs As Recordset
        Rs = New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT   TOP 1 NOMOS " & _
                  "                 FROM     NOMOI   " & _
                  "                          WHERE    CODNOM =  " & CodeNomos & " ")

            If .RecordCount < 1 Then
                Perigr = ""
                get_nomos_per = False
            Else
                Perigr = .Fields("NOMOS").Value
                get_nomos_per = True
            End If

            .Close()
            Rs = Nothing

        End With
    End Function
    ''' <summary>
    ''' Returns the CIF surname and first name joined by one space for the key, or "" with False
    ''' when no row matches.
    ''' </summary>
    Public Function get_cifkey_per(ByVal CifKey As Short, ByRef Perigr As String) As Boolean

        Dim Rs As Recordset
        Rs = New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT   TOP 1 CIF_EPON + ' '  + CIF_ONOM AS CIFEPON  " & _
                  " FROM     CIF    " & _
                  "                        WHERE    CIF_KEY =  " & CifKey & "                    ")

            If .RecordCount < 1 Then
                Perigr = ""
                get_cifkey_per = False
            Else
                Perigr = .Fields("CIFEPON").Value
                get_cifkey_per = True
            End If

            .Close()
            Rs = Nothing

        End With
    End Function

End Module
