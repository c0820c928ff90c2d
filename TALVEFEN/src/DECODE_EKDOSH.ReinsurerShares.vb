' Recomputes and saves one reinsurer's share row for a policy movement. The row in TableName that
' matches all nine key values is read. Its percentage, capital and premium fields are derived from
' the SYMV amounts passed in, or from the MAST amounts when the movement is a cancellation or when
' a SYMV amount is zero, and the row is written back with Update. Two header lookups run first:
' for AsfYsae 5048 under Klados 11, MoneyReturn is looked up from PYRTIMB_ANTASF using a grade
' returned by FINDASFILIKIA, and the movement header supplies FreeFlag and whether the movement
' cancels (akyrwsh). Every query goes through the shared connSERVER connection, and all rounding
' goes through My_Rounding.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System.Math
Partial Module DECODE_EKDOSH
	
	''' <summary>
	''' Each PYR_MASK_SYMBAS_EIDOS code from 1 to 8 is paired with one amount: 1 QSHA, 2 SURP, 3
	''' EKX1, 4 EKX2, 5 EKX3, 6 PESW, 7 PEKS, 8 IDIA. Any other code leaves the per-kind percentages
	''' unset. All parameters are ByVal, so the later changes to MAST_SYMBAS_KEFAL and FreeFlag stay
	''' local to this call.
	''' </summary>
	Public Sub CalculatePosostaAntasfalistwn(ByVal TableName As String, ByVal Klados As Short, ByVal AsfNumber As Long, ByVal ArxAsfal As Long, ByVal PrPraxi As Long, ByVal Dieyth As Short, ByVal SysOmad As Short, ByVal KatSymbas As Integer, ByVal SymbasEidos As Short, ByVal BrokerCif As Integer, ByVal Antasf_cif As Integer, ByVal FreeFlag As Short, ByVal SYMV_SYMBAS_KEFAL As Decimal, ByVal SYMV_SYMBAS_QSHA_POSO As Decimal, ByVal SYMV_SYMBAS_SURP_POSO As Decimal, ByVal SYMV_SYMBAS_PESW_POSO As Decimal, ByVal SYMV_SYMBAS_PEKS_POSO As Decimal, ByVal SYMV_SYMBAS_IDIA_POSO As Decimal, ByVal SYMV_SYMBAS_EKX1_POSO As Decimal, ByVal SYMV_SYMBAS_EKX2_POSO As Decimal, ByVal SYMV_SYMBAS_EKX3_POSO As Decimal, ByVal MAST_SYMBAS_KEFAL As Decimal, ByVal MAST_SYMBAS_QSHA_POSO As Decimal, ByVal MAST_SYMBAS_SURP_POSO As Decimal, ByVal MAST_SYMBAS_PESW_POSO As Decimal, ByVal MAST_SYMBAS_PEKS_POSO As Decimal, ByVal MAST_SYMBAS_IDIA_POSO As Decimal, ByVal MAST_SYMBAS_EKX1_POSO As Decimal, ByVal MAST_SYMBAS_EKX2_POSO As Decimal, ByVal MAST_SYMBAS_EKX3_POSO As Decimal, ByVal UserId As Short, ByVal KathAsf As Decimal, ByVal AsfYsae As Short, ByVal PosoProair As Decimal, ByVal Meres As Short, ByVal EtMer As Short, ByVal Timologio As Short)
		
		'Declarations
		Dim TABLEkef As Recordset
		' True only when the header row's PYR_MAS_PRP_AITYSAE is 1. It stays False when no header
		' row is found.
		Dim akyrwsh As Boolean
		' The amount of this row's reinsurance kind as a fraction of the total capital, for
		' example 0.3.
		Dim PosoSymmAsf As Decimal
		Dim ProfPercent As Decimal
		Dim ProfPercentLoading As Decimal
		' The fraction of the total covered by kinds 3 to 8 together. It is kept signed, unlike
		' PosoSymmAsf.
		Dim ProfLoading As Decimal
		' This kind's share within the kinds 3 to 8 group. It is used for the premium only when
		' PosoProair is nonzero.
		Dim LoadingPosoSymmAsf As Decimal
		' The fraction of the total covered by kinds 1 and 2 together.
		Dim ProfMastLoading As Decimal
		' This kind's share within the kinds 1 and 2 group. It is used for the kinds 1 and 2
		' premium when PosoProair is nonzero.
		Dim LoadingMastPosoSymmAsf As Decimal
		Dim _LimitedAsfal As Boolean
		Dim BathmosTimolDikaio As Short
		' TIMBKANON holds the share row that is edited. TIMBKANON0 is reused for the tariff
		' lookups of the limited path.
		Dim TIMBKANON As New Recordset
		Dim TIMBKANON0 As New Recordset
		Dim TABLEX As String
		' Stays 0 unless the graded tariff lookup runs. It is read only by the ANTASF_EIDOS 4
		' premium.
		Dim MoneyReturn As Decimal
		' Keeps the MAST total exactly as passed in, before any zero-to-1 substitution, so
		' PYR_MASK_SYMBAS_MAST_KEFAL stores the original value.
		Dim MastKefalOrig As Decimal
		
		TABLEkef = New Recordset
		TABLEX = ""
		akyrwsh = False
		MoneyReturn = 0
		MastKefalOrig = MAST_SYMBAS_KEFAL
		
		'Routine Body
		
		If TableName = "PYREKDOSHK" Then
			TABLEX = "PYREKDOSH"
		Else
			TABLEX = "PYRHIST"
		End If
		
		
		' The tariff lookup runs only when both AsfYsae is 5048 and Klados is 11.
		If Not (AsfYsae = 5048 And Klados = 11) Then
			_LimitedAsfal = False
		Else
			_LimitedAsfal = True
		End If
		
		If _LimitedAsfal = True Then
			With TIMBKANON0
				.CursorLocation = CursorLocationEnum.adUseClient
				.CursorType = CursorTypeEnum.adOpenKeyset
				.LockType = LockTypeEnum.adLockOptimistic
				.ActiveConnection = connSERVER
				.CacheSize = 1
				.PageSize = 1
				' The tariff is first checked for TIMB_KLIMAK. Only the value 1 leads to the
				' graded lookup. A tariff with no row, or with any other value, leaves MoneyReturn
				' at 0.
				.Open( "" & " SELECT TIMB_KLIMAK " & "                    FROM PYRTIMB_ANTASF " & "                   WHERE TIMB_CODE   = " & Timologio & " ")
				If Not .EOF Then
					If .Fields("TIMB_KLIMAK").Value = 1 Then
						.Close()
						' Appending "B" to TABLEX joins the matching B table. The grade comes from
						' FINDASFILIKIA applied to the base movement (PR_PRAXI 0) of this policy
						' for Dieyth. If no row is found, the grade defaults to 1.
						TIMBKANON0.Open("" & "SELECT DBO.[FINDASFILIKIA](PYR_MASB_HM_AGOR,PYR_MAS_HM_ENARKS) AS ETH " & "     FROM   " & TABLEX & " AS A INNER JOIN " & TABLEX & "B  AS B ON " & "       A.PYR_MAS_KLAD      = B.PYR_MASB_KLAD AND " & "                                 A.PYR_MAS_NUMBER    = B.PYR_MASB_NUMBER AND " & "                               A.PYR_MAS_PR_PRAXI  = B.PYR_MASB_PR_PRAXI " & "                          WHERE  PYR_MAS_KLAD          = " & Klados & " AND " & "   PYR_MAS_NUMBER        = " & AsfNumber & " AND " & "   PYR_MAS_PR_PRAXI      = 0 " & "                                          AND " & "   PYR_MASB_DIEYTH       = " & Dieyth & " " & "")
						If Not TIMBKANON0.EOF Then
							BathmosTimolDikaio = TIMBKANON0.Fields("ETH").Value
						Else
							BathmosTimolDikaio = 1
						End If
						' The same recordset is reopened for each query, so it has to be closed
						' before every Open.
						.Close()
						' This picks the tariff band whose TIMB_TIMI_APO to TIMB_TIMI_EOS range
						' contains the grade. For example, grade 3 with bands 1–2 and 3–5 takes
						' TIMB_POSO from the second band. If no band matches, MoneyReturn is set
						' to 1.
						.Open("" & "SELECT TIMB_POSO AS POSO " & "                                                  " & " FROM   PYRTIMB_ANTASF " & "                                                     " & " WHERE  " & BathmosTimolDikaio & "  BETWEEN TIMB_TIMI_APO AND TIMB_TIMI_EOS " & "   AND TIMB_CODE = " & Timologio & "            ")
						If Not .EOF Then
							MoneyReturn = .Fields("POSO").Value
						Else
							MoneyReturn = 1
						End If
					End If
				End If
				.Close()
			End With
		End If
		
		With TABLEkef
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenKeyset
			.LockType = LockTypeEnum.adLockOptimistic
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' Reads the header of this exact movement. The CASE turns PRP_AITYSAE 1 into 1 and
			' every other value into 0, which is then read as the Boolean akyrwsh.
			.Open("" & "SELECT TOP 1 PYR_MAS_FREE_FLAG,PYR_MAS_HM_ENARKS,PYR_MAS_HM_LHKS " & "      ,          CASE PYR_MAS_PRP_AITYSAE " & "                              WHEN 1 THEN 1 " & "                            ELSE 0 " & "                          END AS AKYRWSH " & "                    FROM   " & TABLEX & "                             " & "               WHERE  PYR_MAS_KLAD          = " & Klados & " AND " & "   PYR_MAS_NUMBER        = " & AsfNumber & " AND " & "   PYR_MAS_PR_PRAXI      = " & PrPraxi & " " & "")
			' The FreeFlag passed in is always replaced. With no header row it becomes 0, and the
			' movement is treated as not cancelling.
			FreeFlag = 0
			If Not .EOF Then
				FreeFlag = .Fields("PYR_MAS_FREE_FLAG").Value
				akyrwsh = .Fields("AKYRWSH").Value
			End If
			.Close()
		End With
		
		
		With TIMBKANON
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenKeyset
			.LockType = LockTypeEnum.adLockOptimistic
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' Selects the share row by all nine key values. The client-side keyset cursor with
			' optimistic locking lets its fields be edited and then saved with Update. If several
			' rows match, only the first one is changed.
			.Open("" & "SELECT * " & "                           " & " FROM   " & TableName & "                           " & "WHERE  PYR_MASK_KLAD          = " & Klados & " AND " & "   PYR_MASK_NUMBER        = " & AsfNumber & " AND " & "   PYR_MASK_PR_PRAXI      = " & PrPraxi & " AND " & "   PYR_MASK_DIEYTH        = " & Dieyth & " AND " & "   PYR_MASK_SYS_OMAD      = " & SysOmad & " AND " & "   PYR_MASK_KAT_SYMBAS    = " & KatSymbas & " AND " & "   PYR_MASK_SYMBAS_EIDOS  = " & SymbasEidos & " AND " & "   PYR_MASK_BROKER_CIF    = " & BrokerCif & " AND " & "   PYR_MASK_ANTASF_CIF    = " & Antasf_cif & " " & "")
			
			' If no share row matches, nothing is computed or written, and the recordset is simply
			' closed.
			If Not .EOF Then
				' A zero SYMV total leaves these shares at 0 instead of dividing by it; with
				' PosoProair 0 the percentages below then come from the MAST amounts.
				If (PrPraxi = 0 Or PrPraxi <> 0 And Not akyrwsh) And SYMV_SYMBAS_KEFAL <> 0 Then
					' A code outside 1 to 8 leaves PosoSymmAsf at 0, and every share derived from
					' it is then 0 too.
					If .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 1 Then
						' Share of the total taken by this reinsurer's kind. For example, 30000 /
						' 100000 = 0.3.
						PosoSymmAsf = System.Math.Abs(SYMV_SYMBAS_QSHA_POSO / SYMV_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 2 Then 
						PosoSymmAsf = System.Math.Abs(SYMV_SYMBAS_SURP_POSO / SYMV_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 3 Then 
						PosoSymmAsf = System.Math.Abs(SYMV_SYMBAS_EKX1_POSO / SYMV_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 4 Then 
						PosoSymmAsf = System.Math.Abs(SYMV_SYMBAS_EKX2_POSO / SYMV_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 5 Then 
						PosoSymmAsf = System.Math.Abs(SYMV_SYMBAS_EKX3_POSO / SYMV_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 6 Then 
						PosoSymmAsf = System.Math.Abs(SYMV_SYMBAS_PESW_POSO / SYMV_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 7 Then 
						PosoSymmAsf = System.Math.Abs(SYMV_SYMBAS_PEKS_POSO / SYMV_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 8 Then 
						PosoSymmAsf = System.Math.Abs(SYMV_SYMBAS_IDIA_POSO / SYMV_SYMBAS_KEFAL)
					End If
					' Group fractions without Abs. For example, QSHA 30000 plus SURP 20000 over
					' KEFAL 100000 gives 0.5.
					ProfMastLoading = (SYMV_SYMBAS_QSHA_POSO + SYMV_SYMBAS_SURP_POSO) / SYMV_SYMBAS_KEFAL
					ProfLoading = (SYMV_SYMBAS_EKX1_POSO + SYMV_SYMBAS_EKX2_POSO + SYMV_SYMBAS_EKX3_POSO + SYMV_SYMBAS_PESW_POSO + SYMV_SYMBAS_PEKS_POSO + SYMV_SYMBAS_IDIA_POSO) / SYMV_SYMBAS_KEFAL
				End If
				
				' A cancelling later movement takes its fractions from the MAST amounts. A zero
				' MAST total is replaced by 1 to avoid dividing by zero, in which case the raw
				' amounts are used instead of fractions.
				If PrPraxi <> 0 And akyrwsh Then
					If MAST_SYMBAS_KEFAL = 0 Then
						MAST_SYMBAS_KEFAL = 1
					End If
					If .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 1 Then
						PosoSymmAsf = System.Math.Abs(MAST_SYMBAS_QSHA_POSO / MAST_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 2 Then 
						PosoSymmAsf = System.Math.Abs(MAST_SYMBAS_SURP_POSO / MAST_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 3 Then 
						PosoSymmAsf = System.Math.Abs(MAST_SYMBAS_EKX1_POSO / MAST_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 4 Then 
						PosoSymmAsf = System.Math.Abs(MAST_SYMBAS_EKX2_POSO / MAST_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 5 Then 
						PosoSymmAsf = System.Math.Abs(MAST_SYMBAS_EKX3_POSO / MAST_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 6 Then 
						PosoSymmAsf = System.Math.Abs(MAST_SYMBAS_PESW_POSO / MAST_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 7 Then 
						PosoSymmAsf = System.Math.Abs(MAST_SYMBAS_PEKS_POSO / MAST_SYMBAS_KEFAL)
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 8 Then 
						PosoSymmAsf = System.Math.Abs(MAST_SYMBAS_IDIA_POSO / MAST_SYMBAS_KEFAL)
					End If
					ProfMastLoading = (MAST_SYMBAS_QSHA_POSO + MAST_SYMBAS_SURP_POSO) / MAST_SYMBAS_KEFAL
					ProfLoading = (MAST_SYMBAS_EKX1_POSO + MAST_SYMBAS_EKX2_POSO + MAST_SYMBAS_EKX3_POSO + MAST_SYMBAS_PESW_POSO + MAST_SYMBAS_PEKS_POSO + MAST_SYMBAS_IDIA_POSO) / MAST_SYMBAS_KEFAL
				End If
				' This kind's share within the kinds 1 and 2 group. For example, 0.3 / 0.5 gives
				' 0.6. A ratio of exactly 1 gives 1 on the base movement and PosoSymmAsf itself on
				' later movements. An empty group gives 0.
				If ProfMastLoading <> 0 Then
					If PosoSymmAsf / ProfMastLoading = 1 Then
						If PrPraxi = 0 Then
							LoadingMastPosoSymmAsf = 1
						Else
							LoadingMastPosoSymmAsf = PosoSymmAsf
						End If
					Else
						LoadingMastPosoSymmAsf = PosoSymmAsf / ProfMastLoading
					End If
				Else
					LoadingMastPosoSymmAsf = 0
				End If
				' The same rule applies against the kinds 3 to 8 group.
				If ProfLoading <> 0 Then
					If PosoSymmAsf / ProfLoading = 1 Then
						If PrPraxi = 0 Then
							LoadingPosoSymmAsf = 1
						Else
							LoadingPosoSymmAsf = PosoSymmAsf
						End If
					Else
						LoadingPosoSymmAsf = PosoSymmAsf / ProfLoading
					End If
				Else
					LoadingPosoSymmAsf = 0
				End If
				' Rounding to 2 decimals happens only after the group ratios are taken, so those
				' ratios are computed from unrounded values. The rounded values feed the
				' percentages and premiums below.
				PosoSymmAsf = My_Rounding(PosoSymmAsf, 2, True)
				ProfMastLoading = My_Rounding(ProfMastLoading, 2, True)
				ProfLoading = My_Rounding(ProfLoading, 2, True)
				LoadingMastPosoSymmAsf = My_Rounding(LoadingMastPosoSymmAsf, 2, True)
				LoadingPosoSymmAsf = My_Rounding(LoadingPosoSymmAsf, 2, True)
				
				If PrPraxi = 0 Or (PrPraxi <> 0 And Not akyrwsh) Then
					' With no PosoProair, the total percentage is KEF_PERC times the kind amount
					' over the total. For example, 40 × 30000 / 100000 gives 12. When the SYMV
					' kind amount is 0, the MAST kind amount is used instead, divided by the SYMV
					' total, or by the MAST total if the SYMV total is also 0.
					If PosoProair = 0 Then
						If .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 1 Then
							If SYMV_SYMBAS_QSHA_POSO = 0 Then
								If SYMV_SYMBAS_KEFAL = 0 Then
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_QSHA_POSO) / MAST_SYMBAS_KEFAL, 6, True))
								Else
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_QSHA_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
								End If
							Else
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_QSHA_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
							End If
						ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 2 Then 
							If SYMV_SYMBAS_SURP_POSO = 0 Then
								If SYMV_SYMBAS_KEFAL = 0 Then
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_SURP_POSO) / MAST_SYMBAS_KEFAL, 6, True))
								Else
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_SURP_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
								End If
							Else
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_SURP_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
							End If
						ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 3 Then 
							If SYMV_SYMBAS_EKX1_POSO = 0 Then
								If SYMV_SYMBAS_KEFAL = 0 Then
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX1_POSO) / MAST_SYMBAS_KEFAL, 6, True))
								Else
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX1_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
								End If
							Else
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_EKX1_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
							End If
						ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 4 Then 
							If SYMV_SYMBAS_EKX2_POSO = 0 Then
								If SYMV_SYMBAS_KEFAL = 0 Then
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX2_POSO) / MAST_SYMBAS_KEFAL, 6, True))
								Else
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX2_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
								End If
							Else
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_EKX2_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
							End If
						ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 5 Then 
							If SYMV_SYMBAS_EKX3_POSO = 0 Then
								If SYMV_SYMBAS_KEFAL = 0 Then
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX3_POSO) / MAST_SYMBAS_KEFAL, 6, True))
								Else
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX3_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
								End If
							Else
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_EKX3_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
							End If
						ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 6 Then 
							If SYMV_SYMBAS_PESW_POSO = 0 Then
								If SYMV_SYMBAS_KEFAL = 0 Then
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_PESW_POSO) / MAST_SYMBAS_KEFAL, 6, True))
								Else
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_PESW_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
								End If
							Else
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_PESW_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
							End If
						ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 7 Then 
							If SYMV_SYMBAS_PEKS_POSO = 0 Then
								If SYMV_SYMBAS_KEFAL = 0 Then
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_PEKS_POSO) / MAST_SYMBAS_KEFAL, 6, True))
								Else
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_PEKS_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
								End If
							Else
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_PEKS_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
							End If
						ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 8 Then 
							If SYMV_SYMBAS_IDIA_POSO = 0 Then
								If SYMV_SYMBAS_KEFAL = 0 Then
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_IDIA_POSO) / MAST_SYMBAS_KEFAL, 6, True))
								Else
									.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_IDIA_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
								End If
							Else
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_IDIA_POSO) / SYMV_SYMBAS_KEFAL, 6, True))
							End If
						End If
						' The capital is that percentage of the SYMV total. For example, 12 ×
						' 100000 / 100 gives 12000.
						.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value) * SYMV_SYMBAS_KEFAL) / 100)
					Else
						' ProfPercent is PosoProair as a fraction of KathAsf, and
						' ProfPercentLoading is the remainder. For example, 2000 / 10000 gives 0.2
						' and 0.8. A zero KathAsf gives 0 and 1.
						If PosoProair <> 0 Then
							If KathAsf <> 0 Then
								ProfPercent = System.Math.Abs(My_Rounding(PosoProair / KathAsf, 6, True))
								ProfPercentLoading = My_Rounding(1 - ProfPercent, 6, True)
							Else
								ProfPercent = 0
								ProfPercentLoading = 1
							End If
							' Kinds 1 to 5 and kind 8 use KEF_PERC × PosoSymmAsf × remainder, for
							' example 40 × 0.3 × 0.8 = 9.6. Kinds 6 and 7 use KEF_PERC ×
							' ProfPercent instead, for example 40 × 0.2 = 8, ignoring PosoSymmAsf.
							' ProfPercentLoading is overwritten in place, which works only because
							' a single branch runs.
							If .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 1 Then
								ProfPercentLoading = PosoSymmAsf * ProfPercentLoading
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = System.Math.Abs(My_Rounding((.Fields("PYR_MASK_KEF_PERC").Value) * ProfPercentLoading, 6, True))
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 2 Then 
								ProfPercentLoading = PosoSymmAsf * ProfPercentLoading
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = System.Math.Abs(My_Rounding((.Fields("PYR_MASK_KEF_PERC").Value) * ProfPercentLoading, 6, True))
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 3 Then 
								ProfPercentLoading = PosoSymmAsf * ProfPercentLoading
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = System.Math.Abs(My_Rounding((.Fields("PYR_MASK_KEF_PERC").Value) * ProfPercentLoading, 6, True))
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 4 Then 
								ProfPercentLoading = PosoSymmAsf * ProfPercentLoading
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = System.Math.Abs(My_Rounding((.Fields("PYR_MASK_KEF_PERC").Value) * ProfPercentLoading, 6, True))
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 5 Then 
								ProfPercentLoading = PosoSymmAsf * ProfPercentLoading
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = System.Math.Abs(My_Rounding((.Fields("PYR_MASK_KEF_PERC").Value) * ProfPercentLoading, 6, True))
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 6 Then 
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = System.Math.Abs(My_Rounding((.Fields("PYR_MASK_KEF_PERC").Value) * ProfPercent, 6, True))
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 7 Then 
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = System.Math.Abs(My_Rounding((.Fields("PYR_MASK_KEF_PERC").Value) * ProfPercent, 6, True))
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 8 Then 
								ProfPercentLoading = PosoSymmAsf * ProfPercentLoading
								.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = System.Math.Abs(My_Rounding((.Fields("PYR_MASK_KEF_PERC").Value) * ProfPercentLoading, 6, True))
							End If
							
							' On this path the capital is KEF_PERC percent of the kind's own SYMV
							' amount rather than of the total. For example, 40 × 30000 / 100 gives
							' 12000.
							If .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 1 Then
								.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_QSHA_POSO) / 100)
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 2 Then 
								.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_SURP_POSO) / 100)
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 3 Then 
								.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_EKX1_POSO) / 100)
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 4 Then 
								.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_EKX2_POSO) / 100)
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 5 Then 
								.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_EKX3_POSO) / 100)
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 6 Then 
								.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_PESW_POSO) / 100)
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 7 Then 
								.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_PEKS_POSO) / 100)
							ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 8 Then 
								.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_KEF_PERC").Value) * SYMV_SYMBAS_IDIA_POSO) / 100)
							End If
						End If
					End If
				End If
				
				
				' A cancelling later movement skipped the block above, so the MAST amounts alone
				' set its percentage and capital here.
				If PrPraxi <> 0 And akyrwsh Then
					If MAST_SYMBAS_KEFAL = 0 Then
						MAST_SYMBAS_KEFAL = 1
					End If
					
					If .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 1 Then
						.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_QSHA_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 2 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_SURP_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 3 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX1_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 4 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX2_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 5 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX3_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 6 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_PESW_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 7 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_PEKS_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 8 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_IDIA_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					End If
					' The capital is taken from the MAST total, which is 1 if the total was zero.
					.Fields("PYR_MASK_ANTASF_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value) * MAST_SYMBAS_KEFAL) / 100)
				End If
				
				
				' A base movement, or a later movement with FreeFlag 3 or 4, copies the current
				' percentage into the MAST fields. The MAST capital is then valued on the SYMV
				' total.
				If PrPraxi = 0 Or (PrPraxi <> 0 And (FreeFlag = 3 Or FreeFlag = 4)) Then
					.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = .Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value
					.Fields("PYR_MASK_ANTASF_MAST_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value) * SYMV_SYMBAS_KEFAL) / 100)
				End If
				
				' The substitution is repeated here because non-cancelling movements have not
				' passed through the earlier one, and the MAST divisions below need a nonzero
				' divisor.
				If MAST_SYMBAS_KEFAL = 0 Then
					MAST_SYMBAS_KEFAL = 1
				End If
				
				' This condition is the exact complement of the one above, so exactly one of the
				' two blocks sets the MAST percentage and MAST capital.
				If PrPraxi <> 0 And (FreeFlag <> 3 And FreeFlag <> 4) Then
					If .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 1 Then
						.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_QSHA_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 2 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_SURP_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 3 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX1_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 4 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX2_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 5 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_EKX3_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 6 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_PESW_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 7 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_PEKS_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					ElseIf .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 8 Then 
						.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value = Abs(My_Rounding(((.Fields("PYR_MASK_KEF_PERC").Value) * MAST_SYMBAS_IDIA_POSO) / MAST_SYMBAS_KEFAL, 6, True))
					End If
					.Fields("PYR_MASK_ANTASF_MAST_KEFAL").Value = System.Math.Abs(((.Fields("PYR_MASK_ANTASF_TOTAL_MAST_PERC").Value) * MAST_SYMBAS_KEFAL) / 100)
				End If
				' The SYMV total is stored as passed in, and the MAST total as it was before any
				' substitution.
				.Fields("PYR_MASK_SYMBAS_KEFAL").Value = SYMV_SYMBAS_KEFAL
				.Fields("PYR_MASK_SYMBAS_MAST_KEFAL").Value = MastKefalOrig
				' The premium depends on ANTASF_EIDOS. For code 1 with no PosoProair it is the
				' total percentage of KathAsf. For example, 12 / 100 × 10000 gives 1200.
				If .Fields("PYR_MASK_ANTASF_EIDOS").Value = 1 Then
					If PosoProair = 0 Then
						.Fields("PYR_MASK_ANTASF_ASFAL").Value = (.Fields("PYR_MASK_ANTASF_TOTAL_PERC").Value / 100) * KathAsf
					End If
					' The premium is the part of KathAsf outside PosoProair, times the group
					' share, times KEF_PERC percent. For example, (10000 − 2000) × 0.6 × 0.4 gives
					' 1920. The sign follows KathAsf.
					If PosoProair <> 0 Then
						If .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 1 Or .Fields("PYR_MASK_SYMBAS_EIDOS").Value = 2 Then
							.Fields("PYR_MASK_ANTASF_ASFAL").Value = ((System.Math.Abs(KathAsf) - Abs(PosoProair)) * LoadingMastPosoSymmAsf) * (.Fields("PYR_MASK_KEF_PERC").Value / 100)
						Else
							.Fields("PYR_MASK_ANTASF_ASFAL").Value = ((System.Math.Abs(KathAsf) - Abs(PosoProair)) * LoadingPosoSymmAsf) * (.Fields("PYR_MASK_KEF_PERC").Value / 100)
						End If
						If KathAsf < 0 Then
							.Fields("PYR_MASK_ANTASF_ASFAL").Value = -1 * Abs(.Fields("PYR_MASK_ANTASF_ASFAL").Value)
						End If
					End If
				ElseIf (.Fields("PYR_MASK_ANTASF_EIDOS").Value = 2 And KathAsf <> 0) Then 
					' The rate is applied per thousand of the capital and prorated by Meres over
					' EtMer. For example, rate 2 with 180/360 days on capital 12000 gives 12.
					.Fields("PYR_MASK_ANTASF_ASFAL").Value = ((.Fields("PYR_MASK_ANTASF_PERC").Value * Meres) / EtMer * .Fields("PYR_MASK_ANTASF_KEFAL").Value) / 1000
					' For a non-cancelling later movement outside FreeFlag 3 and 4 whose capital
					' differs from the MAST capital, the rate is charged only on the absolute
					' difference between the two.
					If PrPraxi <> 0 And Not akyrwsh And FreeFlag <> 3 And FreeFlag <> 4 And .Fields("PYR_MASK_ANTASF_KEFAL").Value <> .Fields("PYR_MASK_ANTASF_MAST_KEFAL").Value Then
						.Fields("PYR_MASK_ANTASF_ASFAL").Value = ((.Fields("PYR_MASK_ANTASF_PERC").Value * Meres) / EtMer) * Abs(.Fields("PYR_MASK_ANTASF_KEFAL").Value - .Fields("PYR_MASK_ANTASF_MAST_KEFAL").Value) / 1000
					End If
					' A negative KathAsf always forces a negative premium, whatever the computed
					' amount.
					If KathAsf < 0 Then
						.Fields("PYR_MASK_ANTASF_ASFAL").Value = -1 * Abs(.Fields("PYR_MASK_ANTASF_ASFAL").Value)
					End If
				ElseIf (.Fields("PYR_MASK_ANTASF_EIDOS").Value = 2 And KathAsf = 0) Then 
					.Fields("PYR_MASK_ANTASF_ASFAL").Value = 0
				ElseIf (.Fields("PYR_MASK_ANTASF_EIDOS").Value = 3 And KathAsf <> 0) Then 
					' For code 3, ANTASF_PERC is taken as a fixed premium amount.
					.Fields("PYR_MASK_ANTASF_ASFAL").Value = .Fields("PYR_MASK_ANTASF_PERC").Value
					If KathAsf < 0 Then
						.Fields("PYR_MASK_ANTASF_ASFAL").Value = -1 * Abs(.Fields("PYR_MASK_ANTASF_ASFAL").Value)
					End If
				ElseIf (.Fields("PYR_MASK_ANTASF_EIDOS").Value = 3 And KathAsf = 0) Then 
					.Fields("PYR_MASK_ANTASF_ASFAL").Value = 0
				ElseIf (.Fields("PYR_MASK_ANTASF_EIDOS").Value = 4 And KathAsf = 0) Then 
					.Fields("PYR_MASK_ANTASF_ASFAL").Value = 0
				ElseIf (.Fields("PYR_MASK_ANTASF_EIDOS").Value = 4 And KathAsf <> 0) Then 
					' For code 4, the premium is KEF_PERC percent prorated by days, times
					' MoneyReturn. For example, 0.4 × 180/360 × 500 gives 100. It is 0 whenever
					' the tariff lookup did not run.
					.Fields("PYR_MASK_ANTASF_ASFAL").Value = (.Fields("PYR_MASK_KEF_PERC").Value / 100 * Meres) / EtMer * MoneyReturn
					If KathAsf < 0 Then
						.Fields("PYR_MASK_ANTASF_ASFAL").Value = -1 * Abs(.Fields("PYR_MASK_ANTASF_ASFAL").Value)
					End If
				End If
				' These fields are reset on every recompute. SYMBAS_ASFAL records the full KathAsf
				' and the user who made the change.
				.Fields("PYR_MASK_ADD_KEFAL").Value = ""
				.Fields("PYR_MASK_IDIA_LOADING_ASFAL").Value = 0
				.Fields("PYR_MASK_SYMBAS_ASFAL").Value = KathAsf
				.Fields("PYR_MASK_USERID").Value = UserId
				
				' Saves the edited row. With any other ANTASF_EIDOS code, or with code 1 and a
				' zero KathAsf, the stored premium keeps its previous value.
				.Update()
			End If
			' The recordset is closed whether or not a share row was found.
			.Close()
		End With
	End Sub
End Module
