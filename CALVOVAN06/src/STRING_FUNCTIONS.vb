Module STRING_FUNCTIONS
    Public Function str_size(ByVal txt As String, ByVal size As Integer) As String
        ' Text longer than size gives Space a negative count, which throws.
        str_size = txt & Space(size - Len(txt))
    End Function
    Public Function lead_str_size(ByVal txt As String, ByVal size As Integer) As String
        ' Pads on the left, so it right-aligns text; same length rule.
        lead_str_size = Space(size - Len(txt)) & txt
    End Function
End Module
