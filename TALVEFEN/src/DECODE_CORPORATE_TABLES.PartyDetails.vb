' Looks up single records by numeric key in several reference tables over the shared server
' connection and hands their columns back to the caller through ByRef parameters. Every function
' follows the same pattern. It opens a client-side, read-only recordset for a TOP 1 query built by
' concatenating the key into the SQL text, then tests RecordCount. It then either copies the row's
' columns out or sets every output to a fixed default. The Boolean result tells the caller which
' branch ran, and outputs never keep a caller's earlier values on a miss. The functions share no
' state with one another apart from the connection and can be called in any order.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Module DECODE_CORPORATE_TABLES
	
	''' <summary>
	''' Reads the ODO_ODOS, ODO_TAXKO and ODO_PERIOX columns of the ODOI row whose ODO_KEY equals
	''' odo_key, plus ODO_CODNOM into cod_nom, and returns True only when such a row exists.
	''' </summary>
	Public Function get_odous(ByVal odo_key As Integer, ByRef odo_odos As String, ByRef odo_taxko As String, ByRef odo_periox As String, Optional ByRef cod_nom As Short = 0) As Boolean
		
		Dim rs_decode_odous As Recordset
		' A new recordset is made on each call, so nothing from an earlier lookup carries over.
		rs_decode_odous = New Recordset
		
		With rs_decode_odous
			
			    ' The client-side cursor is what makes RecordCount below hold the real row count;
			    ' with a server-side forward-only cursor ADO reports -1, which the "< 1" test
			    ' would read as not found.
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    ' At most one row is ever fetched, so caching and paging are held to a single
			    ' record.
			    .CacheSize = 1
			    .PageSize = 1
			
			' The key is an Integer, so it goes into the SQL as plain digits with no quotes; TOP 1
			' limits the result to one row even if ODO_KEY repeats.
			.Open("SELECT " & _
			"  TOP 1 ODO_ODOS   , ODO_TAXKO ," & _
			"                          ODO_PERIOX , ODO_CODNOM" & _
			"            FROM     ODOI" & _
			"                                     WHERE    ODO_KEY = " & odo_key & _
			"  ORDER BY ODO_KEY  ASC" & _
			"                             ")
			
			' Zero rows means the key is absent, and all four outputs are reset so the caller
			' never sees values left over from before the call.
			If .RecordCount < 1 Then
				
				odo_odos = ""
				
				odo_taxko = ""
				
				odo_periox = ""
				
				cod_nom = 0
				
				get_odous = False
				
			Else
				
				' Under Option Strict Off each field value is converted late-bound to the output's
				' type, so cod_nom receives ODO_CODNOM as a Short.
				odo_odos = .Fields("ODO_ODOS").Value
				
				odo_taxko = .Fields("ODO_TAXKO").Value
				
				odo_periox = .Fields("ODO_PERIOX").Value
				
				cod_nom = .Fields("ODO_CODNOM").Value
				
				get_odous = True
				
			End If 
			
			' Closed on both paths before returning. The connection is shared through
			' TALVEFEN_MODULE and must already be open when this runs.
			.Close()
			
		End With 
		
	End Function
	
	''' <summary>
	''' Loads one PELCIF row matching both the category pel_kathg and the number pel_cif, returning
	''' the current details and the PEL_OLD_* set through ByRef outputs. Only epon and onom are
	''' required; every other output is optional, so a caller passes just the ones it needs.
	''' </summary>
	Public Function get_pel_details(ByVal pel_cif As Integer, ByVal pel_kathg As Short, ByRef epon As String, ByRef onom As String, Optional ByRef patron As String = "", Optional ByRef adt As String = "", Optional ByRef hmergenn As String = "", Optional ByRef fylo As String = "", Optional ByRef afm As String = "", Optional ByRef doy As Short = 0, Optional ByRef odari As String = "", Optional ByRef odos As String = "", Optional ByRef polis As String = "", Optional ByRef taxko As Integer = 0, Optional ByRef periox As String = "", Optional ByRef thlef As String = "", Optional ByRef mobile As String = "", Optional ByRef oikkatastash As String = "", Optional ByRef tekna As String = "", Optional ByRef HmTelKin As String = "", Optional ByRef MhnDiak As Short = 0, Optional ByRef epage As Integer = 0, Optional ByRef oldepon As String = "", Optional ByRef oldonom As String = "", Optional ByRef oldpatron As String = "", Optional ByRef oldadt As String = "", Optional ByRef oldafm As String = "", Optional ByRef olddoy As Short = 0, Optional ByRef oldodari As String = "", Optional ByRef oldodos As String = "", Optional ByRef oldpolis As String = "", Optional ByRef oldtaxko As Integer = 0, Optional ByRef oldperiox As String = "", Optional ByRef oldthlef As String = "", Optional ByRef oldmobile As String = "", Optional ByRef oldepage As Integer = 0, Optional ByRef fax As String = "") As Boolean
		
		Dim rs As Recordset
		rs = New Recordset
		
		With rs
			
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    .CacheSize = 1
			    .PageSize = 1
			
			' Both category and number are in the WHERE clause, so a number stored under a
			' different category counts as not found here.
			.Open("SELECT " & _
			  "  TOP 1  PEL_EPON, PEL_ONOM, PEL_PATRON, PEL_ODOS," & _
			  "                       PEL_ODARI, PEL_POLIS, PEL_PERIOX, PEL_TAXKO," & _
			  "                    PEL_AFM, PEL_ADT, PEL_CODOY, PEL_THLEF," & _
			  "                         PEL_MOBILE, PEL_HMGEN, PEL_OIK_KATAST," & _
			  "                          PEL_CODE_TEKN, PEL_FYLO,PEL_HM_ENHM," & _
			  "                            PEL_MHNDIAK,PEL_CODEPAG , PEL_FAX," & _
			  "                              PEL_CODEPAG , PEL_OLD_EPON , PEL_OLD_ONOM ," & _
			  "                     PEL_OLD_PATRON , PEL_OLD_ADT , PEL_OLD_AFM ," & _
			  "                    PEL_OLD_CODOY , PEL_OLD_ODARI, PEL_OLD_ODOS ," & _
			  "                   PEL_OLD_POLIS , PEL_OLD_TAXKO, PEL_OLD_PERIOX," & _
			  "                  PEL_OLD_THLEF , PEL_OLD_MOBILE,PEL_OLD_CODEPAG " & _
			  " FROM     PELCIF" & _
			  "                                                 WHERE    PEL_KATHG = " & (pel_kathg) & _
			  "                          AND      PEL_CIF = " & (pel_cif) & _
			  "                              ORDER BY PEL_CIF  ASC" & _
			  "                                           ")
			
			' On a miss each output is reset to its default, and the False result lets the caller
			' tell this apart from a real row that happens to hold the same values.
			If .RecordCount < 1 Then
				
				epon = ""
				
				onom = ""
				
				patron = ""
				
				adt = ""
				
				' hmergenn and HmTelKin fall back to eight zeros rather than an empty string, so
				' code reading them still gets an eight-character value.
				hmergenn = "00000000"
				
				' fylo, oikkatastash and tekna are strings but are reset to "0" through CStr(0),
				' not to empty text.
				fylo = CStr(0)
				
				afm = ""
				
				doy = 0
				
				odari = ""
				
				odos = ""
				
				polis = ""
				
				taxko = 0
				
				periox = ""
				
				thlef = ""
				
				mobile = ""
				
				oikkatastash = CStr(0)
				
				tekna = CStr(0)
				
				HmTelKin = "00000000"
				
				MhnDiak = 0
				
				epage = 0
				
				oldepon = ""
				
				oldonom = ""
				
				oldpatron = ""
				
				oldadt = ""
				
				oldafm = ""
				
				olddoy = 0
				
				oldodari = ""
				
				oldodos = ""
				
				oldpolis = ""
				
				oldtaxko = 0
				
				oldperiox = ""
				
				oldthlef = ""
				
				oldmobile = ""
				
				oldepage = 0
				
				fax = ""
				
				get_pel_details = False
				
			Else
				
				' Each output is filled by column name, so the order of columns in the SELECT does
				' not matter; epage comes from PEL_CODEPAG and oldepage from PEL_OLD_CODEPAG.
				epon = .Fields("PEL_EPON").Value
				
				onom = .Fields("PEL_ONOM").Value
				
				patron = .Fields("PEL_PATRON").Value
				
				adt = .Fields("PEL_ADT").Value
				
				hmergenn = .Fields("PEL_HMGEN").Value
				
				fylo = .Fields("PEL_FYLO").Value
				
				afm = .Fields("PEL_AFM").Value
				
				doy = .Fields("PEL_CODOY").Value
				
				odari = .Fields("PEL_ODARI").Value
				
				odos = .Fields("PEL_ODOS").Value
				
				polis = .Fields("PEL_POLIS").Value
				
				taxko = .Fields("PEL_TAXKO").Value
				
				periox = .Fields("PEL_PERIOX").Value
				
				thlef = .Fields("PEL_THLEF").Value
				
				mobile = .Fields("PEL_MOBILE").Value
				
				oikkatastash = .Fields("PEL_OIK_KATAST").Value
				
				tekna = .Fields("PEL_CODE_TEKN").Value
				
				HmTelKin = .Fields("PEL_HM_ENHM").Value
				
				MhnDiak = .Fields("PEL_MHNDIAK").Value
				
				epage = .Fields("PEL_CODEPAG").Value
				
				oldepon = .Fields("PEL_OLD_EPON").Value
				
				oldonom = .Fields("PEL_OLD_ONOM").Value
				
				oldpatron = .Fields("PEL_OLD_PATRON").Value
				
				oldadt = .Fields("PEL_OLD_ADT").Value
				
				oldafm = .Fields("PEL_OLD_AFM").Value
				
				olddoy = .Fields("PEL_OLD_CODOY").Value
				
				oldodari = .Fields("PEL_OLD_ODARI").Value
				
				oldodos = .Fields("PEL_OLD_ODOS").Value
				
				oldpolis = .Fields("PEL_OLD_POLIS").Value
				
				oldtaxko = .Fields("PEL_OLD_TAXKO").Value
				
				oldperiox = .Fields("PEL_OLD_PERIOX").Value
				
				oldthlef = .Fields("PEL_OLD_THLEF").Value
				
				oldmobile = .Fields("PEL_OLD_MOBILE").Value
				
				oldepage = .Fields("PEL_OLD_CODEPAG").Value
				
				fax = .Fields("PEL_FAX").Value
				
				get_pel_details = True
				
			End If 
			
			.Close()
			
		End With 
		
	End Function
	
	''' <summary>
	''' Tests whether any PELCIF row has number pel_cif, whatever its category, and returns that
	''' row's PEL_EPON, PEL_KATHG and PEL_PRAKTORAS. The category it returns is the second key that
	''' get_pel_details requires alongside the number.
	''' </summary>
	Public Function pelaths_exists(ByVal pel_cif As Integer, Optional ByRef epon As String = "", Optional ByRef kathg As Short = 0, Optional ByRef pracif As Integer = 0) As Boolean
		
		Dim rs As Recordset
		rs = New Recordset
		
		With rs
			
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    .CacheSize = 1
			    .PageSize = 1
			
			' No ORDER BY is given, so if the same number exists under several categories, the
			' database decides which row TOP 1 returns.
			.Open("SELECT " & _
			 "  TOP 1  PEL_EPON, PEL_KATHG, PEL_PRAKTORAS " & _
			 " FROM PELCIF " & _
			"  WHERE    PEL_CIF = " & (pel_cif) & _
			"                                ")
			
			' On a miss epon is cleared and kathg and pracif are set to zero.
			If .RecordCount < 1 Then
				
				epon = ""
				
				kathg = 0
				
				pracif = 0
				
				pelaths_exists = False
				
			Else
				
				epon = .Fields("PEL_EPON").Value
				
				kathg = .Fields("PEL_KATHG").Value
				
				pracif = .Fields("PEL_PRAKTORAS").Value
				
				pelaths_exists = True
				
			End If 
			
			.Close()
			
		End With 
		
	End Function
	
	''' <summary>
	''' Looks up PRAGMCIF by GMA_CIF and returns GMA_EPON and GMA_ONOM joined by one space as epon,
	''' plus GMA_AFM as afm.
	''' </summary>
	Public Function get_pragm_onom(ByVal pragm_cif As Integer, Optional ByRef epon As String = "", Optional ByRef afm As String = "") As Boolean
		
		Dim rs_pragm_onom As Recordset
		rs_pragm_onom = New Recordset
		
		With rs_pragm_onom
			
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    .CacheSize = 1
			    .PageSize = 1
			
			' The join is done in SQL and aliased back to GMA_EPON, so the field read below holds
			' the combined text; for example, "A" and "B" give "A B".
			.Open("SELECT " & _
			"  TOP 1 GMA_EPON + ' ' + GMA_ONOM AS GMA_EPON,GMA_AFM " & _
			"FROM     PRAGMCIF" & _
			"                                            WHERE    GMA_CIF = " & (pragm_cif) & _
			"                         ")
			
			If .RecordCount < 1 Then
				
				epon = ""
				
				afm = ""
				
				get_pragm_onom = False
				
			Else
				
				epon = .Fields("GMA_EPON").Value
				
				afm = .Fields("GMA_AFM").Value
				
				get_pragm_onom = True
				
			End If 
			
			.Close()
			
		End With 
		
	End Function
	
	''' <summary>
	''' Reads GMA_FPA into fpa, GMA_FOROS into foros and GMA_IDIOT into Idiot for the PRAGMCIF row
	''' with GMA_CIF equal to pragm_cif.
	''' </summary>
	Public Function get_pragm_forous(ByVal pragm_cif As Integer, Optional ByRef fpa As Decimal = 0, Optional ByRef foros As Boolean = False, Optional ByRef Idiot As Short = 0) As Boolean
		
		Dim rs_pragm_forous As Recordset
		rs_pragm_forous = New Recordset
		
		With rs_pragm_forous
			
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    .CacheSize = 1
			    .PageSize = 1
			
			.Open("SELECT " & _
			"  TOP 1 GMA_FPA,GMA_FOROS,GMA_IDIOT " & _
			" FROM     PRAGMCIF" & _
			"                           WHERE    GMA_CIF = " & (pragm_cif) & _
			"        ")
			
			If .RecordCount < 1 Then
				
				fpa = 0
				
				foros = False
				
				Idiot = 0
				
				get_pragm_forous = False
				
			Else
				
				' A stored value of 99 is returned as 0, and any other value passes through
				' unchanged, so 24 stays 24 while 99 becomes 0.
				If .Fields("GMA_FPA").Value = 99 Then
					fpa = 0
				Else
					fpa = .Fields("GMA_FPA").Value
				End If
				
				' foros takes the field value through late-bound conversion to Boolean.
				foros = .Fields("GMA_FOROS").Value
				
				Idiot = .Fields("GMA_IDIOT").Value
				
				get_pragm_forous = True
				
			End If 
			
			.Close()
			
		End With 
		
	End Function
	
	''' <summary>
	''' Same lookup as get_pragm_onom, but against PROMCIF by PRM_CIF, returning the joined PRM_EPON
	''' and PRM_ONOM and also PRM_AFM.
	''' </summary>
	Public Function get_prom_onom(ByVal prom_cif As Integer, Optional ByRef epon As String = "", Optional ByRef afm As String = "") As Boolean
		
		Dim rs_prom_onom As Recordset
		rs_prom_onom = New Recordset
		
		With rs_prom_onom
			
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    .CacheSize = 1
			    .PageSize = 1
			
			' The alias reuses the name PRM_EPON, so the field read below carries the joined text,
			' not the bare column.
			.Open("SELECT " & _
			"  TOP 1 PRM_EPON + ' ' + PRM_ONOM AS PRM_EPON,PRM_AFM" & _
			" FROM PROMCIF " & _
			" WHERE    PRM_CIF = " & (prom_cif) & _
			"     ")
			
			If .RecordCount < 1 Then
				
				epon = ""
				
				afm = ""
				
				get_prom_onom = False
				
			Else
				
				epon = .Fields("PRM_EPON").Value
				
				afm = .Fields("PRM_AFM").Value
				
				get_prom_onom = True
				
			End If 
			
			.Close()
			
		End With 
		
	End Function
	
	''' <summary>
	''' PROMCIF counterpart of get_pragm_forous, returning only fpa and foros.
	''' </summary>
	Public Function get_prom_forous(ByVal prom_cif As Integer, Optional ByRef fpa As Decimal = 0, Optional ByRef foros As Boolean = False) As Boolean
		
		Dim rs_prom_forous As Recordset
		rs_prom_forous = New Recordset
		
		With rs_prom_forous
			
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    .CacheSize = 1
			    .PageSize = 1
			
			.Open("SELECT " & _
			"  TOP 1 PRM_FPA,PRM_FOROS" & _
			" FROM PROMCIF " & _
			" WHERE    PRM_CIF = " & (prom_cif) & _
			"            ")
			
			If .RecordCount < 1 Then
				
				fpa = 0
				
				foros = False
				
				get_prom_forous = False
				
			Else
				
				' As in get_pragm_forous, a stored 99 becomes 0 and any other value is copied.
				If .Fields("PRM_FPA").Value = 99 Then
					fpa = 0
				Else
					fpa = .Fields("PRM_FPA").Value
				End If
				
				foros = .Fields("PRM_FOROS").Value
				
				get_prom_forous = True
				
			End If 
			
			.Close()
			
		End With 
		
	End Function
	
	''' <summary>
	''' Returns CIF_EPON and CIF_ONOM joined by one space for the CIF row whose CIF_KEY equals cif.
	''' </summary>
	Public Function get_cif_onom(ByVal cif As Integer, Optional ByRef epon As String = "") As Boolean
		
		Dim rs_cif_onom As Recordset
		rs_cif_onom = New Recordset
		
		With rs_cif_onom
			
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    .CacheSize = 1
			    .PageSize = 1
			
			' The alias CIFEPON differs from every column name, so the field read below has to use
			' this alias.
			.Open("SELECT " & _
			"  TOP 1 CIF_EPON + ' ' + CIF_ONOM AS CIFEPON" & _
			" FROM CIF " & _
			" WHERE    CIF_KEY = " & (cif) & _
			"     ")
			
			If .RecordCount < 1 Then
				
				epon = ""
				
				get_cif_onom = False
				
			Else
				
				epon = .Fields("CIFEPON").Value
				
				get_cif_onom = True
				
			End If 
			
			.Close()
			
		End With 
		
	End Function
	
	''' <summary>
	''' Looks up the PERIGR text of the COD_ZHMPROV row whose CODE equals code; when there is no
	''' such row, perigr is cleared and False is returned.
	''' </summary>
	Public Function get_provlepsh_perigr(ByVal code As Short, ByRef perigr As String) As Boolean
		
		Dim rs As Recordset
		rs = New Recordset
		
		With rs
			
			    .CursorLocation = CursorLocationEnum.adUseClient
			    .CursorType = CursorTypeEnum.adOpenForwardOnly
			    .LockType = LockTypeEnum.adLockReadOnly
			    .ActiveConnection = connSERVER
			    .CacheSize = 1
			    .PageSize = 1
			
			' code is a Short and is concatenated into the SQL as plain digits.
			.Open("SELECT " & _
			"  TOP 1 PERIGR" & _
			" FROM COD_ZHMPROV " & _
			"  WHERE    CODE = " & (code) & _
			"             ")
			
			If .RecordCount < 1 Then
				
				perigr = ""
				
				get_provlepsh_perigr = False
				
			Else
				
				perigr = .Fields("PERIGR").Value
				
				get_provlepsh_perigr = True
				
			End If 
			
			.Close()
			
		End With 
		
	End Function
End Module
