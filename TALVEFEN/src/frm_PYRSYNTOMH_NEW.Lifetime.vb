' Builds the form through InitializeComponent and, on explicit disposal, frees its designer
' components before the base form's cleanup.
Imports System.Windows.Forms
Imports TA.Functions
Imports C1.Win.C1FlexGrid
Imports PACONTROLS.Classes_Basic
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form
    Dim ConfirmRejectForm As New ConfirmReject

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
