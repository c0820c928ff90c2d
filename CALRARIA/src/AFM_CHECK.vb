Module AFM_CHECK
    ''' <summary>
    ''' Checks a Greek tax number (Α.Φ.Μ.): nine digits, not all zero, whose ninth digit is the
    ''' check digit of the first eight. Each of the first eight digits is weighted by a power of two,
    ''' 256 for the first down to 2 for the eighth; the sum Mod 11 gives the check digit, and a
    ''' remainder of 10 counts as 0. True when the number passes; False for anything else.
    ''' </summary>
    Public Function CHECK_AFM(ByVal AFM As String) As Boolean
        Dim i As Integer
        Dim Sum1 As Integer = 0

        AFM = Trim("" & AFM)
        If Len(AFM) <> 9 Then Return False
        For i = 1 To 9
            If InStr("0123456789", Mid(AFM, i, 1)) = 0 Then Return False
        Next i
        If AFM = "000000000" Then Return False

        For i = 1 To 8
            Sum1 = Sum1 + CInt(Mid(AFM, i, 1)) * (2 ^ (9 - i))
        Next i
        Sum1 = Sum1 Mod 11
        If Sum1 = 10 Then Sum1 = 0

        CHECK_AFM = (CInt(Mid(AFM, 9, 1)) = Sum1)
    End Function
End Module
