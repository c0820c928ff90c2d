Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System.Drawing.Color
Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region
End Class
