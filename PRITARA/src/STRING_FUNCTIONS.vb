' Pads text with spaces to a fixed width, either on the right or on the left.
Option Strict Off
Option Explicit On

Module STRING_FUNCTIONS
    '--------------------------------------------------------------------------
    Public Function str_size(ByVal txt As String, ByVal size As Integer) As String

        ' Pads on the right, so str_size("AB", 5) gives "AB   "; longer text is returned unpadded.
        str_size = txt & Space(Math.Max(0, size - Len(txt)))

    End Function
    '--------------------------------------------------------------------------
    Public Function lead_str_size(ByVal txt As String, ByVal size As Integer) As String
        ' Pads on the left, so lead_str_size("7", 3) gives "  7". Text already at or over the size
        ' comes back unchanged.
        lead_str_size = Space(Math.Max(0, size - Len(txt))) & txt

    End Function

    '--------------------------------------------------------------------------
End Module
