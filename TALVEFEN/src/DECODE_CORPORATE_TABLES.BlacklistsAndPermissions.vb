Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DECODE_CORPORATE_TABLES
	''' <summary>
	''' Reports whether CARBLACKLIST holds a row for this value whose CBL_BY_PASS is 0. Rows with
	''' any other CBL_BY_PASS value are ignored, so an entry that is bypassed reads as not
	''' blacklisted. The value passes through MAZEMA_STRING before matching, so the stored key must
	''' be in that function's output form.
	''' </summary>
	Public Function ArKykl_In_BlackList(ByVal ArKykl As String) As Boolean
		Dim RsBlackList As New Recordset
		
		With RsBlackList
			' A client-side cursor makes RecordCount below return the real number of fetched rows.
			' A server-side cursor can report -1, and -1 fails the "< 1" test, so every value
			' would then read as not found.
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenDynamic
			.LockType = LockTypeEnum.adLockOptimistic
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			' Single quotes in the value are doubled so that it stays inside the SQL string
			' literal. TOP 1 caps the result at one row, because only existence matters.
			.Open("SELECT TOP 1 * FROM CARBLACKLIST  " & "                               " & "WHERE    CBL_ARITH_KYKL_KEYON =  '" & Replace(MAZEMA_STRING(ArKykl), "'", "''") & "' " & "AND      CBL_BY_PASS = 0 " & "                                        ")
			' With TOP 1 the count can only be 0 or 1. Any row found means blacklisted.
			If .RecordCount < 1 Then
				ArKykl_In_BlackList = False
			Else
				ArKykl_In_BlackList = True
			End If
			
			.Close()
		End With
		
		RsBlackList = Nothing
		
	End Function
	''' <summary>
	''' Runs the same existence test as ArKykl_In_BlackList, but against AFMBLACKLIST, where only
	''' rows with ABL_BY_PASS = 0 count. The value is matched exactly as given, without
	''' MAZEMA_STRING.
	''' </summary>
	Public Function Afm_In_BlackList(ByVal Afm As String) As Boolean
		Dim RsBlackList As New Recordset
		
		With RsBlackList
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenDynamic
			.LockType = LockTypeEnum.adLockOptimistic
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			.Open("SELECT TOP 1 * FROM AFMBLACKLIST " & "           " & "WHERE    ABL_PEL_AFM =  '" & Replace(Afm, "'", "''") & "' " & "      " & "AND      ABL_BY_PASS = 0 " & "                    ")
			If .RecordCount < 1 Then
				Afm_In_BlackList = False
			Else
				Afm_In_BlackList = True
			End If
			
			.Close()
		End With
		
		RsBlackList = Nothing
		
	End Function
	''' <summary>
	''' Looks up one XORES row by code and returns its three columns through the ByRef parameters.
	''' The Boolean result says whether a row was found. On a miss all three outputs are reset to
	''' empty strings, so callers can read them without checking the result first.
	''' </summary>
	Public Function get_xor_onom(ByVal code As String, ByRef onom As String, Optional ByRef nomis As String = "", Optional ByRef nationality As String = "") As Boolean
		Dim RsXoresId As New Recordset
		
		
		With RsXoresId
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			.Open( _
				"SELECT TOP 1  " & _
				"XOR_ONOM, " & _
				"XOR_NOM_CODE, " & _
				"XOR_NOM_YPHK " & _
				"     FROM     XORES " & _
				"                                         " & _
				"WHERE    XOR_CODE  = '" & Replace(code, "'", "''") & "'  " & _
				"                  " & _
				"ORDER BY XOR_CODE  ASC " & _
				"                                 " ) 
			
			If .RecordCount < 1 Then
				onom = ""
				nomis = ""
				nationality = ""
				get_xor_onom = False
			Else
				onom = .Fields("XOR_ONOM").Value
				nomis = .Fields("XOR_NOM_CODE").Value
				nationality = .Fields("XOR_NOM_YPHK").Value
				get_xor_onom = True
			End If
			
			.Close()
			
		End With
		
		RsXoresId = Nothing
		
	End Function
	''' <summary>
	''' Reads the EPRM_ALLOW_PROMVIEW flag for the given user and Klados pair from USERSEIDPRM. When
	''' no row exists for the pair, the user is treated as not allowed.
	''' </summary>
	Public Function user_promi_allowed(ByVal Klados As Short, ByVal User_ID As Long) As Boolean
		Dim RsCanCommit As New Recordset
		With RsCanCommit
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			' Both numbers are concatenated into the SQL unquoted, as numeric literals.
			.Open( _
				"SELECT   " & _
				"TOP 1 EPRM_ALLOW_PROMVIEW  " & _
				"      FROM     USERSEIDPRM  " & _
				"                    " & _
				"WHERE    EPRM_USERID   =  " & User_ID & " AND      " & _
				"EPRM_KLAD_KEY =  " & Klados & " " )
			
			If .RecordCount < 1 Then
				user_promi_allowed = False
			Else
				' With Option Strict Off, the field value is converted implicitly to Boolean. A
				' zero value gives False and a nonzero value gives True.
				user_promi_allowed = .Fields("EPRM_ALLOW_PROMVIEW").Value
			End If
			.Close()
		End With
		
		RsCanCommit = Nothing
		
	End Function
	''' <summary>
	''' Performs the same lookup as user_promi_allowed, on the same table and the same user and
	''' Klados key. It returns EPRM_ALLOW_EID_PROM instead, and also gives False when no row exists.
	''' </summary>
	Public Function user_eid_promi_allowed(ByVal Klados As Short, ByVal User_ID As Long) As Boolean
		Dim RsCanCommit As New Recordset
		With RsCanCommit
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			.Open( _
				"SELECT   " & _
				"TOP 1        EPRM_ALLOW_EID_PROM " & _
				"     FROM     USERSEIDPRM  " & _
				"                    " & _
				"WHERE    EPRM_USERID   =  " & User_ID & " AND      " & _
				"EPRM_KLAD_KEY =  " & Klados & " " )
			
			If .RecordCount < 1 Then
				user_eid_promi_allowed = False
			Else
				user_eid_promi_allowed = .Fields("EPRM_ALLOW_EID_PROM").Value
			End If
			.Close()
		End With
		
		RsCanCommit = Nothing
		
	End Function
	''' <summary>
	''' Reads a per-user flag from USERS that does not depend on Klados. It gives False when the
	''' user has no row.
	''' </summary>
	Public Function user_allow_eid_prom(ByVal User_ID As Long) As Boolean
		Dim RsCanCommit As New Recordset
		With RsCanCommit
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			.Open( _
				"SELECT   " & _
				"TOP 1        USR_ALLOW_EID_PROM " & _
				" FROM     USERS  " & _
				"                    " & _
				"WHERE    USR_USER_ID   =  " & User_ID & " " )
			
			If .RecordCount < 1 Then
				user_allow_eid_prom = False
			Else
				user_allow_eid_prom = .Fields("USR_ALLOW_EID_PROM").Value
			End If
			.Close()
		End With
		
		RsCanCommit = Nothing
		
	End Function
	''' <summary>
	''' Reads PRME_ZHMDIG_PATH from PARAMETAIR and returns True only when a row exists and the path
	''' is not blank after trimming. A blank stored path is still handed back in path, alongside
	''' False.
	''' </summary>
	Public Function get_zhmdig_path(ByRef path As String) As Boolean
		Dim RSZHMDIGPATH As New Recordset
		With RSZHMDIGPATH
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			' The query has no WHERE clause, so PARAMETAIR is read as a settings table. TOP 1
			' takes whichever row the server returns first.
			.Open("SELECT TOP 1 PRME_ZHMDIG_PATH " & " FROM   PARAMETAIR " & "             ")
			If .RecordCount < 1 Then
				path = ""
				get_zhmdig_path = False
				.Close()
			Else
				' The field is copied out before Close, because field values can no longer be read
				' once the recordset is closed.
				path = .Fields("PRME_ZHMDIG_PATH").Value
				.Close()
				If path.Trim = "" Then
					get_zhmdig_path = False
				Else
					get_zhmdig_path = True
					RSZHMDIGPATH = Nothing
				End If
			End If
		End With
	End Function
	
	''' <summary>
	''' Checks GENKATKINB for an entry matching Klados and AsfPrPr whose GNL_PAR_CODE is 401 or 402.
	''' It returns the series, number and HM_KIN of the first match through the ByRef outputs. HmKin
	''' holds whatever string dbo.STOC_DATE produces from GNL_HM_KIN.
	''' </summary>
	Public Function AsfalExoflExistsInMhEnhm(ByVal Klados As Short, ByVal AsfPrPr As Long, Optional ByRef ParSeira As String = "", Optional ByRef ParArith As Integer = 0, Optional ByRef HmKin As String = "") As Boolean
		Dim rsAsfalExid As New Recordset
		With rsAsfalExid
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT TOP 1  GNL_PAR_SEIRA , " & _
				"                                   GNL_PAR_ARITH , " & _
				"                                   dbo.STOC_DATE(GNL_HM_KIN) AS HM_KIN" & _
				"" & _
				" FROM   GENKATKINB " & _
				"" & _
				"" & _
				" WHERE  GNL_KLADOS        = " & Klados & "        AND    " & _
				"GNL_ARITH_ASFAL   = " & AsfPrPr & "        AND    GNL_PAR_CODE IN (401,402) ")
			' On a miss the outputs are reset to an empty series, number 0 and an eight-zero
			' HmKin. This is the same default string that get_hmanaggel_zhmias uses.
			If .RecordCount < 1 Then
				ParSeira = ""
				ParArith = 0
				HmKin = "00000000"
				AsfalExoflExistsInMhEnhm = False
			Else
				ParSeira = .Fields("GNL_PAR_SEIRA").Value
				ParArith = .Fields("GNL_PAR_ARITH").Value
				HmKin = .Fields("HM_KIN").Value
				AsfalExoflExistsInMhEnhm = True
			End If
			.Close()
		End With
	End Function
	''' <summary>
	''' Works like AsfalExoflExistsInMhEnhm, but also requires GNL_COD_KAL to equal Dosi and accepts
	''' only GNL_PAR_CODE 399. The outputs and the defaults on a miss are the same.
	''' </summary>
	Public Function AsfalExoflExistsInMhEnhm_Dosi(ByVal Klados As Short, ByVal AsfPrPr As Long, ByVal Dosi As Short, Optional ByRef ParSeira As String = "", Optional ByRef ParArith As Integer = 0, Optional ByRef HmKin As String = "") As Boolean
		Dim rsAsfalExid As New Recordset
		With rsAsfalExid
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT TOP 1  GNL_PAR_SEIRA , " & _
				"                                   GNL_PAR_ARITH , " & _
				"                                   dbo.STOC_DATE(GNL_HM_KIN) AS HM_KIN" & _
				"" & _
				" FROM   GENKATKINB " & _
				"" & _
				"" & _
				" WHERE  GNL_KLADOS        = " & Klados & "        AND    " & _
				"GNL_ARITH_ASFAL   = " & AsfPrPr & "        AND    " & _
				"GNL_COD_KAL       = " & Dosi & "        AND    " & _
				"GNL_PAR_CODE IN (399) ")
			If .RecordCount < 1 Then
				ParSeira = ""
				ParArith = 0
				HmKin = "00000000"
				AsfalExoflExistsInMhEnhm_Dosi = False
			Else
				ParSeira = .Fields("GNL_PAR_SEIRA").Value
				ParArith = .Fields("GNL_PAR_ARITH").Value
				HmKin = .Fields("HM_KIN").Value
				AsfalExoflExistsInMhEnhm_Dosi = True
			End If
			.Close()
		End With
	End Function
	''' <summary>
	''' Does a two-step lookup for a given number and klados_key. First it reads ZHM_HM_ANAGGEL from
	''' the matching ZHMIES row, then the smallest ZHMB_HM_ANAGGEL among the ZHMIESB rows for the
	''' same pair. The second query runs only when the first finds a row; otherwise the function
	''' returns False with both outputs set to eight zeros.
	''' </summary>
	Public Function get_hmanaggel_zhmias(ByVal arithmos_zhmias As Integer, ByVal klados_key As Short, Optional ByRef HMANAGGEL_ZHMIAS As String = "00000000", Optional ByRef MIN_HMANAGGEL_PATH As String = "00000000") As Boolean
		Dim RsZhmHmAnag As New Recordset
		
		With RsZhmHmAnag
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			.Open("SELECT   " & "TOP 1 ZHM_HM_ANAGGEL " & "                        " & " FROM     ZHMIES " & "                                " & "WHERE    ZHM_ARITH_ZHMIAS  = " & arithmos_zhmias & "  AND      ZHM_KLAD_KEY      = " & klados_key & "  ")
			
			If .RecordCount < 1 Then
				get_hmanaggel_zhmias = False
				HMANAGGEL_ZHMIAS = "00000000"
				MIN_HMANAGGEL_PATH = "00000000"
				.Close()
			Else
				HMANAGGEL_ZHMIAS = .Fields("ZHM_HM_ANAGGEL").Value
				' The recordset must be closed before it is reopened, because ADO raises an error
				' when Open is called on a recordset that is already open.
				.Close()
				
				' MIN runs over every ZHMIESB row matching the pair, so MIN_HMANAGGEL_PATH
				' receives the lowest value among them.
				.Open("SELECT   " & "TOP 1 MIN(ZHMB_HM_ANAGGEL) AS ZHMB_HM_ANAGGEL " & "                        " & " FROM     ZHMIESB " & "                                " & "WHERE    ZHMB_ARITH_ZHMIAS  = " & arithmos_zhmias & "  AND      ZHMB_KLAD_KEY      = " & klados_key & "  ")
				
				If .EOF Then
					MIN_HMANAGGEL_PATH = "00000000"
				Else
					MIN_HMANAGGEL_PATH = .Fields("ZHMB_HM_ANAGGEL").Value
				End If
				.Close()
				
				' The True result depends only on the ZHMIES query. The ZHMIESB query only sets
				' MIN_HMANAGGEL_PATH.
				get_hmanaggel_zhmias = True
				
				RsZhmHmAnag = Nothing
			End If
		End With
	End Function
	''' <summary>
	''' Follows the same pattern as get_zhmdig_path, but reads PRME_AGPRN_PATH. It returns True only
	''' for a non-blank path, and a blank value still comes back in path.
	''' </summary>
	Public Function get_agent_print_path(ByRef path As String) As Boolean
		Dim RSZHMDIGPATH As New Recordset
		With RSZHMDIGPATH
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			.Open("SELECT TOP 1 PRME_AGPRN_PATH " & " FROM   PARAMETAIR " & "            ")
			If .RecordCount < 1 Then
				path = ""
				get_agent_print_path = False
				.Close()
			Else
				path = .Fields("PRME_AGPRN_PATH").Value
				.Close()
				If path.Trim = "" Then
					get_agent_print_path = False
				Else
					get_agent_print_path = True
					RSZHMDIGPATH = Nothing
				End If
			End If
		End With
	End Function
	
	''' <summary>
	''' Finds the next period in PYRSYMBAS after the pair KAT_ETOS and KAT_MHNAS. It first looks for
	''' the smallest later month within the same year. Failing that, it takes the smallest year
	''' above KAT_ETOS together with that year's smallest month. Example: for inputs 10 and 12 with
	''' rows (10,3), (11,7) and (11,2), the first query finds nothing and the second returns (11,2).
	''' </summary>
	Public Function get_pyr_symbas_new_ETOS_MHNAS(ByVal KAT_ETOS As Short, ByVal KAT_MHNAS As Short, ByRef new_KAT_ETOS As Short, ByRef new_KAT_MHNAS As Short) As Boolean
		Dim rsPyrSymbas As New Recordset
		With rsPyrSymbas
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' The ORDER BY on both columns makes TOP 1 pick the earliest qualifying period rather
			' than an arbitrary row.
			.Open("SELECT TOP 1 SYMBAS_ETOS " & _
				"                       ,SYMBAS_MHNAS " & _
				"                      " & _
				" FROM   PYRSYMBAS " & _
				"                         " & _
				" WHERE  SYMBAS_ETOS  = " & KAT_ETOS & "   AND    " & _
				"SYMBAS_MHNAS > " & KAT_MHNAS & "   ORDER BY SYMBAS_ETOS ASC,SYMBAS_MHNAS ASC ")
			' EOF here means no later month exists in the same year, so the search moves on to
			' later years.
			If .EOF Then
				.Close()
				.Open("SELECT TOP 1 SYMBAS_ETOS " & _
					"                       ,SYMBAS_MHNAS " & _
					"                      " & _
					" FROM   PYRSYMBAS " & _
					"                         " & _
					" WHERE  SYMBAS_ETOS  > " & KAT_ETOS & "   ORDER BY SYMBAS_ETOS ASC,SYMBAS_MHNAS ASC ")
				
				If Not .EOF Then
					new_KAT_ETOS = .Fields("SYMBAS_ETOS").Value
					new_KAT_MHNAS = .Fields("SYMBAS_MHNAS").Value
				Else
					' When no later period exists at all, both outputs are set to zero and the
					' function returns False. Exit Function skips the True assignment at the end.
					new_KAT_ETOS = 0
					new_KAT_MHNAS = 0
					get_pyr_symbas_new_ETOS_MHNAS = False
					.Close()
					Exit Function
				End If
			Else
				new_KAT_ETOS = .Fields("SYMBAS_ETOS").Value
				new_KAT_MHNAS = .Fields("SYMBAS_MHNAS").Value
			End If
			.Close()
		End With
		rsPyrSymbas = Nothing
		' This line is reached only when one of the two queries found a period.
		get_pyr_symbas_new_ETOS_MHNAS = True
	End Function
	
	
	''' <summary>
	''' A zero ΚΑΤ_SYMBAS short-circuits: both outputs are set to 0 and the function returns True
	''' without querying. Otherwise the year comes from dbo.GET_PYRSYMBAS_ETOS and the month from
	''' the CASE expression in the query.
	''' </summary>
	Public Function get_pyr_symbas_etos(ByVal ΚΑΤ_SYMBAS As Integer, ByRef KAT_ETOS As Short, ByRef KAT_MHNAS As Short) As Boolean
		Dim rsPROOR As New Recordset
		If ΚΑΤ_SYMBAS = 0 Then
			KAT_ETOS = 0
			KAT_MHNAS = 0
			get_pyr_symbas_etos = True
		Else
			With rsPROOR
				.CursorLocation = CursorLocationEnum.adUseClient
				.CursorType = CursorTypeEnum.adOpenForwardOnly
				.LockType = LockTypeEnum.adLockReadOnly
				.ActiveConnection = connSERVER
				.CacheSize = 1
				.PageSize = 1
				' The month is 1 when more than one PYRSYMBAS row has this SYMBAS_KATHG; otherwise
				' it is that single row's SYMBAS_MHNAS. With no rows at all, both subqueries yield
				' NULL and ISNULL turns the month into 0. Example: three rows for the category
				' give 1, and a single row with month 6 gives 6.
				.Open("SELECT DBO.GET_PYRSYMBAS_ETOS(" & ΚΑΤ_SYMBAS & ") AS ETOS_SYMBAS, " & _
					"         ISNULL((CASE " & _
					"                            WHEN  (SELECT   COUNT(SYMBAS_KATHG )" & _
					"                                      FROM      PYRSYMBAS " & _
					"                                      WHERE     SYMBAS_KATHG =" & ΚΑΤ_SYMBAS & " " & _
					"                                         GROUP BY  SYMBAS_KATHG)>1 THEN 01" & _
					"                            ELSE  (SELECT   SYMBAS_MHNAS" & _
					"                                      FROM    PYRSYMBAS " & _
					"                                      WHERE    SYMBAS_KATHG = " & ΚΑΤ_SYMBAS & ")" & _
					"                 END),0) AS MHNAS_SYMBAS" & _
					"                            ")
				If .EOF Then
					KAT_ETOS = 0
					KAT_MHNAS = 0
					.Close()
					get_pyr_symbas_etos = False
				Else
					KAT_ETOS = .Fields("ETOS_SYMBAS").Value
					KAT_MHNAS = .Fields("MHNAS_SYMBAS").Value
					
					.Close()
					
					rsPROOR = Nothing
					get_pyr_symbas_etos = True
				End If
			End With
		End If
	End Function
	
	''' <summary>
	''' Looks up SYMBOMAD_CODE in PYRSYMBAS_OMAD for the given Klados and KatSymbas pair, returning
	''' 0 and False when no row exists. A zero KatSymbas skips the query and returns code 0 with
	''' True, so zero counts as success while a missing row does not.
	''' </summary>
	Public Function get_pyrsymbomad_code(ByVal Klados As Short, ByVal KatSymbas As Integer, ByRef SymbomadCode As Short) As Boolean
		Dim rsSYMBOMADCODE As New Recordset
		If KatSymbas = 0 Then
			get_pyrsymbomad_code = True
			SymbomadCode = 0
		Else
			With rsSYMBOMADCODE
				.CursorLocation = CursorLocationEnum.adUseClient
				.CursorType = CursorTypeEnum.adOpenForwardOnly
				.LockType = LockTypeEnum.adLockReadOnly
				.ActiveConnection = connSERVER
				.CacheSize = 1
				.PageSize = 1
				' CDec converts the Short and Integer arguments to Decimal before they are
				' concatenated into the SQL text as plain numbers.
				.Open("SELECT TOP 1 SYMBOMAD_CODE " & "                        " & " FROM   PYRSYMBAS_OMAD " & "                               " & " WHERE  SYMBOMAD_KLAD   = " & CDec(Klados) & "   AND    SYMBOMAD_SYMBAS = " & CDec(KatSymbas) & "   ORDER BY SYMBOMAD_SYMBAS ASC                        ")
				If .RecordCount < 1 Then
					SymbomadCode = 0
					get_pyrsymbomad_code = False
				Else
					SymbomadCode = .Fields("SYMBOMAD_CODE").Value
					get_pyrsymbomad_code = True
				End If
				.Close()
			End With
			rsSYMBOMADCODE = Nothing
		End If
	End Function
End Module
