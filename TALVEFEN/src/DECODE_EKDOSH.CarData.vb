' Looks up vehicle data in CARKEY and its package table, history totals in CARHIST or PYRHIST, and
' coverage rows in PYRKALYPS, and copies a PELCIF row into another PEL_KATHG under a new number.
' Two routines only compute: an age rounded to whole years, and a yearly amount from a period
' amount. Every database routine builds its SQL by concatenating its arguments and runs it on the
' shared connSERVER, which must already be open. Each lookup opens a one-row client-side read-only
' recordset, copies at most the first row into ByRef outputs or the return value, and then closes
' it.
Option Strict Off
Option Explicit On

Imports ADODB


Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Reads the first CARKEY row whose CAR_ID equals CarID, copies its columns into the ByRef
    ''' outputs and returns True; with no match it returns False and leaves every output holding the
    ''' value the caller passed in. Note the mapping: IPPOI receives TAX_IPPOI, IPPOI_DIN receives
    ''' IPPOI, IppoiVarSyntel receives SYNTEL and PROTO_ETOS receives MODEL_YEAR.
    ''' </summary>
    Function FindCarData(ByVal CarID As Long, _
     Optional ByRef IppoiVarSyntel As Decimal = 0, _
     Optional ByRef Marka As String = "", _
     Optional ByRef Seira As String = "", _
     Optional ByRef Model As String = "", _
     Optional ByRef KYB As Decimal = 0, _
     Optional ByRef IPPOI As Decimal = 0, _
     Optional ByRef IPPOI_DIN As Decimal = 0, _
     Optional ByRef THESEIS As Decimal = 0, _
     Optional ByRef PROTO_ETOS As Decimal = 0 _
        ) As Boolean

        Dim rsCarKey As New ADODB.Recordset
        With rsCarKey
            ' Client-side, forward-only, read-only cursor with a one-row cache, the same setup
            ' every lookup in this module uses, since each query asks for TOP 1.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' CarID is a Long, so it concatenates as a plain integer literal; with several
            ' matching rows only whichever one the server returns first is read.
            .Open("SELECT TOP 1 " & _
             "MARKA_KEFAL,SEIRA    ,MODEL," & _
             "SYNTEL,                         KYBIKA     ," & _
             "TAX_IPPOI,IPPOI,THESEIS,MODEL_YEAR " & _
             "FROM   CARKEY                                               " & _
             "WHERE  CAR_ID = " & CarID & _
             "                               ")

            FindCarData = False
            If .EOF = False Then
                ' Values are assigned straight from the fields with no NULL handling, so each
                ' selected column is expected to hold a value convertible to its output's type.
                Marka = .Fields("MARKA_KEFAL").Value
                Seira = .Fields("SEIRA").Value
                Model = .Fields("MODEL").Value
                KYB = .Fields("KYBIKA").Value
                IPPOI = .Fields("TAX_IPPOI").Value
                IPPOI_DIN = .Fields("IPPOI").Value
                THESEIS = .Fields("THESEIS").Value
                PROTO_ETOS = .Fields("MODEL_YEAR").Value
                IppoiVarSyntel = .Fields("SYNTEL").Value
                FindCarData = True
            End If
            '----------------------
            .Close()
        End With

        rsCarKey = Nothing

    End Function


    ''' <summary>
    ''' Looks up a CARKEY row by GROUP_ID and, when Paketo is nonzero, lets a package-specific
    ''' SYNTEL replace the one from CARKEY. The return value reports only whether the CARKEY row was
    ''' found; the package lookup does not change it and runs even when CARKEY had no match.
    ''' </summary>
    Function FindCarDataWithGroupID(ByVal GroupID As Long, _
                                    ByVal Paketo As Short, _
    Optional ByRef IppoiVarSyntel As Decimal = 0, _
    Optional ByRef MarkaSeira As String = "", _
    Optional ByRef Model As String = "", _
    Optional ByRef IPPOI As Decimal = 0, _
    Optional ByRef NCAP As Short = 0, _
    Optional ByRef ESP As Short = 0 _
    ) As Boolean

        Dim rsCarKey As New ADODB.Recordset
        With rsCarKey
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 " & _
             "MARKA_KEFAL,SEIRA,SYNTEL, TAX_IPPOI,             NCAP_ALL,ESP" & _
             "                        " & _
             "FROM   CARKEY                                    " & _
             "WHERE  GROUP_ID = " & GroupID & _
             "                " _
            )

            ' Unlike FindCarData, every output is reset first, so on a miss the caller gets empty
            ' strings and zeros rather than its own values.
            FindCarDataWithGroupID = False
            MarkaSeira = ""
            Model = ""
            IPPOI = 0
            IppoiVarSyntel = 0
            NCAP = 0
            ESP = 0

            If .EOF = False Then
                ' MarkaSeira is filled from MARKA_KEFAL and Model from SEIRA; no MODEL column is
                ' read here.
                MarkaSeira = .Fields("MARKA_KEFAL").Value
                Model = .Fields("SEIRA").Value
                IPPOI = .Fields("TAX_IPPOI").Value
                IppoiVarSyntel = .Fields("SYNTEL").Value
                NCAP = .Fields("NCAP_ALL").Value
                ' ESP becomes a 0/1 flag: 1 when the trimmed code is B, P, S or O, so ' S ' gives
                ' 1 while 'N' gives 0. FindNcapEspWithGroupID tests the same four codes in SQL.
                If Trim(.Fields("ESP").Value) = "B" Or _
                Trim(.Fields("ESP").Value) = "P" Or _
                Trim(.Fields("ESP").Value) = "S" Or Trim(.Fields("ESP").Value) = "O" Then
                    ESP = 1
                Else
                    ESP = 0
                End If
                FindCarDataWithGroupID = True
            End If
            '----------------------
            .Close()
        End With

        ' Package override: for GroupID 120 and Paketo 3, a matching row in
        ' infopad_VEHICLE_CARKEY_PACKAGE replaces IppoiVarSyntel; with no such row the CARKEY
        ' value, or the reset 0, stays.
        If Paketo <> 0 Then '7-4-008
            With rsCarKey
                .Open("SELECT TOP 1 " & _
                      "SYNTEL                   " & _
                      "FROM   infopad_VEHICLE_CARKEY_PACKAGE " & _
                      "WHERE  GROUP_ID    = " & GroupID & _
                      "  AND    PACKAGE_ID  = " & Paketo & _
                      "  " _
               )

                If .EOF = False Then
                    IppoiVarSyntel = .Fields("SYNTEL").Value
                End If

                .Close()
            End With
        End If


        rsCarKey = Nothing

    End Function


    ''' <summary>
    ''' Finds the GROUP_ID of the first CARKEY row matching MARKA_KEFAL, SEIRA and TAX_IPPOI;
    ''' GroupID is written only on a match, so when the function returns False it keeps the caller's
    ''' value.
    ''' </summary>
    Function FindCarGroupID(ByVal Marka As String, ByVal Seira As String, ByVal IPPOI As Decimal, ByRef GroupID As Integer) As Boolean

        Dim rsCarKey As New ADODB.Recordset
        With rsCarKey
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 GROUP_ID " & _
             "                 " & _
             "FROM   CARKEY                         " & _
             "WHERE  MARKA_KEFAL = '" & Replace(Marka, "'", "''") & "'  AND    " & _
             "SEIRA       = '" & Replace(Seira, "'", "''") & "'  AND    TAX_IPPOI   =  " & IPPOI & "   " _
            )

            FindCarGroupID = False
            If .EOF = False Then
                GroupID = .Fields("GROUP_ID").Value
                FindCarGroupID = True
            End If
            '----------------------
            .Close()
        End With

        rsCarKey = Nothing

    End Function

    ''' <summary>
    ''' Returns the group-wide maximum NCAP_ALL and whether any row in the group has an ESP code of
    ''' B, P, S or O, rather than reading only the first row as FindCarDataWithGroupID does.
    ''' </summary>
    Function FindNcapEspWithGroupID(ByVal GroupID As Long, _
    Optional ByRef NCAP As Short = 0, _
    Optional ByRef ESP As Short = 0 _
       ) As Boolean

        Dim rsCarKey As New ADODB.Recordset
        With rsCarKey
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' An aggregate with no GROUP BY always yields exactly one row, even when no CARKEY row
            ' has this GROUP_ID; ISNULL turns that empty MAX into 0, so an unknown group still
            ' returns True with NCAP 0 and ESP 0. Example: rows with NCAP_ALL 3 and 5 and ESP 'N'
            ' and ' S' give NCAP 5 and ESP 1.
            .Open("SELECT TOP 1 " & _
             " ISNULL(MAX(NCAP_ALL),0)                                                            AS NCAP, " & _
             "              ISNULL(MAX( CASE WHEN LTRIM(RTRIM(ESP)) IN ('B','P','S','O') THEN 1 ELSE 0 END),0) AS ESP " & _
             "  FROM   CARKEY  " & _
             "                                                           WHERE  GROUP_ID = " & GroupID & _
             "  " _
            )

            FindNcapEspWithGroupID = False
            NCAP = 0
            ESP = 0
            If .EOF = False Then
                NCAP = .Fields("NCAP").Value
                ESP = .Fields("ESP").Value
                FindNcapEspWithGroupID = True
            End If
            '----------------------
            .Close()
        End With

        rsCarKey = Nothing

    End Function


    ''' <summary>
    ''' Reports whether the history row for number Arith_Asfal with PR_PRAXI = 0 has a nonzero
    ''' TOTAL_XARTO. Klados 19 reads CARHIST and every other value reads PYRHIST; both columns are
    ''' aliased to XARTO so one read serves both tables.
    ''' </summary>
    Function AsfalHadXarto(ByVal Klados As Short, ByVal Arith_Asfal As Long) As Boolean
        Dim rsTeliko As New ADODB.Recordset

        AsfalHadXarto = False
        With rsTeliko
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            If Klados = 19 Then 'car mas
                .Open("SELECT TOP 1 CAR_MAS_TOTAL_XARTO AS XARTO " & _
                 "FROM CARHIST WHERE  CAR_MAS_NUMBER   = " & Arith_Asfal & _
                 "      AND    CAR_MAS_PR_PRAXI = 0                            ")
            Else
                .Open("SELECT TOP 1 PYR_MAS_TOTAL_XARTO AS XARTO " & _
                 "FROM PYRHIST WHERE  PYR_MAS_NUMBER   = " & Arith_Asfal & _
                 "      AND    PYR_MAS_PR_PRAXI = 0                            ")
            End If

            ' No matching row gives False, the same result as a row whose XARTO is 0.
            If .EOF = True Then
                .Close()
            Else
                If .Fields("XARTO").Value <> 0 Then AsfalHadXarto = True
                .Close()
            End If

        End With

        rsTeliko = Nothing

    End Function

    ''' <summary>
    ''' Computes the age from HmGenn to HmYpol, rounds it to whole years at the half-year mark into
    ''' AsfEth, and returns the unrounded month and day remainders through AsfMines and AsfMeres.
    ''' </summary>
    Sub FindAsfHlikia(ByVal HmGenn As String, ByVal HmYpol As String, ByRef AsfEth As Short, _
    Optional ByRef AsfMines As Short = 0, Optional ByRef AsfMeres As Short = 0)

        Dim HmAs As String

        'FindAsfHlikia ypologizei tin ilikia ws tin mera tou asfalismatos
        '8/2/2001 allages fakelos
        HmAs = "00000000"

        ' The F_AGE_YYYY_MM_DD result is read as eight digits: years in positions 1-4, months in
        ' 5-6, days in 7-8; it overwrites the preset string above.
        HmAs = F_AGE_YYYY_MM_DD(HmGenn, HmYpol)

        AsfEth = 0

        Dim Eth, Mines, Meres As Short

        Eth = System.Convert.ToInt16(CDec(Mid(HmAs, 1, 4)))
        Mines = System.Convert.ToInt16(CDec(Mid(HmAs, 5, 2)))
        Meres = System.Convert.ToInt16(CDec(Mid(HmAs, 7, 2)))

        AsfMines = Mines
        AsfMeres = Meres

        ' Under 6 months rounds down, over 6 rounds up, and exactly 6 months rounds up only past
        ' day 15: 34 years 6 months 15 days gives 34, while 34 years 6 months 16 days gives 35.
        If Mines < 6 Then
            AsfEth = Eth
        ElseIf Mines > 6 Then
            AsfEth = Eth + 1
        ElseIf Mines = 6 Then
            If Meres <= 15 Then
                AsfEth = Eth
            Else
                AsfEth = Eth + 1
            End If
        End If

        ' An age that rounds to 0, such as 0 years 3 months, is reported as 1.
        If AsfEth = 0 Then AsfEth = 1


    End Sub

    ''' <summary>
    ''' Copies the PELCIF row identified by PrevPELCIF and PrevPELKATHG into category NewPELKATHG
    ''' under a newly numbered PEL_CIF, with PEL_PRAKTORAS set to NewPraCif. Categories 30 and 31
    ''' map to each other; for any other PrevPELKATHG, NewPELKATHG keeps whatever the caller passed
    ''' in.
    ''' </summary>
    Sub OpenPelathInNewKathg(ByRef PrevPELCIF As Integer, ByVal PrevPELKATHG As Integer, _
                                            ByVal NewPraCif As Integer, _
                                            ByRef NewPELCIF As Integer, _
                                            ByRef NewPELKATHG As Integer _
                                            )

        Dim A, NewNumber As Integer
        Dim NewCif, NewCifStr, StrSQL As String
        Dim rs As New ADODB.Recordset
        Dim X As Exception


        If PrevPELKATHG = 30 Then NewPELKATHG = 31
        If PrevPELKATHG = 31 Then NewPELKATHG = 30

' Retry target: a duplicate-key failure on the insert jumps back here to re-read the highest
' number and try the next one.
Again:
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Numbering is per category: only the highest PEL_CIF already in the target category
            ' is read.
            .Open("SELECT TOP 1 PEL_CIF " & _
             "                    " & _
             "FROM     PELCIF                          " & _
             "WHERE    PEL_KATHG = " & NewPELKATHG & _
             " ORDER BY PEL_CIF DESC " & _
             "                   " _
            )

            If .EOF = True Then
                ' An empty category starts numbering at 1.
                NewNumber = 1
            Else
                A = .Fields("PEL_CIF").Value
                NewCif = A.ToString.Trim
                NewCif = NewCif.Trim()
                ' The last character of the highest CIF is dropped before adding 1, so 1000457
                ' becomes 100045 and the next number is 100046; the value inserted is whatever
                ' NewPELCIF holds after Check_Digit.
                NewCifStr = Mid(NewCif, 1, Len(NewCif) - 1)
                NewNumber = System.Convert.ToInt32(CDec(NewCifStr))
                NewNumber = NewNumber + 1
            End If
            '----------------------
            .Close()
        End With

        NewPELCIF = NewNumber

        Check_Digit(1, NewPELCIF)

        ' INSERT ... SELECT copies every listed column from the source row, substituting only
        ' PEL_CIF, PEL_KATHG and PEL_PRAKTORAS, so both column lists must stay in the same order.
        ' If no row matches PrevPELCIF and PrevPELKATHG, nothing is inserted and no error is
        ' raised.
        StrSQL = "INSERT INTO PELCIF " & _
             "             (PEL_CIF          ," & _
             "       PEL_KATHG        ," & _
             "       PEL_KEYON        ," & _
             "       PEL_EPON         ," & _
             "       PEL_ONOM         ," & _
             "       PEL_PATRON       ," & _
             "       PEL_ODOS         ," & _
             "       PEL_ODARI        ," & _
             "       PEL_POLIS        ," & _
             "       PEL_PERIOX       ," & _
             "       PEL_TAXKO        ," & _
             "       PEL_AFM          ," & _
             "       PEL_MYF          ," & _
             "       PEL_ADT          ," & _
             "       PEL_CODOY        ," & _
             "       PEL_MHNDIAK      ," & _
             "       PEL_CODEPAG      ," & _
             "       PEL_THLEF        ," & _
             "       PEL_FAX          ," & _
             "       PEL_MOBILE       ," & _
             "       PEL_EMAIL        ," & _
             "       PEL_SYSTINON     ," & _
             "       PEL_PRAKTORAS    ," & _
             "       PEL_EPIK_ODOS    ," & _
             "       PEL_EPIK_ODARI   ," & _
             "       PEL_EPIK_POLIS   ," & _
             "       PEL_EPIK_TAXKO   ," & _
             "       PEL_EPIK_PERIOX  ," & _
             "       PEL_EPIK_THLEF   ," & _
             "       PEL_EPIK_YPEF    ," & _
             "       PEL_SXOLIA       ," & _
             "       PEL_PLHROM       ," & _
             "       PEL_HMGEN        ," & _
             "       PEL_OIK_KATAST   ," & _
             "       PEL_CODE_TEKN    ," & _
             "       PEL_FYLO         ," & _
             "       PEL_IDIOS        ," & _
             "       PEL_EKTYP_EPIK   ," & _
             "       PEL_NOMMORF      ," & _
             "       PEL_ADRAN        ," & _
             "       PEL_HM_ENHM      ," & _
             "       PEL_CIF_KEY      ," & _
             "       PEL_OLD_EPON     ," & _
             "       PEL_OLD_ONOM     ," & _
             "       PEL_OLD_PATRON   ," & _
             "       PEL_OLD_ODOS     ," & _
             "       PEL_OLD_ODARI    ," & _
             "       PEL_OLD_POLIS    ," & _
             "       PEL_OLD_PERIOX   ," & _
             "       PEL_OLD_TAXKO    ," & _
             "       PEL_OLD_AFM      ," & _
             "       PEL_OLD_ADT      ," & _
             "       PEL_OLD_CODOY    ," & _
             "       PEL_OLD_CODEPAG  ," & _
             "       PEL_OLD_THLEF    ," & _
             "       PEL_OLD_MOBILE   ," & _
             "       PEL_DATA_EKR     ," & _
             "       PEL_NEW_CIF      ," & _
             "       PEL_USERID       ," & _
             "       PEL_OLD_CIF      " & _
             ") " & _
             "SELECT " & NewPELCIF & " AS PEL_CIF  ," & _
             "       " & NewPELKATHG & " AS PEL_KATHG," & _
             "       PEL_KEYON        ," & _
             "       PEL_EPON         ," & _
             "       PEL_ONOM         ," & _
             "       PEL_PATRON       ," & _
             "       PEL_ODOS         ," & _
             "       PEL_ODARI        ," & _
             "       PEL_POLIS        ," & _
             "       PEL_PERIOX       ," & _
             "       PEL_TAXKO        ," & _
             "       PEL_AFM          ," & _
             "       PEL_MYF          ," & _
             "       PEL_ADT          ," & _
             "       PEL_CODOY        ," & _
             "       PEL_MHNDIAK      ," & _
             "       PEL_CODEPAG      ," & _
             "       PEL_THLEF        ," & _
             "       PEL_FAX          ," & _
             "       PEL_MOBILE       ," & _
             "       PEL_EMAIL        ," & _
             "       PEL_SYSTINON     ," & _
             "       " & NewPraCif & " AS PEL_PRAKTORAS ," & _
             "       PEL_EPIK_ODOS    ," & _
             "       PEL_EPIK_ODARI   ," & _
             "       PEL_EPIK_POLIS   ," & _
             "       PEL_EPIK_TAXKO   ," & _
             "       PEL_EPIK_PERIOX  ," & _
             "       PEL_EPIK_THLEF   ," & _
             "       PEL_EPIK_YPEF    ," & _
             "       PEL_SXOLIA       ," & _
             "       PEL_PLHROM       ," & _
             "       PEL_HMGEN        ," & _
             "       PEL_OIK_KATAST   ," & _
             "       PEL_CODE_TEKN    ," & _
             "       PEL_FYLO         ," & _
             "       PEL_IDIOS        ," & _
             "       PEL_EKTYP_EPIK   ," & _
             "       PEL_NOMMORF      ," & _
             "       PEL_ADRAN        ," & _
             "       PEL_HM_ENHM      ," & _
             "       PEL_CIF_KEY      ," & _
             "       PEL_OLD_EPON     ," & _
             "       PEL_OLD_ONOM     ," & _
             "       PEL_OLD_PATRON   ," & _
             "       PEL_OLD_ODOS     ," & _
             "       PEL_OLD_ODARI    ," & _
             "       PEL_OLD_POLIS    ," & _
             "       PEL_OLD_PERIOX   ," & _
             "       PEL_OLD_TAXKO    ," & _
             "       PEL_OLD_AFM      ," & _
             "       PEL_OLD_ADT      ," & _
             "       PEL_OLD_CODOY    ," & _
             "       PEL_OLD_CODEPAG  ," & _
             "       PEL_OLD_THLEF    ," & _
             "       PEL_OLD_MOBILE   ," & _
             "       PEL_DATA_EKR     ," & _
             "       PEL_NEW_CIF      ," & _
             "       PEL_USERID       ," & _
             "       PEL_OLD_CIF        " & _
             "FROM   PELCIF             " & _
             "WHERE  PEL_CIF   = " & PrevPELCIF & " AND    PEL_KATHG = " & PrevPELKATHG & " "

        ' An error whose message contains 'Dupl', compared case-insensitively, is taken as the
        ' number having been claimed by another insert and triggers a retry; every other error is
        ' rethrown unchanged.
        Try
            connSERVER.Execute(StrSQL)
        Catch X
            If InStr(X.Message, "Dupl", CompareMethod.Text) > 0 Then
                GoTo Again
            End If
            Throw
        End Try

        rs = Nothing

    End Sub

    ''' <summary>
    ''' Converts DIARK_POSO, the amount for one period, to a yearly amount rounded to 2 decimals.
    ''' AsfDiarkeia 88 returns the amount as it is, 0 or 99 derive the period from the start and end
    ''' dates, and any other value is taken as the period in months.
    ''' </summary>
    Function Calculate_Etis_Poso(ByVal AsfDiarkeia As Short, ByVal DIARK_POSO As Decimal, ByVal HmEnarks As String, ByVal HmLhks As String) As Decimal

        Dim Diarkeia As Short
        Dim DiarkeiaMIN As Short
        Dim Moria As Decimal
        Dim Temp1 As Decimal
        Dim DiffENAR_LIX As Short
        Dim Temp2 As Short

        Calculate_Etis_Poso = 0

        If AsfDiarkeia = 0 Or AsfDiarkeia = 99 Then
        ElseIf AsfDiarkeia = 88 Then '6/1/2009
            Calculate_Etis_Poso = DIARK_POSO
            Exit Function
        Else
            Calculate_Etis_Poso = 0
            ' Month path: AsfDiarkeia 6 with DIARK_POSO 150 gives 150 * 12 / 6 = 300.00.
            Moria = DIARK_POSO * 12 / AsfDiarkeia
            Calculate_Etis_Poso = My_Rounding(Moria, 2, True)
            Exit Function
        End If

        Diarkeia = 0
        DiarkeiaMIN = 0

        ' Dates are read as YYYYMMDD. When start and end fall on the same day of the month, the
        ' period is counted in whole months and scaled to 12, so 20230115 to 20230715 is 6 months
        ' and 150 becomes 300.
        If CDec(Microsoft.VisualBasic.Mid(HmLhks, 7, 2)) = CDec(Microsoft.VisualBasic.Mid(HmEnarks, 7, 2)) Then
            Dim MenesEnarkshs, MenesLhkshs As Decimal
            MenesEnarkshs = Microsoft.VisualBasic.Mid(HmEnarks, 1, 4)
            MenesEnarkshs = MenesEnarkshs * 12
            MenesEnarkshs = MenesEnarkshs + CDec(Microsoft.VisualBasic.Mid(HmEnarks, 5, 2))

            ' Diarkeia is a Short, so the year * 12 step has to stay within 32767; a year of 2024
            ' gives 24288.
            Diarkeia = System.Convert.ToInt16(CDec(Microsoft.VisualBasic.Mid(HmLhks, 1, 4)))
            Diarkeia = Diarkeia * 12
            Diarkeia = Diarkeia + CDec(Microsoft.VisualBasic.Mid(HmLhks, 5, 2))

            Diarkeia = Diarkeia - MenesEnarkshs
            DiarkeiaMIN = 12
        Else 'sto xasimo

            ' On the other path the base is 366 when the start year is divisible by 4 and 365
            ' otherwise; only the start year is checked, and the period is whatever count
            ' Date_Diff returns.
            DiffENAR_LIX = System.Convert.ToInt16(CDec(Microsoft.VisualBasic.Mid(HmEnarks, 1, 4)))

            'BISECTILE
            If DiffENAR_LIX Mod 4 = 0 Then
                DiarkeiaMIN = 366
            Else
                DiarkeiaMIN = 365
            End If

            Diarkeia = Date_Diff(HmEnarks, HmLhks)

        End If

        'στα πολυ παλια car asfaleies εχει DIARKEIA = 0 & DIARK_POSO=0
        If Diarkeia = 0 Then Diarkeia = 1

        'REFORM 31/8/2012
        Calculate_Etis_Poso = 0
        ' Day path: DIARK_POSO 100, start year 2023 and a Date_Diff result of 73 give 100 * 365 /
        ' 73 = 500.00, and a whole-month period of 12 returns the amount unchanged.
        Temp1 = (DIARK_POSO * DiarkeiaMIN) / Diarkeia
        Temp2 = 2
        Calculate_Etis_Poso = NUMERIC_FUNCTIONS.My_Rounding(Temp1, Temp2, True)

    End Function

    'REFORM 5/10
    Function KalypshTyposOK_Texnikes(ByVal KLADOS As Short, ByVal Typos As Short, ByVal Kalyps As Short) As Boolean

        ' Returns True when PYRKALYPS has a row for KLADOS and Kalyps whose SKA_EIDOS equals Typos
        ' written as text (Typos 5 matches '5') and whose SKA_ADRAN is not 1; rows with a NULL
        ' SKA_ADRAN fail the <> test in SQL and never match. With no such row the function returns
        ' False.
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1


            .Open("SELECT TOP 1 SKA_KALYPS " & _
                  "                            FROM   PYRKALYPS " & _
                  "                                   WHERE  SKA_ADRAN <> 1 " & _
                  "                              AND    SKA_KLADOS =  " & KLADOS & _
                  "  AND    SKA_KALYPS =  " & Kalyps & _
                  "  AND    SKA_EIDOS  = '" & Typos.ToString.Trim() & "' " _
                )


            If .EOF = True Then
                KalypshTyposOK_Texnikes = False
                .Close()
            Else
                KalypshTyposOK_Texnikes = True
                .Close()
            End If
            '----------------------
        End With

        rs = Nothing

    End Function

End Module
