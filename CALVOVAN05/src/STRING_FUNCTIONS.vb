''' <summary>
''' Pads text with spaces to a fixed width: str_size adds them after the text and lead_str_size adds
''' them before, so "ab" at size 4 gives "ab  " or "  ab".
''' </summary>
Module STRING_FUNCTIONS
    Public Function str_size(ByVal txt As String, ByVal size As Integer) As String
        ' Text longer than size is returned unpadded.
        str_size = txt & Space(Math.Max(0, size - Len(txt)))
    End Function

    Public Function lead_str_size(ByVal txt As String, ByVal size As Integer) As String
        lead_str_size = Space(Math.Max(0, size - Len(txt))) & txt
    End Function
End Module
