' Builds the form with its own ConfirmReject instance, and frees the designer's component
' container when the form is explicitly disposed.
Imports System.Runtime.CompilerServices
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    Dim ConfirmRejectForm As New ConfirmReject()

    Public Sub New()
        InitializeComponent()
    End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are released only on an explicit Dispose call, not during finalization.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

 End Class
