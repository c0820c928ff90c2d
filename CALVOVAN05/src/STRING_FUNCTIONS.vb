Module STRING_FUNCTIONS
    Public Function str_size(ByVal txt As String, ByVal size As Integer) As String
        ' Text longer than size makes Space's argument negative, which throws.
        str_size = txt & Space(size - Len(txt))
    End Function

    Public Function lead_str_size(ByVal txt As String, ByVal size As Integer) As String
        lead_str_size = Space(size - Len(txt)) & txt
    End Function
End Module
