Option Strict Off
Option Explicit On

Module CYDALIO_MODULE


    ''' <summary>
    ''' Holds Nothing until first assigned; stored as text, never validated as a date.
    ''' </summary>
    Public UserDate As String

    ''' <summary>
    ''' Plan types of YGEIA_PLAN / YGEIA_PLAN_KALYPS (column PLAN_TYPE), one for each cover group of
    ''' frm_YGEIA_ASF: Calculate_Asf loads the covers of one type per call.
    ''' </summary>
    Public Const TypeNosokom As Short = 1
    Public Const TypeEksoNosokom As Short = 2
    Public Const TypeSovares As Short = 3
    Public Const TypeEpidomNos As Short = 4
    Public Const TypeEpidomXeir As Short = 5
    Public Const TypeProswpiko As Short = 6
    Public Const TypeApolZwh As Short = 7
    Public Const TypeApolEis As Short = 8
    Public Const TypeKatEfAsth As Short = 9
    Public Const TypeKatPerAsth As Short = 10
    Public Const TypeKatEfMOA As Short = 11
    Public Const TypeKatPerMOA As Short = 12
    Public Const TypeAPA As Short = 13

End Module
