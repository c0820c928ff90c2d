' Holds the control fields and form-level state of a Windows Forms form, whose constructor builds
' its controls through InitializeComponent. Dispose releases the component container before
' handing off to the base form. Fields declared WithEvents let event handlers attach through
' Handles clauses.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frm_SYNTOMH_NEW
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds the non-control components; it is disposed only when it is not Nothing.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	Friend WithEvents lblStatus As System.Windows.Forms.Label
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents frmKALYPSEIS As System.Windows.Forms.GroupBox
	Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
	Friend WithEvents frm_EKPTOS As System.Windows.Forms.GroupBox
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents frm_EPIVAR As System.Windows.Forms.GroupBox
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
	Friend WithEvents frmDIARKEIA As System.Windows.Forms.GroupBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents frmSTOIXEIAOXHM As System.Windows.Forms.GroupBox
	Friend WithEvents Label42 As System.Windows.Forms.Label
	Friend WithEvents Label41 As System.Windows.Forms.Label
	Friend WithEvents Label39 As System.Windows.Forms.Label
	Friend WithEvents Label38 As System.Windows.Forms.Label
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents Label34 As System.Windows.Forms.Label
	Friend WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents Label32 As System.Windows.Forms.Label

	''' <summary>
	''' VB runs instance field initializers right after MyBase.New(), so each form gets its own
	''' ConfirmReject instance before InitializeComponent runs.
	''' </summary>
	Dim ConfirmRejectForm As New ConfirmReject
	Dim lastactivectrl As System.Windows.Forms.Control
	Dim tmpmeres As Short, tmpet_mer As Short
	Dim KalypsMeKef As Boolean
	Dim ChangeKalypsMeKef As Boolean, ChangeKalypsMeApal As Boolean
	Dim ChangeKalypsMeAsf As Boolean, ChangeKalypsMeEkpt As Boolean
	Dim ChangeKalypsMeEpiv As Boolean
	Dim ArrangedVS As C1.Win.C1Input.VisualStyle
	Dim ArrangedVSGrid As C1.Win.C1FlexGrid.VisualStyle
	Dim CL As System.Drawing.Color
	''' <summary>
	''' This dynamic array stays Nothing until it is sized with ReDim, so it must be checked before
	''' it is indexed.
	''' </summary>
	Private DuplKalInList() As DUPLICATE_KALYPSEIS
	''' <summary>
	''' These Decimal fields start at 0 for each new form instance.
	''' </summary>
	Dim tmpILIKIA_POS, tmpETHDIPL_POS As Decimal
	Dim tmpTOTAL_KATH, tmpTOTAL_DIKEO As Decimal
	Dim tmpTOTAL_FKE_DEKA, tmpTOTAL_FKE_EIKOSI As Decimal
	Dim tmpTOTAL_TEOAY, tmpTOTAL_EPIKU, tmpTOTAL_XARTO, tmpTOTAL_OLIKA As Decimal

	''' <summary>
	''' This flag starts as False; class-level Dim fields are Private, just like the explicitly
	''' Private array above.
	''' </summary>
	Dim EventWasRaisedByLoadDetails As Boolean
	Dim ev As C1.Win.C1Command.ClickEventArgs

	''' <summary>
	''' InitializeComponent must run before any code touches the WithEvents controls, because they
	''' are Nothing until it creates them.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' disposing is False on the finalizer path, so managed components are released only on an
		' explicit Dispose.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' The base form is disposed on both paths, so its own resources are freed even when
		' disposing is False.
		MyBase.Dispose(disposing)
	End Sub

End Class
