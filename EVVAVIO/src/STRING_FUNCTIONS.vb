Module STRING_FUNCTIONS
    'Rellenar un string con espacios, por la derecha, hasta SIZE caracteres
    Public Function str_size(ByVal txt As String, ByVal size As Integer) As String
        Dim resul As String
        ' Text longer than size gives Space a negative count, which throws instead of truncating.
        ' "ab",5 gives "ab   ".
        resul = txt & Space(size - Len(txt))
        Return resul
    End Function
    'Rellenar un string con espacios, por la izquierda, hasta SIZE caracteres
    Public Function lead_str_size(ByVal txt As String, ByVal size As Integer) As String
        Dim resul As String
        ' Same length limit applies; "ab",5 gives "   ab".
        resul = Space(size - Len(txt)) & txt
        Return resul
    End Function

End Module
