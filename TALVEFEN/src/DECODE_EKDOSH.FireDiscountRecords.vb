''' <summary>
''' Declares two record structures with identical layouts, each holding two Short fields and then
''' four String fields, with no behaviour.
''' </summary>
Module DECODE_EKDOSH

    Public Structure PyrEkpt_Rec
        Dim Ekpt_Dieyth As Short
        Dim Ekpt_Code As Short
        Dim Ekpt_Perigr As String
        Dim Ekpt_Pososto As String
        Dim Ekpt_Poso As String
        Dim Ekpt_Hm_Lhks As String
    End Structure


    ''' <summary>
    ''' Mirrors PyrEkpt_Rec field for field, but as a separate declaration, so layout changes must
    ''' be made in both.
    ''' </summary>
    Public Structure PyrEpiv_Rec
        Dim Epiv_Dieyth As Short
        Dim Epiv_Code As Short
        Dim Epiv_Perigr As String
        Dim Epiv_Pososto As String
        Dim Epiv_Poso As String
        Dim Epiv_Hm_Lhks As String
    End Structure

End Module
