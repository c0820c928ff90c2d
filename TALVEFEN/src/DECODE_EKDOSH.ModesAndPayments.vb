' Holds a set of mode codes, two discount/surcharge record shapes and a group of database helpers
' that all work through the shared ADO connection connSERVER, so that connection must be open
' before any function here is called. Each lookup builds its own Recordset and opens SQL made by
' concatenating its numeric arguments. It reads at most the first returned row and reports through
' a Boolean result plus ByRef outputs, which are set to zero or a default when nothing is found.
' Update_EisprEtair_Aithsh is the one writer: it copies payment details and instalment rows from
' application tables onto an issued contract.
#Region "Option Definitions and Namespace Imports "

Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System
Imports System.String

#End Region

#Region "Declarations "

Partial Module DECODE_EKDOSH

#Region "Types & Constants "

    '-------------------------------------------------------------------------------------------
    Public Enum AUT_ASFAL_MODE As Short
        ''' <summary>
        ''' Values are stored as Short. The first group runs 50 to 52.
        ''' </summary>
        EKDOSH_MODE = 50
        PROSTH_PRAXEΙS = 51
        ANANEWSH_MODE = 52

        ''' <summary>
        ''' Each ANALAM_ member is exactly 10 above its counterpart in the first group, so 50/51/52
        ''' pair with 60/61/62.
        ''' </summary>
        ANALAM_EKDOSH_MODE = 60
        ANALAM_PROSTH_PRAXEΙS = 61
        ANALAM_ANANEWSH_MODE = 62

        ''' <summary>
        ''' Stands alone at 71 and has no counterpart in the 50 or 60 groups.
        ''' </summary>
        EKXOR_PROSTH_PRAXEΙS = 71

    End Enum
    '------------------------------------------------------------

    '------------------------------------------------------------

    Structure Ekpt_Rec
        ''' <summary>
        ''' Only the code and the existence flag are typed. Percentage, amount and end date are kept
        ''' as String, so any arithmetic on them needs an explicit conversion.
        ''' </summary>
        Dim Ekpt_Code As Short
        Dim Ekpt_Perigr As String
        Dim Ekpt_Pososto As String
        Dim Ekpt_Poso As String
        Dim Ekpt_Hm_Lhks As String
        Dim Ekpt_ExistsInMaster As Boolean
    End Structure

    ''' <summary>
    ''' Has the same field layout as Ekpt_Rec, member for member, with the Epiv_ prefix in place of
    ''' Ekpt_.
    ''' </summary>
    Structure Epiv_Rec
        Dim Epiv_Code As Short
        Dim Epiv_Perigr As String
        Dim Epiv_Pososto As String
        Dim Epiv_Poso As String
        Dim Epiv_Hm_Lhks As String
        Dim Epiv_ExistsInMaster As Boolean
    End Structure

#End Region

#Region "Functions "
    '-------------------------------------------------------------------------------------------

    Public Function get_asfal_ap_is_printed(ByVal Klad As Short, ByVal ArxAsfal As Long, _
                                    ByVal Number As Long, ByRef DatePrinted As String) _
                                            As Boolean
        ' A forward-only, read-only client cursor is enough here, because the method reads a
        ' single column from at most one row.
        Dim rsEkd As New ADODB.Recordset
        Dim HmDanias As String = ""

        ' The result starts as False, so every path that finds nothing, including a Klad other
        ' than 19, reports not printed.
        get_asfal_ap_is_printed = False

        ' The query runs only when Klad equals 19. For any other value no Recordset is opened and
        ' DatePrinted keeps whatever the caller passed in.
        If Klad = 19 Then

            With rsEkd
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
                .LockType = ADODB.LockTypeEnum.adLockReadOnly
                .ActiveConnection = connSERVER
                .CacheSize = 1
                .PageSize = 1

                ' ArxAsfal and Number are Long values, so only digits and an optional minus sign
                ' reach the SQL text. Only rows with CAR_MAS_PR_PRAXI = 0 are considered.
                .Open("SELECT TOP 1 CAR_MAS_DATE_PRINTED " & _
                    "             FROM   CARHIST                                " & _
                    "             WHERE  CAR_MAS_ARX_ASFAL = " & ArxAsfal & " " & _
                    " AND    CAR_MAS_NUMBER    = " & Number & " " & _
                    " AND    CAR_MAS_PR_PRAXI  = 0                   ")

                ' A matching row whose print date is NULL still counts as not printed, and
                ' DatePrinted is left untouched in that case.
                If Not .EOF Then
                    If Not IsDBNull(.Fields("CAR_MAS_DATE_PRINTED").Value) Then
                        DatePrinted = .Fields("CAR_MAS_DATE_PRINTED").Value
                        get_asfal_ap_is_printed = True
                    End If
                End If

                ' The Close sits inside the Klad = 19 branch because that is the only branch that
                ' opened the Recordset.
                .Close()
            End With
        End If

    End Function

    '-------------------------------------------------------------------------------------------

    Function get_pr_shma_is_printed(ByVal Klad As Short, ByVal ArxAsfal As Long, ByVal Number As Long) As Boolean
        ' Follows the same pattern as get_asfal_ap_is_printed, but it only reports whether a row
        ' exists and returns no value.
        Dim rsEkd As New ADODB.Recordset
        Dim HmDanias As String = ""
        get_pr_shma_is_printed = False
        ' As in the print-date lookup, any Klad other than 19 returns False without touching the
        ' database.
        If Klad = 19 Then
            With rsEkd
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
                .LockType = ADODB.LockTypeEnum.adLockReadOnly
                .ActiveConnection = connSERVER
                .CacheSize = 1
                .PageSize = 1

                ' The WHERE clause keeps only rows with a positive CAR_MAS_PR_SHMA. Any row
                ' returned therefore already satisfies the condition, and the result becomes True.
                .Open("SELECT TOP 1 CAR_MAS_PR_SHMA " & _
                    "                  FROM   CARHIST                                " & _
                    "                  WHERE  CAR_MAS_ARX_ASFAL = " & ArxAsfal & " " & _
                    " AND    CAR_MAS_NUMBER    = " & Number & " " & _
                    " AND    CAR_MAS_PR_PRAXI  = 0                   " & _
                    "AND    CAR_MAS_PR_SHMA   > 0                   " & _
                    "AND    CAR_MAS_PR_SHMA IS NOT NULL             ")

                If Not .EOF Then
                    If Not IsDBNull(.Fields("CAR_MAS_PR_SHMA").Value) Then
                        get_pr_shma_is_printed = True
                    End If
                End If

                .Close()
            End With
        End If

    End Function

    '-------------------------------------------------------------------------------------------
    Function get_pyrpaket_ananeo_params(ByVal Klados As Short, _
                                               ByVal inPAKET_CODE As Short, _
                                               ByRef NewPaket As Short) As Boolean

        ' Looks up, for a branch and package code, the package stored in PYRSPA_NEW_PAKET.
        Dim LrsPyrPAKAA As New ADODB.Recordset

        With LrsPyrPAKAA
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Klados and inPAKET_CODE are Short, so they are concatenated as plain numbers.
            .Open("SELECT   TOP 1 PYRSPA_NEW_PAKET                   " & _
                  "FROM     PYRPAKETAA                               " & _
                  "WHERE    PYRSPA_KLADOS = " & Klados & "     " & _
                  "AND      PYRSPA_PAKET  = " & inPAKET_CODE & "     ")

            ' RecordCount can be relied on here because the cursor is client-side. With no
            ' matching row, NewPaket is forced to 0 and False is returned, so callers can tell a
            ' lookup miss from a stored value.
            If LrsPyrPAKAA.RecordCount = 0 Then
                NewPaket = 0
                get_pyrpaket_ananeo_params = False
            Else
                NewPaket = LrsPyrPAKAA.Fields("PYRSPA_NEW_PAKET").Value
                get_pyrpaket_ananeo_params = True
            End If

            .Close()
        End With

    End Function

    '-------------------------------------------------------------------------------------------

    Function Update_EisprEtair_Aithsh(ByVal AitKlados As Short, _
                                      ByVal AitAithshNum As Long, _
                                      ByVal AitSymvNumber As Long) As Boolean

        ' Four Recordsets are used in sequence: reading the application, updating the contract,
        ' the insert target, and the instalment source.
        Dim rsPyrAit As New ADODB.Recordset
        Dim rsUpdate As New ADODB.Recordset
        Dim rsEis As New ADODB.Recordset
        Dim rsEis_Upd As New ADODB.Recordset

        Dim Eispr_Klados As Short = 0
        Dim Eispr_Number As Long = 0
        Dim Eispr_Pr_Praxi As Long
        Dim Eispr_Arx_Asfal As Long = 0
        Dim Eispr_Dosi As Short = 0
        Dim Eispr_Hm_Enarks As String = ""
        Dim Eispr_Hm_Lhks As String = ""


        ' In this Dim list only the last name carries As Decimal. Under VB.NET rules all seven
        ' names share that Decimal type.
        Dim Eispr_Total_Olika, _
        Eispr_Oliproμh_1, _
        Eispr_Oliproμh_2, _
        Eispr_Oliproμh_3, _
        Eispr_Oliproμh_4, _
        Eispr_Oliproμh_5, _
        Eispr_Oliproμh_6 As Decimal

        Dim Eispr_Promh_Given As Short = 0
        Dim Eispr_Hm_Plhr As String = ""
        Dim Eispr_Ar_Plhr As Short = 0
        Dim Eispr_Poso_Plhr, Eispr_Poso_Prokat As Decimal
        Dim Eispr_Telikh_Plhr As Short = 0
        Dim Eispr_Plithos_Dos As Short = 0
        Dim Eispr_Symv_Diark As String = ""
        Dim Eispr_Symv_Hm_Enarks As String = ""
        Dim Eispr_Symv_Hm_Lhks As String = ""
        Dim Eispr_Symv_Total_Olika As Decimal

        Dim PYR_MAS_TROPOS_PLHR As Short = 0
        Dim PYR_MAS_ARITH_CARD As String = ""
        Dim PYR_MAS_CVV2 As Long = 0
        Dim PYR_MAS_CARD_OWNER As String = ""
        Dim PYR_MAS_HM_LHKS_CARD As String = ""
        Dim PYR_MAS_PLHR_IBAN As String = ""
        Dim PYR_MAS_EIDOS_CARD As Short = 0
        Dim PYR_MAS_TRAPEZA As Short = 0
        Dim PYR_MAS_TELIKH_PLHR As Short = 0
        Dim PYR_MAS_PAK_TRAP As Long = 0

        '==================================
        'anazhthsh aithshs ston PYRAITHSH
        '==================================
        With rsPyrAit
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The application is located by branch and application number. The payment details
            ' read here feed the UPDATE that follows, so this read has to come first.
            .Open("SELECT TOP 1  *                                                      " & _
                  "FROM   PYRAITHSH                                                     " & _
                  "WHERE  PYR_MAS_KLAD     = " & AitKlados & " " & _
                  "AND    PYR_MAS_NUMBER   = " & AitAithshNum & " " & _
                  "")

            If Not .EOF Then
                PYR_MAS_TROPOS_PLHR = .Fields("PYR_MAS_TROPOS_PLHR").Value
                PYR_MAS_ARITH_CARD = .Fields("PYR_MAS_ARITH_CARD").Value
                PYR_MAS_CVV2 = .Fields("PYR_MAS_CVV2").Value
                PYR_MAS_CARD_OWNER = .Fields("PYR_MAS_CARD_OWNER").Value
                PYR_MAS_HM_LHKS_CARD = .Fields("PYR_MAS_HM_LHKS_CARD").Value
                PYR_MAS_PLHR_IBAN = .Fields("PYR_MAS_PLHR_IBAN").Value
                PYR_MAS_EIDOS_CARD = .Fields("PYR_MAS_EIDOS_CARD").Value
                PYR_MAS_TRAPEZA = .Fields("PYR_MAS_TRAPEZA").Value
                PYR_MAS_TELIKH_PLHR = .Fields("PYR_MAS_TELIKH_PLHR").Value
                PYR_MAS_PAK_TRAP = .Fields("PYR_MAS_PAK_TRAP").Value
            Else
                .Close()
                Exit Function
            End If

            .Close()
        End With

        'ενημέρωση εγγραφής με τα υπόλοιπα στοιχεία
        With rsUpdate
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The UPDATE runs as an action query through Recordset.Open, so no rows come back. It
            ' targets the contract row keyed by AitSymvNumber. If that row does not exist, nothing
            ' is changed and the method carries on. String fields have single quotes doubled so
            ' that a value such as an owner name containing an apostrophe stays inside its SQL
            ' literal.
            .Open("UPDATE PYREKDOSH                                                       " & _
                  "SET    PYR_MAS_TROPOS_PLHR  = " & PYR_MAS_TROPOS_PLHR & "     " & _
                  ",    PYR_MAS_ARITH_CARD   = '" & VB.Replace(PYR_MAS_ARITH_CARD, "'", "''") & "'    " & _
                  ",    PYR_MAS_CVV2         = " & PYR_MAS_CVV2 & "     " & _
                  ",    PYR_MAS_CARD_OWNER   = '" & VB.Replace(PYR_MAS_CARD_OWNER, "'", "''") & "'    " & _
                  ",    PYR_MAS_HM_LHKS_CARD = '" & VB.Replace(PYR_MAS_HM_LHKS_CARD, "'", "''") & "'    " & _
                  ",    PYR_MAS_PLHR_IBAN    = '" & VB.Replace(PYR_MAS_PLHR_IBAN, "'", "''") & "'    " & _
                  ",    PYR_MAS_EIDOS_CARD   = " & PYR_MAS_EIDOS_CARD & "     " & _
                  ",    PYR_MAS_TRAPEZA      = " & PYR_MAS_TRAPEZA & "     " & _
                  ",    PYR_MAS_TELIKH_PLHR  = " & PYR_MAS_TELIKH_PLHR & "     " & _
                  ",    PYR_MAS_PAK_TRAP     = " & PYR_MAS_PAK_TRAP & "   " & _
                  "WHERE  PYR_MAS_KLAD     = " & AitKlados & "   " & _
                  "AND    PYR_MAS_NUMBER   = " & AitSymvNumber & "   " & _
                  "")
        End With

        '==================================
        'dhmioyrgia eggrafhs ston EISPRDOSEIS
        '==================================
        With rsEis
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The Recordset is opened as a keyset with optimistic locking only so that AddNew can
            ' append rows to EISPRDOSEIS. The TOP 1 row it fetches is never read.
            .Open("SELECT TOP 1  *   FROM   EISPRDOSEIS")
        End With

        '=====================================
        'Kathe eisprajh ths aithshs
        '=====================================
        With rsEis_Upd
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Each instalment row stored under the application number becomes one new row under
            ' the contract number. For example, three rows here produce three inserts.
            .Open("SELECT  *                                                            " & _
                  " FROM   EISPRDOSEIS_AIT                                               " & _
                  " WHERE  EISPR_KLADOS     = " & AitKlados & "  " & _
                  " AND    EISPR_NUMBER     = " & AitAithshNum & "  " & _
                  " ")

            '-----Διαβασμα για καθε εισπραξη της αιτησης
            While Not rsEis_Upd.EOF
                ' The source row's key columns are read into locals. The insert below, however,
                ' takes its branch from AitKlados and its number from AitSymvNumber, and zeroes
                ' EISPR_PR_PRAXI and EISPR_ARX_ASFAL.
                Eispr_Klados = rsEis_Upd.Fields("EISPR_KLADOS").Value
                Eispr_Number = rsEis_Upd.Fields("EISPR_NUMBER").Value
                Eispr_Pr_Praxi = rsEis_Upd.Fields("EISPR_PR_PRAXI").Value
                Eispr_Arx_Asfal = rsEis_Upd.Fields("EISPR_ARX_ASFAL").Value
                Eispr_Dosi = rsEis_Upd.Fields("EISPR_DOSI").Value
                Eispr_Hm_Enarks = rsEis_Upd.Fields("EISPR_HM_ENARKS").Value
                Eispr_Hm_Lhks = rsEis_Upd.Fields("EISPR_HM_LHKS").Value
                Eispr_Total_Olika = rsEis_Upd.Fields("EISPR_TOTAL_OLIKA").Value
                ' Σ.Ο. ΠΡΟΜΗΘΕΙΩΝ ΑΝΑ ΤΡΙΜΗΝΟ
                Eispr_Oliproμh_1 = rsEis_Upd.Fields("EISPR_OLIPROMH_1").Value
                Eispr_Oliproμh_2 = rsEis_Upd.Fields("EISPR_OLIPROMH_2").Value
                Eispr_Oliproμh_3 = rsEis_Upd.Fields("EISPR_OLIPROMH_3").Value
                Eispr_Oliproμh_4 = rsEis_Upd.Fields("EISPR_OLIPROMH_4").Value
                Eispr_Oliproμh_5 = rsEis_Upd.Fields("EISPR_OLIPROMH_5").Value
                Eispr_Oliproμh_6 = rsEis_Upd.Fields("EISPR_OLIPROMH_6").Value

                Eispr_Promh_Given = rsEis_Upd.Fields("EISPR_PROMH_GIVEN").Value
                Eispr_Hm_Plhr = rsEis_Upd.Fields("EISPR_HM_PLHR").Value
                Eispr_Ar_Plhr = rsEis_Upd.Fields("EISPR_AR_PLHR").Value
                Eispr_Poso_Plhr = rsEis_Upd.Fields("EISPR_POSO_PLHR").Value
                Eispr_Poso_Prokat = rsEis_Upd.Fields("EISPR_POSO_PROKAT").Value
                Eispr_Telikh_Plhr = rsEis_Upd.Fields("EISPR_TELIKH_PLHR").Value
                Eispr_Plithos_Dos = rsEis_Upd.Fields("EISPR_PLITHOS_DOS").Value
                Eispr_Symv_Diark = rsEis_Upd.Fields("EISPR_SYMV_DIARK").Value
                Eispr_Symv_Hm_Enarks = rsEis_Upd.Fields("EISPR_SYMV_HM_ENARKS").Value
                Eispr_Symv_Hm_Lhks = rsEis_Upd.Fields("EISPR_SYMV_HM_LHKS").Value
                Eispr_Symv_Total_Olika = rsEis_Upd.Fields("EISPR_SYMV_TOTAL_OLIKA").Value

                'μεγαφορα στοιχειων εισπραξης στην κυριως εκδοση
                With rsEis
                    .AddNew()

                    .Fields("EISPR_KLADOS").Value = AitKlados
                    ' CDec converts the Long contract number before it is assigned to the field.
                    .Fields("EISPR_NUMBER").Value = CDec(AitSymvNumber)
                    .Fields("EISPR_PR_PRAXI").Value = 0
                    .Fields("EISPR_ARX_ASFAL").Value = 0
                    .Fields("EISPR_DOSI").Value = Eispr_Dosi
                    .Fields("EISPR_HM_ENARKS").Value = Eispr_Hm_Enarks
                    .Fields("EISPR_HM_LHKS").Value = Eispr_Hm_Lhks
                    .Fields("EISPR_TOTAL_OLIKA").Value = Eispr_Total_Olika
                    .Fields("EISPR_OLIPROMH_1").Value = Eispr_Oliproμh_1
                    .Fields("EISPR_OLIPROMH_2").Value = Eispr_Oliproμh_2
                    .Fields("EISPR_OLIPROMH_3").Value = Eispr_Oliproμh_3
                    .Fields("EISPR_OLIPROMH_4").Value = Eispr_Oliproμh_4
                    .Fields("EISPR_OLIPROMH_5").Value = Eispr_Oliproμh_5
                    .Fields("EISPR_OLIPROMH_6").Value = Eispr_Oliproμh_6
                    .Fields("EISPR_PROMH_GIVEN").Value = Eispr_Promh_Given
                    .Fields("EISPR_HM_PLHR").Value = Eispr_Hm_Plhr
                    .Fields("EISPR_AR_PLHR").Value = Eispr_Ar_Plhr
                    .Fields("EISPR_POSO_PLHR").Value = Eispr_Poso_Plhr
                    .Fields("EISPR_POSO_PROKAT").Value = Eispr_Poso_Prokat
                    .Fields("EISPR_TELIKH_PLHR").Value = Eispr_Telikh_Plhr
                    .Fields("EISPR_PLITHOS_DOS").Value = Eispr_Plithos_Dos
                    .Fields("EISPR_SYMV_DIARK").Value = Eispr_Symv_Diark
                    .Fields("EISPR_SYMV_HM_ENARKS").Value = Eispr_Symv_Hm_Enarks
                    .Fields("EISPR_SYMV_HM_LHKS").Value = Eispr_Symv_Hm_Lhks
                    .Fields("EISPR_SYMV_TOTAL_OLIKA").Value = Eispr_Symv_Total_Olika

                    ' Update is called once per row inside the loop. With optimistic locking and
                    ' no batch mode, each copied instalment is written as soon as it is added.
                    .Update()

                End With

                rsEis_Upd.MoveNext()
            End While
            ' Both the insert recordset and the instalment reader are closed here.
            rsEis.Close()
            ' The instalment reader stays open until the loop has passed its last row.
            rsEis_Upd.Close()
        End With
        ' True is returned whenever the application was found, even when it had no instalment rows
        ' to copy.
        Update_EisprEtair_Aithsh = True
    End Function

    '-------------------------------------------------------------------------------------------
    Public Function get_taxko_xrh_edra(ByVal tak_taxko As Int32, ByVal xrhsh As Short, _
                                                           ByVal etos As Short, ByVal mhnas As Short, _
                                                           ByRef Edra As Short) As Boolean
        ' Finds the TAK_EDRA value in force for a given TAK_TAXKO and TAK_XRH at a given year and
        ' month.
        Dim rsTaxkoXrhEdra As New ADODB.Recordset

        With rsTaxkoXrhEdra
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Year and month are folded into a single month index, etos*12 + mhnas. The product is
            ' computed as Integer, so a Short year does not overflow. Example: etos 10 and mhnas 3
            ' give 123. Rows at (9,7)=115 and (10,1)=121 both qualify, while (10,5)=125 is
            ' excluded. The descending sort then picks (10,1), the latest one not after the
            ' requested month.
            .Open("SELECT   TOP 1 TAK_EDRA " & _
                "FROM     TAXKO_XRH_EDRA " & _
                "WHERE    TAK_TAXKO      = " & tak_taxko & " AND " & _
                "     TAK_XRH        = " & xrhsh & " AND " & _
                "    (TAK_ETOS*12 + TAK_MHNAS)      <= " & (etos * 12 + mhnas) & " " & _
                "ORDER BY TAK_ETOS DESC,TAK_MHNAS DESC       ")

            ' With no row on or before that month, Edra is set to 0 and False is returned.
            If .RecordCount < 1 Then
                Edra = 0
                get_taxko_xrh_edra = False
            Else
                Edra = .Fields("TAK_EDRA").Value
                get_taxko_xrh_edra = True
            End If
            .Close()
        End With
    End Function

    '-------------------------------------------------------------------------------------------

    Public Function get_car_arx_asfal_hm_ekd(ByVal ArxAsfal As Long) As String
        ' Returns the CAR_MAS_HM_EKD value for one CARHIST row.
        Dim rsCar As New ADODB.Recordset


        With rsCar
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' The same ArxAsfal value is compared against both CAR_MAS_ARX_ASFAL and
            ' CAR_MAS_NUMBER. Only a row whose number equals its own ARX_ASFAL value, with
            ' CAR_MAS_PR_PRAXI = 0, can match.
            .Open("SELECT TOP 1 CAR_MAS_HM_EKD " & _
                  " FROM   CARHIST                               " & _
                  " WHERE  CAR_MAS_ARX_ASFAL = " & ArxAsfal & " " & _
                  " AND    CAR_MAS_NUMBER    = " & ArxAsfal & " " & _
                  " AND    CAR_MAS_PR_PRAXI  = 0                 ")

            ' The eight-zero string is assigned before the row is checked, so it is what the
            ' caller receives when no row matches.
            get_car_arx_asfal_hm_ekd = "00000000"

            If Not .EOF Then
                get_car_arx_asfal_hm_ekd = .Fields("CAR_MAS_HM_EKD").Value
            End If

            .Close()
        End With
    End Function

    '-------------------------------------------------------------------------------------------

    Function FindProsAtyxEkpEpi(ByVal Paketo As Short, ByVal Ilikia As Short, ByRef EkpEpiFlag As Short, _
                                ByRef EkpEpiCode As Short, ByRef Pososto As Decimal) As Boolean
        ' Looks up the flag, code and percentage stored for a package and an age.
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' BETWEEN includes both ends of the range. For example, Ilikia 25 matches a row with
            ' PROS_ETH_APO 18 and PROS_ETH_EOS 25, and also one running from 25 to 40.
            .Open("SELECT TOP 1 *                                              " & _
                  "FROM   PROS_ATYX_ILIKIA_EKP_EPI                             " & _
                  "WHERE  PROS_PAKET = " & Paketo & "                          " & _
                  "AND    " & Ilikia & " BETWEEN PROS_ETH_APO AND PROS_ETH_EOS ")

            ' On a miss all three outputs are zeroed rather than left as the caller passed them,
            ' so a False result always comes with zero values.
            If .EOF Then
                EkpEpiFlag = 0
                EkpEpiCode = 0
                Pososto = 0
                FindProsAtyxEkpEpi = False
                .Close()
            Else
                ' The outputs are copied before Close because the field values cannot be read once
                ' the Recordset is closed. Both branches close it before returning.
                EkpEpiFlag = .Fields("PROS_EKP_EPI_FLAG").Value
                EkpEpiCode = .Fields("PROS_EKP_EPI_CODE").Value
                Pososto = .Fields("PROS_EKP_EPI_POS").Value
                .Close()
                FindProsAtyxEkpEpi = True
            End If

        End With

    End Function

#End Region


End Module
'-------------------------------------------------------------------------------------------
#End Region
