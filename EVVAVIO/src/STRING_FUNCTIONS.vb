Module STRING_FUNCTIONS
    'Rellenar un string con espacios, por la derecha, hasta SIZE caracteres
    Public Function str_size(ByVal txt As String, ByVal size As Integer) As String
        Dim resul As String
        ' Text longer than size is returned unpadded, not truncated.
        ' "ab",5 gives "ab   ".
        resul = txt & Space(Math.Max(0, size - Len(txt)))
        Return resul
    End Function
    'Rellenar un string con espacios, por la izquierda, hasta SIZE caracteres
    Public Function lead_str_size(ByVal txt As String, ByVal size As Integer) As String
        Dim resul As String
        ' Longer text is likewise returned unpadded; "ab",5 gives "   ab".
        resul = Space(Math.Max(0, size - Len(txt))) & txt
        Return resul
    End Function

End Module
