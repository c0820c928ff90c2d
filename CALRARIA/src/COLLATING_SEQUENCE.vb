Module COLLATING_SEQUENCE
    ''' <summary>
    ''' The key under which a name is stored (PEL_KEYON, EPAG_PERIGRALF) and by which the lookup
    ''' forms search it (PEL_KEYON >= key): capitals without accents or diaeresis and without
    ''' blanks, so that "Παπαδόπουλος", "ΠΑΠΑΔΟΠΟΥΛΟΣ" and "παπαδοπουλος" give one key, and keys
    ''' sort in the order of the Greek (and Latin) alphabet.
    ''' </summary>
    Public Function COLLATING_SEQUENCE_STRING(ByVal txt As String) As String
        Dim Key As New System.Text.StringBuilder
        ' FormD parts an accented letter into the letter and its accent marks; the marks are left out.
        For Each ch As Char In ("" & txt).Normalize(System.Text.NormalizationForm.FormD)
            If Globalization.CharUnicodeInfo.GetUnicodeCategory(ch) = Globalization.UnicodeCategory.NonSpacingMark Then Continue For
            If Char.IsWhiteSpace(ch) Then Continue For
            ' The final sigma has no capital of its own; it is the capital sigma.
            Key.Append(If(ch = "ς"c, "Σ"c, Char.ToUpperInvariant(ch)))
        Next
        COLLATING_SEQUENCE_STRING = Key.ToString.Normalize(System.Text.NormalizationForm.FormC)
    End Function

    ''' <summary>
    ''' A registration number (or postcode) as it is stored and searched: the blanks taken out and
    ''' the letters made capitals ('bgazei ta kena kai ta kane kefalaia').
    ''' </summary>
    Public Function MAZEMA_STRING(ByVal txt As String) As String
        Dim Mazema As New System.Text.StringBuilder
        For Each ch As Char In ("" & txt)
            If Not Char.IsWhiteSpace(ch) Then Mazema.Append(Char.ToUpperInvariant(ch))
        Next
        MAZEMA_STRING = Mazema.ToString
    End Function
End Module
