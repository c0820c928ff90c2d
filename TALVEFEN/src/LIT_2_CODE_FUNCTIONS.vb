''' <summary>
''' Converts text codes between Greek and Latin capital letters using a fixed letter table for each
''' direction. LIT_2_CODE normalizes the text first: it moves spaces to the end, uppercases it and
''' drops accents. LIT_2_CODE_GREEK and LIT_2_CODE_LATIN each call it before applying their table.
''' GREEK_TO_LATIN repeats the uppercase, accent and letter steps inline but leaves spaces where
''' they are. The two tables mirror each other, so Latin text sent through LIT_2_CODE_GREEK and then
''' LIT_2_CODE_LATIN comes back unchanged, except that W returns as S.
''' </summary>
Module LIT_2_CODE_FUNCTIONS
    ''' <summary>
    ''' Normalizes, then swaps each Latin capital for its paired Greek letter, and characters
    ''' outside the table, Greek letters included, pass through. Example: "ab c" becomes "ABC " and
    ''' then "ΑΒΨ ". Every replacement produces a Greek character, so no later step rewrites an
    ''' earlier one.
    ''' </summary>
    Public Function LIT_2_CODE_GREEK(ByVal str_code As String) As String
        str_code = LIT_2_CODE(str_code)
        str_code = Replace(str_code, "A", "Α")
        str_code = Replace(str_code, "B", "Β")
        str_code = Replace(str_code, "C", "Ψ")
        str_code = Replace(str_code, "D", "Δ")
        str_code = Replace(str_code, "E", "Ε")
        str_code = Replace(str_code, "F", "Φ")
        str_code = Replace(str_code, "G", "Γ")
        str_code = Replace(str_code, "H", "Η")
        str_code = Replace(str_code, "I", "Ι")
        str_code = Replace(str_code, "J", "Ξ")
        str_code = Replace(str_code, "K", "Κ")
        str_code = Replace(str_code, "L", "Λ")
        str_code = Replace(str_code, "M", "Μ")
        str_code = Replace(str_code, "N", "Ν")
        str_code = Replace(str_code, "O", "Ο")
        str_code = Replace(str_code, "P", "Π")
        ' Q has no Greek partner and becomes a semicolon, which LIT_2_CODE_LATIN and
        ' GREEK_TO_LATIN turn back into Q.
        str_code = Replace(str_code, "Q", ";")
        str_code = Replace(str_code, "R", "Ρ")
        str_code = Replace(str_code, "S", "Σ")
        str_code = Replace(str_code, "T", "Τ")
        str_code = Replace(str_code, "U", "Θ")
        str_code = Replace(str_code, "V", "Ω")
        ' W shares Σ with S, so after LIT_2_CODE_LATIN a W comes back as S.
        str_code = Replace(str_code, "W", "Σ")
        str_code = Replace(str_code, "X", "Χ")
        str_code = Replace(str_code, "Y", "Υ")
        str_code = Replace(str_code, "Z", "Ζ")
        LIT_2_CODE_GREEK = str_code
    End Function
    ''' <summary>
    ''' Applies the inverse of the LIT_2_CODE_GREEK table after the same normalization, and Latin
    ''' letters stay as they are. Example: "ψω α" becomes "ΨΩΑ " and then "CVA ".
    ''' </summary>
    Public Function LIT_2_CODE_LATIN(ByVal str_code As String) As String
        str_code = LIT_2_CODE(str_code)
        str_code = Replace(str_code, "Α", "A")
        str_code = Replace(str_code, "Β", "B")
        str_code = Replace(str_code, "Γ", "G")
        str_code = Replace(str_code, "Δ", "D")
        str_code = Replace(str_code, "Ε", "E")
        str_code = Replace(str_code, "Ζ", "Z")
        str_code = Replace(str_code, "Η", "H")
        str_code = Replace(str_code, "Θ", "U")
        str_code = Replace(str_code, "Ι", "I")
        str_code = Replace(str_code, "Κ", "K")
        str_code = Replace(str_code, "Λ", "L")
        str_code = Replace(str_code, "Μ", "M")
        str_code = Replace(str_code, "Ν", "N")
        str_code = Replace(str_code, "Ξ", "J")
        str_code = Replace(str_code, "Ο", "O")
        str_code = Replace(str_code, "Π", "P")
        str_code = Replace(str_code, "Ρ", "R")
        str_code = Replace(str_code, "Σ", "S")
        str_code = Replace(str_code, "Τ", "T")
        str_code = Replace(str_code, "Υ", "Y")
        str_code = Replace(str_code, "Φ", "F")
        str_code = Replace(str_code, "Χ", "X")
        str_code = Replace(str_code, "Ψ", "C")
        str_code = Replace(str_code, "Ω", "V")
        str_code = Replace(str_code, ";", "Q") 'ΕΡΩΤΗΜΑΤΙΚΟ
        str_code = Replace(str_code, "ς", "W") 'ΤΕΛΙΚΟ ΣΙΓΜΑ

        LIT_2_CODE_LATIN = str_code
    End Function
    ''' <summary>
    ''' Keeps the input's length while uppercasing it and stripping accents. Example: "ab c" (length
    ''' 4) becomes "abc", is padded to "abc " and ends as "ABC ".
    ''' </summary>
    Public Function LIT_2_CODE(ByVal str_code As String) As String
        Dim llen As Integer
        llen = Len(str_code)
        str_code = Replace(str_code, " ", "")
        ' Adds as many spaces as were removed, so every space ends up at the end and the length is
        ' unchanged; an input without spaces gets no padding.
        str_code = str_code & Space(llen - Len(str_code))
        str_code = UCase(str_code)
        ' The accent replacements run after UCase, so they only need to match capital letters.
        str_code = Replace(str_code, "Ά", "Α")
        str_code = Replace(str_code, "Έ", "Ε")
        str_code = Replace(str_code, "Ή", "Η")
        str_code = Replace(str_code, "Ί", "Ι")
        str_code = Replace(str_code, "Ό", "Ο")
        str_code = Replace(str_code, "Ύ", "Υ")
        str_code = Replace(str_code, "Ϋ", "Υ")
        str_code = Replace(str_code, "Ώ", "Ω")
        LIT_2_CODE = str_code
    End Function
    ''' <summary>
    ''' Performs the same uppercase, accent and letter mapping as LIT_2_CODE_LATIN, without calling
    ''' LIT_2_CODE, so spaces keep their positions. Example: "Καλή μέρα" becomes "ΚΑΛΗ ΜΕΡΑ" and
    ''' then "KALH MERA".
    ''' </summary>
    Public Function GREEK_TO_LATIN(ByVal str_code As String) As String
        str_code = UCase(str_code)
        str_code = Replace(str_code, "Ά", "Α")
        str_code = Replace(str_code, "Έ", "Ε")
        str_code = Replace(str_code, "Ή", "Η")
        str_code = Replace(str_code, "Ί", "Ι")
        str_code = Replace(str_code, "Ό", "Ο")
        str_code = Replace(str_code, "Ύ", "Υ")
        str_code = Replace(str_code, "Ϋ", "Υ")
        str_code = Replace(str_code, "Ώ", "Ω")
        str_code = Replace(str_code, "Α", "A")
        str_code = Replace(str_code, "Β", "B")
        str_code = Replace(str_code, "Γ", "G")
        str_code = Replace(str_code, "Δ", "D")
        str_code = Replace(str_code, "Ε", "E")
        str_code = Replace(str_code, "Ζ", "Z")
        str_code = Replace(str_code, "Η", "H")
        str_code = Replace(str_code, "Θ", "U")
        str_code = Replace(str_code, "Ι", "I")
        str_code = Replace(str_code, "Κ", "K")
        str_code = Replace(str_code, "Λ", "L")
        str_code = Replace(str_code, "Μ", "M")
        str_code = Replace(str_code, "Ν", "N")
        str_code = Replace(str_code, "Ξ", "J")
        str_code = Replace(str_code, "Ο", "O")
        str_code = Replace(str_code, "Π", "P")
        str_code = Replace(str_code, "Ρ", "R")
        str_code = Replace(str_code, "Σ", "S")
        str_code = Replace(str_code, "Τ", "T")
        str_code = Replace(str_code, "Υ", "Y")
        str_code = Replace(str_code, "Φ", "F")
        str_code = Replace(str_code, "Χ", "X")
        str_code = Replace(str_code, "Ψ", "C")
        str_code = Replace(str_code, "Ω", "V")
        str_code = Replace(str_code, ";", "Q") 'ΕΡΩΤΗΜΑΤΙΚΟ
        str_code = Replace(str_code, "ς", "W") 'ΤΕΛΙΚΟ ΣΙΓΜΑ
        GREEK_TO_LATIN = str_code
    End Function
End Module
