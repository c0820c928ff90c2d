' Fills and reorders the pick lists of a form and reacts to the payment-frequency combo. The load
' routines read through ADODB recordsets on the shared connection connSERVER, filter by the shared
' DIAFKLADOS value, and fill one combo and two list views. Arrange_Kalypseis regroups the coverage
' list so checked rows come first, each group sorted. It depends on Load_Kalypseis having built
' rows with a code and eleven subitems, because it reads subitems 1 to 11 by index. The shared
' flag EventWasRaisedByLoadDetails and the value My_ASFYSAE change how handlers and loaders
' behave.
Option Strict Off
Option Explicit On

Imports ADODB
Imports TALVEFEN.DATE_FUNCTIONS
Imports TALVEFEN.STRING_FUNCTIONS
Imports TALVEFEN.NUMERIC_FUNCTIONS
Imports System.Data.SqlClient
Imports System.Data.SqlDbType

Partial Public Class frm_PYRSYNTOMH_NEW
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns early while EventWasRaisedByLoadDetails is set, so a programmatic fill does not
	''' overwrite the stored value. The first two characters of the trimmed text pick the period
	''' passed to Calculate_HM_LHKSHS with tmpmeres and tmpet_mer. For example, "03..." calls it
	''' with 3, and the result goes through STOC into the text box. Codes 01, 02, 03, 04, 06 and 12
	''' lock the box, while "88" uses 6 but leaves the box editable. Any other prefix changes
	''' neither the text nor Enabled.
	''' </summary>
	Private Sub cmb_PYR_ASF_DIARK_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PYR_ASF_DIARK.SelectedIndexChanged
		If EventWasRaisedByLoadDetails Then
			Exit Sub
		End If

		If Mid(Trim(cmb_PYR_ASF_DIARK.Text), 1, 2) = "88" Then
			txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
			txt_PYR_ASF_HM_LHKS.Enabled = True
		ElseIf Mid(Trim(cmb_PYR_ASF_DIARK.Text), 1, 2) = "01" Then
			txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(1, tmpmeres, tmpet_mer))
			txt_PYR_ASF_HM_LHKS.Enabled = False
		ElseIf Mid(Trim(cmb_PYR_ASF_DIARK.Text), 1, 2) = "02" Then
			txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(2, tmpmeres, tmpet_mer))
			txt_PYR_ASF_HM_LHKS.Enabled = False
		ElseIf Mid(Trim(cmb_PYR_ASF_DIARK.Text), 1, 2) = "03" Then
			txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(3, tmpmeres, tmpet_mer))
			txt_PYR_ASF_HM_LHKS.Enabled = False
		ElseIf Mid(Trim(cmb_PYR_ASF_DIARK.Text), 1, 2) = "04" Then
			txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(4, tmpmeres, tmpet_mer))
			txt_PYR_ASF_HM_LHKS.Enabled = False
		ElseIf Mid(Trim(cmb_PYR_ASF_DIARK.Text), 1, 2) = "06" Then
			txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
			txt_PYR_ASF_HM_LHKS.Enabled = False
		ElseIf Mid(Trim(cmb_PYR_ASF_DIARK.Text), 1, 2) = "12" Then
			txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
			txt_PYR_ASF_HM_LHKS.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Dispatches on the name of lastactivectrl, and only txt_PEL_CIF has an action. Afterwards
	''' focus returns to that control, but only if it can take focus.
	''' </summary>
	Private Sub cmdf4_click()
		Dim vCurCtrl As String
		vCurCtrl = lastactivectrl.Name
		Select Case vCurCtrl
			Case txt_PEL_CIF.Name
				txt_PEL_CIF_F4Pressed()
		End Select
		If lastactivectrl.Enabled And lastactivectrl.Visible Then lastactivectrl.Focus()
	End Sub

	''' <summary>
	''' Does nothing but return focus to lastactivectrl when it is enabled and visible.
	''' </summary>
	Private Sub cmdf8_click()
		Dim vCurCtrl As String
		vCurCtrl = lastactivectrl.Name
		If lastactivectrl.Enabled And lastactivectrl.Visible Then lastactivectrl.Focus()
	End Sub

	''' <summary>
	''' Rebuilds the combo from PYRCATKIN through a client-side keyset cursor. It clears the old
	''' items first, so repeated calls do not duplicate entries.
	''' </summary>
	Private Sub Load_KatKin()
		Dim rsKin As New ADODB.Recordset
		Dim vKin_Org As String
		With rsKin
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockOptimistic
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' When My_ASFYSAE is 1163, the fixed list of KIN_CODE values is left out of the query.
			' Otherwise every row with KIN_AST_OK = -1 is loaded.
			If My_ASFYSAE = 1163 Then
				' Rows are ordered by KIN_PERIGRALF, while the displayed text comes from
				' KIN_PERIGR, so the on-screen order need not follow the displayed text.
				.Open("SELECT KIN_CODE,KIN_PERIGR,                                                   KIN_AST_TROTIM                                                  FROM   PYRCATKIN                                                       WHERE  KIN_AST_OK =  -1                                                AND    KIN_CODE NOT IN (113,120,352,515,331,402)                       ORDER BY  KIN_PERIGRALF ASC                                            ")
			Else
				.Open("SELECT KIN_CODE,KIN_PERIGR,                                                   KIN_AST_TROTIM                                                  FROM   PYRCATKIN                                                       WHERE  KIN_AST_OK =  -1                                                ORDER BY  KIN_PERIGRALF ASC                                            ")
			End If
		End With
		cmb_PYR_ASF_KATHG_KIN.Items.Clear()

		With rsKin
			While Not .EOF
				vKin_Org = ""
				' ToString on a null field value would throw here, so a row without a description
				' stops the load.
				vKin_Org = .Fields("KIN_PERIGR").Value.ToString().Trim()
				' Cuts the description to 150 characters before str_size is applied with width
				' 150, and the code follows through str_size with width 4.
				vKin_Org = Mid(vKin_Org, 1, 150)
				cmb_PYR_ASF_KATHG_KIN.Items.Add(str_size(vKin_Org, 150) & str_size(.Fields("KIN_CODE").Value, 4))
				.MoveNext()
			End While

			.Close()
		End With

		' Selects the first entry only when the query returned rows. An empty result leaves the
		' combo with no selection.
		If cmb_PYR_ASF_KATHG_KIN.Items.Count > 0 Then cmb_PYR_ASF_KATHG_KIN.SelectedIndex = 0

		rsKin = Nothing

	End Sub

	''' <summary>
	''' Lists the coverages of the DIAFKLADOS branch whose SKA_ADRAN is not -1, in code order. Every
	''' row starts unchecked and red with Tag "2". Then FixKalypseisWidth runs on the filled list.
	''' </summary>
	Private Sub Load_Kalypseis()
		Dim rsKal As New ADODB.Recordset

		With rsKal
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' DIAFKLADOS is concatenated into the SQL text, so its string form must be a valid SQL
			' literal.
			.Open("SELECT SKA_KALYPS,SKA_PERIG              FROM   PYRKALYPS                         WHERE  SKA_ADRAN <> -1                   AND    SKA_KLADOS = " & DIAFKLADOS & "    ORDER BY SKA_KALYPS ASC                  ")
		End With

		lvw_PYR_ASF_KALYPS.Items.Clear()

		With rsKal
			While Not .EOF
				' Str puts a leading space before non-negative numbers, and Trim removes it so the
				' text can go back through CDec in Arrange_Kalypseis.
				lvw_PYR_ASF_KALYPS.Items.Add(Trim(Str(.Fields("SKA_KALYPS").Value)))
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Checked = False
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Fields("SKA_PERIG").Value)
				' The ten blank subitems make indices 2 to 11 exist. Arrange_Kalypseis reads each
				' of them and would fail on a shorter row.
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				' This Tag becomes the first part of the sort key in Arrange_Kalypseis.
				lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Tag = "2"
				.MoveNext()
			End While

		End With
		rsKal.Close()
		rsKal = Nothing

		FixKalypseisWidth()

	End Sub
	''' <summary>
	''' Copies every row into structures, split by checked state, and clears the list. It then
	''' re-adds checked rows in green and unchecked rows in red, each group sorted by its key.
	''' </summary>
	Private Sub Arrange_Kalypseis()
		Dim cntC, k As Short
		Dim ItemArray() As Kal_Rec
		Dim ItemArrayKey() As String
		Dim ItemArrayNC() As Kal_Rec
		Dim ItemArrayNCKey() As String

		' The sizes come from the checked and unchecked counts. When a group is empty, ReDim to -1
		' gives a zero-length array, and the loops over it do nothing.
		ReDim ItemArray(lvw_PYR_ASF_KALYPS.CheckedItems.Count - 1)
		ReDim ItemArrayKey(lvw_PYR_ASF_KALYPS.CheckedItems.Count - 1)
		ReDim ItemArrayNC(lvw_PYR_ASF_KALYPS.Items.Count - lvw_PYR_ASF_KALYPS.CheckedItems.Count - 1)
		ReDim ItemArrayNCKey(lvw_PYR_ASF_KALYPS.Items.Count - lvw_PYR_ASF_KALYPS.CheckedItems.Count - 1)

		cntC = 0
		For k = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
			If lvw_PYR_ASF_KALYPS.Items.Item(k).Checked Then
				' The key is the Tag followed by the trimmed STRZERO of the code with width 3.
				' Rows therefore group by Tag before code: a Tag "1" row sorts ahead of every Tag
				' "2" row.
				ItemArrayKey(cntC) = lvw_PYR_ASF_KALYPS.Items.Item(k).Tag & Trim(STRZERO(CDec(lvw_PYR_ASF_KALYPS.Items.Item(k).Text.ToString), 3))
				' CDec throws if the row text is not numeric. That text comes from Load_Kalypseis
				' or from an earlier pass of this method.
				ItemArray(cntC).Kal_Code = CDec(lvw_PYR_ASF_KALYPS.Items.Item(k).Text)
				ItemArray(cntC).Kal_Perigr = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(1).Text
				ItemArray(cntC).Kal_Timol = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(2).Text
				ItemArray(cntC).Kal_AddKefal = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(3).Text
				ItemArray(cntC).Kal_Kefal = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(4).Text
				ItemArray(cntC).Kal_Apal = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(5).Text
				ItemArray(cntC).Kal_Asf = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(6).Text
				ItemArray(cntC).Kal_Ekpt = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(7).Text
				ItemArray(cntC).Kal_Epiv = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(8).Text
				ItemArray(cntC).Kal_Kath = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(9).Text
				ItemArray(cntC).Kal_Paket = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(10).Text
				ItemArray(cntC).Kal_Os = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(11).Text
				ItemArray(cntC).Kal_Tag = lvw_PYR_ASF_KALYPS.Items.Item(k).Tag
				cntC = cntC + 1
			End If
		Next

		' The counter restarts because the unchecked rows fill their own arrays from index 0.
		cntC = 0
		For k = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
			If Not lvw_PYR_ASF_KALYPS.Items.Item(k).Checked Then
				ItemArrayNCKey(cntC) = lvw_PYR_ASF_KALYPS.Items.Item(k).Tag & Trim(STRZERO(CDec(lvw_PYR_ASF_KALYPS.Items.Item(k).Text.ToString), 3))
				ItemArrayNC(cntC).Kal_Code = CDec(lvw_PYR_ASF_KALYPS.Items.Item(k).Text)
				ItemArrayNC(cntC).Kal_Perigr = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(1).Text
				ItemArrayNC(cntC).Kal_Timol = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(2).Text
				ItemArrayNC(cntC).Kal_AddKefal = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(3).Text
				ItemArrayNC(cntC).Kal_Kefal = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(4).Text
				ItemArrayNC(cntC).Kal_Apal = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(5).Text
				ItemArrayNC(cntC).Kal_Asf = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(6).Text
				ItemArrayNC(cntC).Kal_Ekpt = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(7).Text
				ItemArrayNC(cntC).Kal_Epiv = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(8).Text
				ItemArrayNC(cntC).Kal_Kath = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(9).Text
				ItemArrayNC(cntC).Kal_Paket = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(10).Text
				ItemArrayNC(cntC).Kal_Os = lvw_PYR_ASF_KALYPS.Items.Item(k).SubItems.Item(11).Text
				ItemArrayNC(cntC).Kal_Tag = lvw_PYR_ASF_KALYPS.Items.Item(k).Tag
				cntC = cntC + 1
			End If
		Next

		' Clearing is safe only now, after every value has been copied into the arrays.
		lvw_PYR_ASF_KALYPS.Items.Clear()

		' The two-array overload sorts the keys and moves each structure in step with its key.
		' This keeps each record paired with its key.
		Array.Sort(ItemArrayKey, ItemArray)
		Array.Sort(ItemArrayNCKey, ItemArrayNC)

		' Checked rows are re-added first, so they always appear above unchecked ones. Their code
		' text is rebuilt with CStr from the stored Decimal.
		For k = 0 To ItemArray.Length - 1
			lvw_PYR_ASF_KALYPS.Items.Add(CStr(ItemArray(k).Kal_Code))
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Perigr)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Timol)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_AddKefal)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Kefal)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Apal)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Asf)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Ekpt)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Epiv)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Kath)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Paket)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArray(k).Kal_Os)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Checked = True
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Green
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Tag = ItemArray(k).Kal_Tag
		Next

		' Unchecked rows follow in their own key order, reset to red and unchecked, with their Tag
		' restored.
		For k = 0 To ItemArrayNC.Length - 1
			lvw_PYR_ASF_KALYPS.Items.Add(CStr(ItemArrayNC(k).Kal_Code))
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Perigr)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Timol)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_AddKefal)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Kefal)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Apal)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Asf)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Ekpt)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Epiv)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Kath)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Paket)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(ItemArrayNC(k).Kal_Os)
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Checked = False
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red
			lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Tag = ItemArrayNC(k).Kal_Tag
		Next
		' When My_ASFYSAE is 1163, LoadColors runs after the green and red colouring, so anything
		' it sets takes effect last.
		If My_ASFYSAE = 1163 Then LoadColors(lvw_PYR_ASF_KALYPS)

	End Sub


	''' <summary>
	''' Lists the discounts of the DIAFKLADOS branch with EKP_EPI_ADRAN not -1 and IS_EKPTOS = -1,
	''' ordered by key. Each row starts unchecked and red.
	''' </summary>
	Private Sub Load_Ekptoseis()
		Dim rsEpi As New ADODB.Recordset
		With rsEpi
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT EKP_EPI_KEY    ,EKP_EPI_ONOM,                  EKP_EPI_POSOSTO,EKP_EPI_POSO            FROM   EKPTOS_EPIVAR                           WHERE  EKP_EPI_KLAD_KEY = " & DIAFKLADOS & "    AND    EKP_EPI_ADRAN <> -1                     AND    IS_EKPTOS     =  -1                     ORDER BY EKP_EPI_KEY  ASC                      ")
		End With

		lvw_PYR_ASF_EKPTOS.Items.Clear()

		With rsEpi
			While Not .EOF
				lvw_PYR_ASF_EKPTOS.Items.Add(.Fields("EKP_EPI_KEY").Value)
				lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = False
				lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Red
				lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(.Fields("EKP_EPI_ONOM").Value)
				' The percentage is formatted with 2 decimals at width 7, and the amount below
				' with 0 decimals at width 10.
				lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(.Fields("EKP_EPI_POSOSTO").Value, 2, 7, 1))
				lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(.Fields("EKP_EPI_POSO").Value, 0, 10, 1))
				' A single space fills the last column, so each row carries four subitems after
				' its key.
				lvw_PYR_ASF_EKPTOS.Items.Item(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(" ")
				.MoveNext()
			End While

		End With

		rsEpi.Close()
		rsEpi = Nothing

	End Sub
End Class
