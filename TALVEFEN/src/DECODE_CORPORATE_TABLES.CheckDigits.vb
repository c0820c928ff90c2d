' Groups helpers that read single values over the shared connSERVER connection, compute check
' digits, validate IBAN strings and manage a document-picture folder per contract. Each lookup
' opens its own forward-only, read-only recordset, reads at most one row, closes it and passes
' values back through ByRef parameters. Most lookups return whether a row was found. The two DIAS
' check-digit routines share one weighted modulo-11 scheme, and IBAN_Check relies on IBAN_Index to
' turn letters into numbers. Both folder helpers call get_docpic_path first and build the same
' path from its result.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.IO
Partial Module DECODE_CORPORATE_TABLES


    ''' <summary>
    ''' Looks up the SYNERGEIA row whose SYN_AA equals CodeSynergeio; when none exists, both outputs
    ''' are reset to empty and 0 and the result is False. Eidos is optional, so callers that need
    ''' only the brand can omit it.
    ''' </summary>
    Public Function get_synergeio_per(ByVal CodeSynergeio As Long, ByRef Perigr As String, Optional ByRef Eidos As Short = 0) As Boolean

        Dim rsADO As New ADODB.Recordset

        With rsADO
            ' A server-side, forward-only, read-only cursor with cache and page size 1 fits a read
            ' of at most one row; every lookup in this module repeats this setup.
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 SYN_BRAND,SYN_EIDOS    " & _
                    "FROM     SYNERGEIA                    " & _
                    "WHERE    SYN_AA =  " & CodeSynergeio & " ")
            If .EOF Then
                Perigr = ""
                Eidos = 0
                get_synergeio_per = False
            Else
                Perigr = .Fields("SYN_BRAND").Value
                Eidos = .Fields("SYN_EIDOS").Value
                get_synergeio_per = True
            End If

            .Close()
        End With
    End Function
    ''' <summary>
    ''' Returns False and an empty Perigr when no SYNERGEIA_EKPT row has the given CODE.
    ''' </summary>
    Public Function get_synergeia_ekpt(ByVal Code As Short, ByRef Perigr As String) As Boolean

        Dim rsADO As New ADODB.Recordset

        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR          " & _
                    "FROM     SYNERGEIA_EKPT        " & _
                    "WHERE    CODE =  " & Code & " ")
            If .EOF Then
                Perigr = ""
                get_synergeia_ekpt = False
            Else
                Perigr = .Fields("PERIGR").Value
                get_synergeia_ekpt = True
            End If

            .Close()
        End With
    End Function
    ''' <summary>
    ''' Only tests whether a PYRTYPKIN row with this TYP_CODE exists; no field value is returned.
    ''' </summary>
    Public Function get_pyrtypkin_onom(ByVal TYP_KIN As Short) As Boolean

        Dim rsADO As New ADODB.Recordset

        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 TYP_CODE                  " & _
                    "FROM   PYRTYPKIN                       " & _
                    "WHERE  TYP_CODE = " & TYP_KIN & "      ")
            If .EOF Then
                get_pyrtypkin_onom = False
            Else
                get_pyrtypkin_onom = True
            End If

            .Close()
        End With
    End Function
    ''' <summary>
    ''' Reads PRME_YSAE from the first row PARAMETAIR returns; with no ORDER BY, which row that is
    ''' when several exist is up to the server.
    ''' </summary>
    Public Function get_param_etair_ysae(ByRef Ysae As Short) As Boolean

        Dim rsADO As New ADODB.Recordset

        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  TOP 1 PRME_YSAE " & _
                    "FROM    PARAMETAIR      ")
            If .EOF Then
                Ysae = 0
                get_param_etair_ysae = False
            Else
                Ysae = .Fields("PRME_YSAE").Value
                get_param_etair_ysae = True
            End If

            .Close()
        End With
    End Function

    ''' <summary>
    ''' Both outputs are optional ByRef, so the function also serves as a plain existence test for a
    ''' PYRCATKIN code. On a miss they are cleared to empty strings.
    ''' </summary>
    Public Function get_pyr_katkin_asteyth(ByVal kin_code As Short, Optional ByRef KIN_PERIGR As String = "", Optional ByRef KIN_AST_TROTIM As String = "") As Boolean

        Dim rsADO As New ADODB.Recordset

        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 KIN_PERIGR,KIN_AST_TROTIM " & _
                    "FROM PYRCATKIN   " & _
                    "WHERE  KIN_CODE = " & kin_code & "                      ")

            If .EOF Then
                KIN_PERIGR = ""
                KIN_AST_TROTIM = ""

                .Close()

                get_pyr_katkin_asteyth = False
            Else
                KIN_PERIGR = .Fields("KIN_PERIGR").Value
                KIN_AST_TROTIM = .Fields("KIN_AST_TROTIM").Value

                .Close()
                get_pyr_katkin_asteyth = True
            End If
        End With
    End Function


    ''' <summary>
    ''' Asks the database function fn_jaldanor_GET_CODE_ANATH_WITH_POSO for a code built from the
    ''' four inputs. On False, Code_anath is left exactly as the caller passed it, unlike the other
    ''' lookups, which clear their outputs.
    ''' </summary>
    Public Function get_DIAS_CODE_ANATH(ByVal code As Short, ByVal Klados As Short, ByVal NumPrPrax As Long, _
                                    ByVal Olika As Decimal, ByRef Code_anath As String) As Boolean

        Dim rsADO As New ADODB.Recordset
        Dim olika_decimal As String

        ' These round trips through strings leave the numeric values unchanged.
        code = CShort(code.ToString)
        Klados = CShort(Klados.ToString)
        NumPrPrax = CLng(NumPrPrax.ToString)
        ' Olika is turned into text in the current culture, so a comma decimal separator is
        ' replaced with a dot for the SQL literal, e.g. 12,50 becomes 12.50.
        olika_decimal = Replace(Olika, ",", ".").ToString

        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The function is evaluated against the rows of NOMOI and TOP 1 keeps the first
            ' result, so an empty NOMOI table gives EOF and a False result.
            .Open("SELECT   TOP 1 " & _
                    "DBO.[fn_jaldanor_GET_CODE_ANATH_WITH_POSO](" & _
                        " " & code & " , " & _
                        Klados & " , " & _
                        NumPrPrax & " , " & _
                        olika_decimal & " ) AS CODE_ANATH " & _
                    "FROM     NOMOI        ")
            If .EOF Then
                get_DIAS_CODE_ANATH = False
            Else
                Code_anath = .Fields("CODE_ANATH").Value
                get_DIAS_CODE_ANATH = True
            End If

            .Close()
        End With
    End Function

    ''' <summary>
    ''' Dots and commas are stripped, the number is passed through STRZERO with length 19, and each
    ''' digit is weighted and summed for a modulo-11 check digit. It always returns True.
    ''' </summary>
    Public Function get_chk_digit_DIAS(ByVal inNumber As String, ByRef CheckDigit As Short) As Boolean

        Dim i As Short
        Dim CalcNumber As String
        Dim CalcTotal As Decimal
        Dim Alpha As Short
        CalcNumber = "0"
        CalcTotal = 0
        Alpha = 0
        inNumber = Replace(inNumber, ".", "")
        inNumber = Replace(inNumber, ",", "")

        inNumber = STRZERO(CLng(inNumber), 19, "")
        ' The character at zero-based position i gets weight 20 - i, so the first gets 20 and a
        ' 19th gets 2.
        For i = 0 To Len(inNumber) - 1
            Alpha = 20 - i
            CalcNumber = CType(Mid(inNumber, i + 1, 1), Decimal) * Alpha
            CalcTotal = CalcTotal + CType(CalcNumber, Decimal)
        Next i

        ' Remainders 0 and 1 would give 11 and 10, which are not single digits, so they map to 1
        ' and 0. For example, a total of 123 leaves remainder 2 (121 is 11 × 11), giving check
        ' digit 9.
        If CalcTotal Mod 11 = 0 Then
            CheckDigit = 1
        ElseIf CalcTotal Mod 11 = 1 Then
            CheckDigit = 0
        Else
            CheckDigit = 11 - (CalcTotal Mod 11)
        End If

        get_chk_digit_DIAS = True
    End Function
    ''' <summary>
    ''' Same scheme as get_chk_digit_DIAS, but the value is parsed as Decimal and passed through
    ''' STRZERO_DECIMAL with length 30.
    ''' </summary>
    Public Function get_chk_digit_DIAS_with_poso(ByVal inNumber As String, ByRef CheckDigit As Short) As Boolean

        Dim i As Short
        Dim CalcNumber As String
        Dim CalcTotal As Decimal
        Dim Alpha As Short
        CalcNumber = "0"
        CalcTotal = 0
        Alpha = 0
        inNumber = Replace(inNumber, ".", "")
        inNumber = Replace(inNumber, ",", "")

        inNumber = STRZERO_DECIMAL(CType(inNumber, Decimal), 30, "")

        ' Weights are 31 - i, so the first character gets 31 and a 30th gets 2.
        For i = 0 To Len(inNumber) - 1
            Alpha = 31 - i
            CalcNumber = CType(Mid(inNumber, i + 1, 1), Decimal) * Alpha
            CalcTotal = CalcTotal + CType(CalcNumber, Decimal)
        Next i

        If CalcTotal Mod 11 = 0 Then
            CheckDigit = 1
        ElseIf CalcTotal Mod 11 = 1 Then
            CheckDigit = 0
        Else
            CheckDigit = 11 - (CalcTotal Mod 11)
        End If

        get_chk_digit_DIAS_with_poso = True
    End Function

    ''' <summary>
    ''' Computes a modulo-10 check digit: digits are read from the right, the rightmost and every
    ''' second one after it are doubled, and two-digit products contribute the sum of their digits.
    ''' </summary>
    Public Function Elta_CheckDigit(ByVal inNum As Decimal) As Short

        Dim tempVal, totalVal As Short ''integer
        Dim i As Short
        Dim holdTempVal As String
        Dim holdIt As String
        Dim mulNum As Short
        Dim changeNum As Short
        holdTempVal = CStr(0)
        changeNum = 0
        ' Decimal.ToString keeps the value's scale, so 12.50 is processed as the digits 1250, with
        ' fractional and trailing zeros included.
        holdIt = inNum.ToString.Trim
        holdIt = Replace(holdIt, ".", "")
        holdIt = Replace(holdIt, ",", "")
        For i = 1 To Len(holdIt)
            ' i = 1 is the rightmost digit, and i Mod 2 + 1 gives 2 for odd i and 1 for even i.
            ' For 12 this gives 2×2 + 1×1 = 5, so the check digit is 10 - 5 = 5.
            mulNum = i Mod 2 + 1
            holdTempVal = CType(Mid(holdIt, Len(holdIt) + 1 - i, 1), Decimal) * mulNum

            If Len(holdTempVal) > 1 Then
                changeNum = changeNum + CType(Mid(holdTempVal, 1, 1), Decimal) + CType(Mid(holdTempVal, 2, 1), Decimal)
            Else
                changeNum = changeNum + CType(holdTempVal, Decimal)
            End If

        Next i
        ' A sum that is already a multiple of 10 yields 0 rather than 10, e.g. 123 sums to 6 + 2 +
        ' 2 = 10 and gets 0.
        If changeNum Mod 10 <> 0 Then
            tempVal = 10 - (changeNum Mod 10)
        Else
            tempVal = 0
        End If
        totalVal = tempVal
        ''''return it
        Elta_CheckDigit = totalVal
    End Function
    ''' <summary>
    ''' Validates an IBAN by the mod-97 rule: the first four characters move to the end, letters
    ''' become two-digit numbers, and the resulting digit string must leave remainder 1 when divided
    ''' by 97.
    ''' </summary>
    Public Function IBAN_Check(ByVal inIBAN As String) As Boolean

        Dim CalcNumber As Decimal
        Dim i As Short
        Dim j As Short
        Dim RestNumber As Short
        Dim pending_digit As String

        CalcNumber = 0
        j = 0
        pending_digit = ""
        If Len(inIBAN) < 11 Then   '' ena krati8ikos periorismos mikous
            IBAN_Check = False
            Exit Function
        End If

        ' Moving the first four characters to the end turns a leading GR16 into a trailing GR16,
        ' which the loop below writes as 162716.
        inIBAN = Mid(inIBAN, 5, Len(inIBAN) - 4) & Mid(inIBAN, 1, 4)

        ' Only uppercase A to Z are translated through IBAN_Index; every other character is
        ' appended unchanged, and the GoTo skips that append once a letter has been handled.
        For i = 1 To Len(inIBAN)
            For j = 1 To Len("ABCDEFGHIJKLMNOPQRSTUVWXYZ")
                If Mid(inIBAN, i, 1) = Mid("ABCDEFGHIJKLMNOPQRSTUVWXYZ", j, 1) Then
                    RestNumber = IBAN_Index(Mid(inIBAN, i, 1))
                    pending_digit = pending_digit & CStr(RestNumber)
                    GoTo skip_char
                End If
            Next j

            pending_digit = pending_digit & Mid(inIBAN, i, 1)
skip_char:
        Next i

        CalcNumber = 97

        ' The digit string can be far too long for a Decimal, so it is reduced nine digits at a
        ' time. For 1234567890123, 123456789 mod 97 is 39, leaving 390123, and 390123 mod 97 gives
        ' 86.
        While Len(pending_digit) > 9
            CalcNumber = CDec(Mid(pending_digit, 1, 9)) Mod 97
            pending_digit = CStr(CalcNumber) & Mid(pending_digit, 10, Len(pending_digit) - 9)
        End While
        CalcNumber = CDec(pending_digit) Mod 97

        If CalcNumber <> 1 Then
            IBAN_Check = False
        Else
            IBAN_Check = True
        End If
    End Function
    ''' <summary>
    ''' Maps A to 10 through Z to 35 as the mod-97 check needs; any other input falls through and
    ''' returns the Short default of 0.
    ''' </summary>
    Public Function IBAN_Index(ByVal Alpha As String) As Short

        Select Case Alpha
            Case "A" : IBAN_Index = 10
            Case "B" : IBAN_Index = 11
            Case "C" : IBAN_Index = 12
            Case "D" : IBAN_Index = 13
            Case "E" : IBAN_Index = 14
            Case "F" : IBAN_Index = 15
            Case "G" : IBAN_Index = 16
            Case "H" : IBAN_Index = 17
            Case "I" : IBAN_Index = 18
            Case "J" : IBAN_Index = 19
            Case "K" : IBAN_Index = 20
            Case "L" : IBAN_Index = 21
            Case "M" : IBAN_Index = 22
            Case "N" : IBAN_Index = 23
            Case "O" : IBAN_Index = 24
            Case "P" : IBAN_Index = 25
            Case "Q" : IBAN_Index = 26
            Case "R" : IBAN_Index = 27
            Case "S" : IBAN_Index = 28
            Case "T" : IBAN_Index = 29
            Case "U" : IBAN_Index = 30
            Case "V" : IBAN_Index = 31
            Case "W" : IBAN_Index = 32
            Case "X" : IBAN_Index = 33
            Case "Y" : IBAN_Index = 34
            Case "Z" : IBAN_Index = 35
        End Select
    End Function

    ''' <summary>
    ''' Writes the highest ZHM_AA among TCN_ZHMIES rows matching all three keys, or 0 when none
    ''' match. The result is always True, so callers distinguish a miss only by the 0.
    ''' </summary>
    Public Function get_TCN_ZHM_AA(ByVal ZHM_KLAD_KEY As Short, ByVal ZHM_PROEX As Short, ByVal ZHM_ARITH_ZHMIAS As Integer, ByRef ZHM_AA As Integer) As Boolean

        Dim rsADO As New ADODB.Recordset

        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 ZHM_AA       " & _
                    "FROM   TCN_ZHMIES         " & _
                    "WHERE  ZHM_KLAD_KEY     = " & ZHM_KLAD_KEY & "  " & _
                    "AND    ZHM_PROEX        = " & ZHM_PROEX & "  " & _
                    "AND    ZHM_ARITH_ZHMIAS = " & ZHM_ARITH_ZHMIAS & "  " & _
                    "ORDER BY ZHM_AA DESC      ")
            If .EOF Then
                ZHM_AA = 0
            Else
                ZHM_AA = .Fields("ZHM_AA").Value
            End If

            .Close()
        End With
        get_TCN_ZHM_AA = True
    End Function
    ''' <summary>
    ''' True only when a ZHMSXOLIA row exists for the number and its ZHM_SXOLIA is not an empty
    ''' string.
    ''' </summary>
    Public Function Zhmia_Sxolia(ByVal arith_zhm As Integer) As Boolean

        Dim rsADO As New ADODB.Recordset

        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 ZHM_SXOLIA                       " & _
                            "FROM     ZHMSXOLIA                              " & _
                            "WHERE    ZHM_ARITH_ZHMIAS  = " & arith_zhm & " ")

            If .EOF Then
                Zhmia_Sxolia = False
            Else
                If .Fields("ZHM_SXOLIA").Value = "" Then
                    Zhmia_Sxolia = False
                Else
                    Zhmia_Sxolia = True
                End If
            End If

            .Close()
        End With
    End Function
    ''' <summary>
    ''' Returns the stored base path even when it is blank, but reports False for empty or
    ''' whitespace-only text. Both folder helpers depend on that False to stop.
    ''' </summary>
    Public Function get_docpic_path(ByRef path As String) As Boolean

        Dim rsADO As New ADODB.Recordset

        With rsADO
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRME_DOCPIC_PATH  " & _
                    "FROM   PARAMETAIR              ")
            If .EOF Then
                path = ""
                get_docpic_path = False
                .Close()
            Else
                path = .Fields("PRME_DOCPIC_PATH").Value

                .Close()

                If path.Trim = "" Then
                    get_docpic_path = False
                Else
                    get_docpic_path = True
                End If

            End If
        End With
    End Function
    ''' <summary>
    ''' Ensures the folder base\Klados_Key\contract\ArxAsfal\ exists. The base is concatenated
    ''' directly, so it must already end with a separator to get that layout.
    ''' </summary>
    Public Sub OpenDocPicContractFolder(ByVal Klados_Key As Short, ByVal ArxAsfal As Long)
        Dim path As String
        If get_docpic_path(path) Then
            path = path & Klados_Key.ToString.Trim & "\contract\" & ArxAsfal.ToString.Trim & "\"

            ' Directory.CreateDirectory also creates missing parent folders. Any I/O or permission
            ' error is swallowed, so the caller is never told whether the folder was made.
            Try
                If Directory.Exists(path) Then
                    Exit Sub
                End If
                Directory.CreateDirectory(path)
            Catch ex As Exception
            End Try
        End If
    End Sub
	''' <summary>
	''' True only when the contract folder exists and holds at least one file directly inside it.
	''' Files in subfolders are not counted, and any exception yields False.
	''' </summary>
	Public Function DocPicFolderHasFiles(ByVal Klados_Key As Short, ByVal ArxAsfal As Long) As Boolean
		Dim path As String
		DocPicFolderHasFiles = False

		If Not get_docpic_path(path) Then

			Exit Function
		End If

		path = path & Klados_Key.ToString.Trim & "\contract\" & ArxAsfal.ToString.Trim & "\"
		Try
			If Directory.Exists(path) Then
				If Directory.GetFiles(path).Length > 0 Then
					DocPicFolderHasFiles = True
					Exit Function
				End If
			End If
		Catch ex As Exception

		End Try

	End Function
	''' <summary>
	''' Runs the matching stored procedure only when AsfYsae is 1093 or 1163; any other value leaves
	''' the database untouched.
	''' </summary>
	Public Sub FixPraForous(ByVal AsfYsae As Short)

        Dim AA As Integer

        ' In ADO a CommandTimeout of 0 means no limit. The old value is saved here and restored
        ' after the procedure so later commands keep their usual timeout.
        AA = connSERVER.CommandTimeout
        connSERVER.CommandTimeout = 0


        If AsfYsae = 1093 Then
            connSERVER.BeginTrans()
            connSERVER.Execute("EXEC FIX_FOROUS_1093", , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
            connSERVER.CommitTrans()
        End If
        If AsfYsae = 1163 Then
            connSERVER.BeginTrans()
            connSERVER.Execute("EXEC FIX_FOROUS_1163", , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
            connSERVER.CommitTrans()
        End If

        connSERVER.CommandTimeout = AA
    End Sub
End Module
