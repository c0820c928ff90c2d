' Formats numbers as fixed-width text, converts strings to and from hex, and rounds Decimal values
' by several custom rules. STRZERO, STRZERO_DECIMAL and number_format pad or align to a width and
' fill it with asterisks when the value does not fit, while TRAILING_STRZERO pads on the right and
' returns long input as it is. HEXZERO supplies the two-digit codes for STRING_TO_HEX, and
' HEX_TO_STRING reads them back. Apart from the plain Math.Round path of My_Rounding, the rounding
' functions split the text from Str at its decimal point and rebuild the fraction with the current
' culture's separator so that CDec can parse it; Monas, Pentada and Dyada also return the amount
' added through Diaf.
Option Strict Off
Option Explicit On
Module NUMERIC_FUNCTIONS


    ''' <summary>
    ''' Left-pads the absolute value with FillChar (default "0") to exactly size characters and puts
    ''' "-" first for negatives, so the sign uses one of the size positions.
    ''' </summary>
    Function STRZERO(ByVal NUM As Long, ByVal size As Integer, Optional ByVal FillChar As String = "") As String

        Dim NumAbs As String = Math.Abs(NUM).ToString.Trim
        Dim i As Integer, Substring As String

        FillChar = IIf(FillChar = "", "0", FillChar)
        ' A negative value needs one extra position for its sign, so -123 with size 3 does not
        ' fit; any value that does not fit becomes size asterisks, e.g. STRZERO(123, 2) gives
        ' "**".
        If (size < Len(NumAbs) OrElse (NUM < 0 AndAlso size = Len(NumAbs))) Then
            For i = 1 To size
                Substring = Substring & "*"
            Next i
        ElseIf (NUM < 0) Then
            Substring = "-"
            ' Size minus digits minus the sign gives the number of fill characters: STRZERO(-42,
            ' 5) adds 5-2-1 = 2 zeros, giving "-0042".
            For i = 1 To size - Len(NumAbs) - 1
                Substring = Substring & FillChar
            Next i
            Substring = Substring & NumAbs

        Else
            For i = 1 To size - Len(NumAbs)
                Substring = Substring & FillChar
            Next i
            Substring = Substring & NumAbs

        End If

        Return Substring
    End Function

    ''' <summary>
    ''' Right-pads the trimmed text with FillChar (default "0") up to size, e.g.
    ''' TRAILING_STRZERO("12", 5) gives "12000"; text already longer than size is returned trimmed
    ''' and not cut.
    ''' </summary>
    Function TRAILING_STRZERO(ByVal NUM As String, ByVal size As Integer, Optional ByVal FillChar As String = "") As String

        Dim NumAbs As String = NUM.Trim
        Dim I As Integer, Substring As String

        FillChar = IIf(FillChar = "", "0", FillChar)
        ' Under Option Strict Off the later NUM < 0 test converts the text to a number, so
        ' non-numeric NUM throws there, even though both remaining branches pad in the same way.
        If (size < Len(NumAbs)) Then
            Substring = NumAbs

        ElseIf (NUM < 0) Then
            Substring = NumAbs
            For I = 1 To size - Len(NumAbs)
                Substring = Substring & FillChar
            Next I
        Else
            Substring = NumAbs
            For I = 1 To size - Len(NumAbs)
                Substring = Substring & FillChar
            Next I
        End If

        Return Substring
    End Function

    ''' <summary>
    ''' Rounds, formats with the culture's grouping, then fits the result into size characters:
    ''' Align 1 pads on the left, Align 2 on the right.
    ''' </summary>
    Function number_format(ByVal value As Decimal, ByVal dec_pl As Integer, ByVal size As Integer, Optional ByVal Align As Short = 1) As String

        Dim ret_value As String
        Dim i As Integer
        ' Math.Round on Decimal rounds halves to even, so 2.345 with dec_pl 2 becomes 2.34 before
        ' formatting.
        value = Math.Round(value, dec_pl)

        ' Arguments: leading zero on, negatives shown with a minus sign rather than parentheses,
        ' digit grouping on; 1234.567 with dec_pl 2 gives "1,234.57" under a "." decimal culture.
        ret_value = FormatNumber(value, dec_pl, True, False, True)
        ' When the formatted text is longer than size, the whole field becomes size asterisks
        ' rather than a truncated number.
        If (size < Len(ret_value)) Then
            ret_value = ""
            For i = 1 To size
                ret_value = ret_value & ("*")
            Next i
        ElseIf Align = 1 Then
            ' With size 10, "1,234.57" (8 characters) gets 2 leading spaces.
            ret_value = Space(size - Len(ret_value)) & ret_value
        ElseIf Align = 2 Then
            ret_value = ret_value & Space(size - Len(ret_value))
        End If
        ' Align values other than 1 and 2 return the formatted text unpadded.
        Return ret_value
    End Function

    ''' <summary>
    ''' Each character's Asc code becomes two hex digits via HEXZERO, so "AB" gives "4142";
    ''' HEX_TO_STRING reverses it.
    ''' </summary>
    Function STRING_TO_HEX(ByVal txtLine As String) As String
        Dim txtHex As String = ""
        Dim PosToScanter As Short

        For PosToScanter = 1 To Len(txtLine)
            txtHex = txtHex & HEXZERO(Asc(Mid(txtLine, PosToScanter, 1)), 2)
        Next PosToScanter

        Return txtHex

    End Function

    ''' <summary>
    ''' Reads the hex two digits at a time, parses each pair with the "&amp;H" prefix and turns it
    ''' back into a character with Chr, so "4142" gives "AB".
    ''' </summary>
    Function HEX_TO_STRING(ByVal txtHex As String) As String
        Dim txtLine As String = ""
        Dim PosToScan As Short

        For PosToScan = 1 To Len(txtHex) Step 2
            txtLine = txtLine & Chr(CInt("&H" & Mid(txtHex, PosToScan, 2)))
        Next PosToScan

        Return txtLine
    End Function

    ''' <summary>
    ''' Left-pads Hex(NUM) with zeros to size, e.g. HEXZERO(10, 2) gives "0A"; longer hex such as
    ''' HEXZERO(300, 2) = "12C" is returned in full.
    ''' </summary>
    Function HEXZERO(ByVal NUM As Integer, ByVal size As Integer) As String

        Dim NUM1 As String
        Dim i As Integer
        Dim Substring As String

        NUM1 = Hex(NUM).Trim
        For i = 1 To size - Len(NUM1)
            Substring = Substring & "0"
        Next i
        Substring = Substring & NUM1
        Return Substring
    End Function

    ''' <summary>
    ''' Number is ByRef and on every path ends equal to the returned value, so a variable passed in
    ''' is rounded in place. Without UpRounding this is plain half-to-even rounding; with it, an
    ''' exact half is rounded away from zero.
    ''' </summary>
    Public Function My_Rounding(ByRef Number As Decimal, ByRef DecimalDigits As Short, ByRef UpRounding As Boolean) As Decimal
        Dim IntValue As Short
        Dim DecimalString, Separator, GroupS As String
        Dim MyNFI As New System.Globalization.NumberFormatInfo()
        Dim ArithmosSe_String, FinalNumberString As String
        Dim LenNumber As String

        Separator = Trim(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
        GroupS = Trim(System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator)

        If Not UpRounding Then
            Number = Math.Round(Number, DecimalDigits)
            My_Rounding = Math.Round(Number, DecimalDigits)
        Else
            ' Str writes a "." decimal point, and a positive value's leading blank is trimmed; the
            ' separator position found here splits integer and fraction digits.
            ArithmosSe_String = Trim(Str(Number))
            IntValue = InStr(Trim(ArithmosSe_String), ",")
            If IntValue = 0 Then IntValue = InStr(Trim(ArithmosSe_String), ".")

            ' A whole number has no separator and is returned unchanged.
            If IntValue = 0 Then
                My_Rounding = Number
            Else
                'H TROPOPOIΣH EINAI NEONOMH AN 5 TA TELEFAIA PSHFIA TOY ΣΥΝΟΛΟΥ ΑΡΙΘΜΟΥ ΙΣΑ-ΙΣΑ
                Do While Trim(Mid(ArithmosSe_String, Len(ArithmosSe_String), 1)) = "0"
                    ' Every trailing zero is dropped, so 4.85650 is still treated as an exact
                    ' half.
                    ArithmosSe_String = Trim(Mid(ArithmosSe_String, 1, Len(ArithmosSe_String) - 1))
                Loop
                ' Integer digits go before the separator and fraction digits after it, e.g.
                ' "4.8565" splits into "4" and "8565".
                DecimalString = Mid(ArithmosSe_String, 1, IntValue - 1)
                FinalNumberString = Mid(ArithmosSe_String, (IntValue + 1), Len(ArithmosSe_String) - IntValue)

                LenNumber = Len(FinalNumberString)

                'Αν ειναι μικτροτερος απο τα δεκαδικα που θελω να κανω αποκοπη τοτε
                'γραψουμρε στο number τον ιδιο αριθμο.
                If LenNumber < DecimalDigits Then
                    ' With fewer fraction digits than DecimalDigits there is nothing to cut, so
                    ' the round changes nothing.
                    Number = Math.Round(Number, DecimalDigits)
                    My_Rounding = Math.Round(Number, DecimalDigits)

                ElseIf LenNumber = DecimalDigits + 1 Then
                    'αν ειναι 4.8576504 διαφορετικα αν dd=5 4.857

                    If CDec(Mid(FinalNumberString, DecimalDigits + 1, 1)) < 5 Then
                        ' Only an exact half needs special handling: below 5 rounds down and above
                        ' 5 rounds up under Math.Round anyway.
                        Number = Math.Round(Number, DecimalDigits)
                        My_Rounding = Math.Round(Number, DecimalDigits)

                    ElseIf CDec(Mid(FinalNumberString, DecimalDigits + 1, 1)) = 5 Then
                        'αν ειναι 4.9576505 διαφορετικα αν dd=5 4.857(5+1)=4.858

                        FinalNumberString = FinalNumberString + "5"

                        ' Appending a 5 lifts the value just above the half, so rounding goes away
                        ' from zero: 4.8565 with DecimalDigits 3 becomes 4.85655 and rounds to
                        ' 4.857 instead of the half-to-even 4.856; -4.8565 likewise gives -4.857.
                        If Separator = "," Then
                            Number = CDec(DecimalString + "," + FinalNumberString)
                        ElseIf Separator = "." Then
                            Number = CDec(DecimalString + "." + FinalNumberString)
                        End If

                        Number = Math.Round(Number, DecimalDigits)
                        My_Rounding = Math.Round(Number, DecimalDigits)

                    Else

                        Number = Math.Round(Number, DecimalDigits)
                        My_Rounding = Math.Round(Number, DecimalDigits)

                    End If
                Else

                    ' With exactly DecimalDigits fraction digits nothing is cut, and with more
                    ' than one extra digit the trailing nonzero digits already decide the round,
                    ' so Math.Round is used as is.
                    Number = Math.Round(Number, DecimalDigits)
                    My_Rounding = Math.Round(Number, DecimalDigits)

                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Moves a fractional value away from zero to the next whole number and returns the step in
    ''' Diaf: 12.3 gives 13.0 with Diaf 0.7, -12.3 gives -13.0 with the same positive Diaf; zero and
    ''' whole numbers return unchanged with Diaf 0.
    ''' </summary>
    Public Function Monas_Rounding(ByVal Number As Decimal, ByRef Diaf As Decimal) As Decimal
        Dim IntValue As Short
        Dim MulAfterDecimal As Decimal
        Dim Separator, AfterDecimal, GroupS As String
        Dim MyNFI As New System.Globalization.NumberFormatInfo()
        Dim ArithmosSe_String, BeforeDecimalString As String

        Separator = Trim(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
        GroupS = Trim(System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator)

        If Number = 0 Then
            Diaf = 0
            Monas_Rounding = Number
        Else

            ArithmosSe_String = Trim(Str(Number))
            IntValue = InStr(Trim(ArithmosSe_String), ",")
            If IntValue = 0 Then IntValue = InStr(Trim(ArithmosSe_String), ".")

            If IntValue = 0 Then
                Diaf = 0
                Monas_Rounding = Number
            Else
                BeforeDecimalString = Mid(ArithmosSe_String, 1, IntValue - 1)
                AfterDecimal = Mid(ArithmosSe_String, IntValue + 1)
                If Separator = "," Then
                    ' The fraction is rebuilt with the culture's separator so CDec parses it; if
                    ' that separator is neither "," nor ".", MulAfterDecimal stays 0 and the value
                    ' is returned unchanged.
                    MulAfterDecimal = CDec("0," + AfterDecimal)
                ElseIf Separator = "." Then
                    MulAfterDecimal = CDec("0." + AfterDecimal)
                End If

                If MulAfterDecimal = 0 Then
                    Diaf = 0
                    Monas_Rounding = Number
                Else
                    Diaf = 1 - MulAfterDecimal
                    If Number > 0 Then Monas_Rounding = Number + Diaf Else Monas_Rounding = Number - Diaf
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Moves the value away from zero to the next multiple of 5 and returns the distance in Diaf,
    ''' which is always non-negative.
    ''' </summary>
    Public Function Pentada_Rounding(ByVal Number As Decimal, ByRef Diaf As Decimal) As Decimal
        Dim IntValue As Short
        Dim MulAfterDecimal As Decimal
        Dim AfterDecimal, Separator, GroupS As String
        Dim MyNFI As New System.Globalization.NumberFormatInfo()
        Dim ArithmosSe_String, BeforeDecimalString As String
        Dim Parallila_Ropopoihshs As Decimal

        Separator = Trim(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
        GroupS = Trim(System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator)

        If Number = 0 Then
            Diaf = 0
            Pentada_Rounding = Number
        Else
            ArithmosSe_String = Trim(Str(Number))
            IntValue = InStr(Trim(ArithmosSe_String), ",")
            If IntValue = 0 Then IntValue = InStr(Trim(ArithmosSe_String), ".")

            If IntValue = 0 Then
                BeforeDecimalString = ArithmosSe_String
            Else
                BeforeDecimalString = Mid(ArithmosSe_String, 1, IntValue - 1)
                AfterDecimal = Mid(ArithmosSe_String, IntValue + 1)
                If Separator = "," Then
                    MulAfterDecimal = CDec("0," + AfterDecimal)
                ElseIf Separator = "." Then
                    MulAfterDecimal = CDec("0." + AfterDecimal)
                End If
            End If

            Parallila_Ropopoihshs = 0
            ' The step to the next multiple of 5 comes from the last integer digit d: 5 - d when d
            ' is below 5, otherwise 10 - d.
            If CDec(Mid(BeforeDecimalString, Len(BeforeDecimalString), 1)) < 5 Then
                Parallila_Ropopoihshs = 5 - CDec(Mid(BeforeDecimalString, Len(BeforeDecimalString), 1))
            ElseIf CDec(Mid(BeforeDecimalString, Len(BeforeDecimalString), 1)) >= 5 Then
                Parallila_Ropopoihshs = 10 - CDec(Mid(BeforeDecimalString, Len(BeforeDecimalString), 1))
            End If
            ' A whole number already ending in 0 or 5 is a multiple of 5 and needs no step, e.g.
            ' 17 gives 20 while 15 stays 15.
            If MulAfterDecimal = 0 Then
                '-> Elegxos agias garou me to 5 pou den kanei amount sta dekadika
                If CDec(Mid(BeforeDecimalString, Len(BeforeDecimalString), 1)) = 5 Then Parallila_Ropopoihshs = 0
                If CDec(Mid(BeforeDecimalString, Len(BeforeDecimalString), 1)) = 0 Then Parallila_Ropopoihshs = 0

                If Number > 0 Then Pentada_Rounding = Number + Parallila_Ropopoihshs Else Pentada_Rounding = Number - Parallila_Ropopoihshs
                Diaf = Math.Abs(Number - Pentada_Rounding)
            Else
                ' The fraction is already part of the way there, so it is subtracted: 12.3 has d 2
                ' and step 3 - 0.3 = 2.7, giving 15.0; 15.2 has step 5 - 0.2 = 4.8, giving 20.0.
                Parallila_Ropopoihshs = Parallila_Ropopoihshs - MulAfterDecimal
                If Number > 0 Then Pentada_Rounding = Number + Parallila_Ropopoihshs Else Pentada_Rounding = Number - Parallila_Ropopoihshs
                Diaf = Math.Abs(Number - Pentada_Rounding)
            End If

        End If

    End Function

    ''' <summary>
    ''' Moves a fractional value away from zero to its integer part plus 2, returning the step in
    ''' Diaf: 12.3 gives 14.0 with Diaf 1.7; zero and whole numbers come back unchanged with Diaf 0.
    ''' </summary>
    Public Function Dyada_Rounding(ByVal Number As Decimal, ByRef Diaf As Decimal) As Decimal
        Dim IntValue As Short
        Dim MulAfterDecimal As Decimal
        Dim AfterDecimal, Separator, GroupS As String
        Dim MyNFI As New System.Globalization.NumberFormatInfo()
        Dim ArithmosSe_String, BeforeDecimalString As String

        Separator = Trim(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
        GroupS = Trim(System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator)

        If Number = 0 Then
            Diaf = 0
            Dyada_Rounding = Number
        Else
            ArithmosSe_String = Trim(Str(Number))
            IntValue = InStr(Trim(ArithmosSe_String), ",")
            If IntValue = 0 Then IntValue = InStr(Trim(ArithmosSe_String), ".")

            If IntValue = 0 Then
                Diaf = 0
                Dyada_Rounding = Number
            Else
                BeforeDecimalString = Mid(ArithmosSe_String, 1, IntValue - 1)
                AfterDecimal = Mid(ArithmosSe_String, IntValue + 1)
                If Separator = "," Then
                    MulAfterDecimal = CDec("0," + AfterDecimal)
                ElseIf Separator = "." Then
                    MulAfterDecimal = CDec("0." + AfterDecimal)
                End If

                If MulAfterDecimal = 0 Then
                    Diaf = 0
                    Dyada_Rounding = Number
                Else
                    Diaf = 2 - MulAfterDecimal
                    If Number > 0 Then Dyada_Rounding = Number + Diaf Else Dyada_Rounding = Number - Diaf
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Decimal counterpart of STRZERO with the same sign, fill and asterisk rules.
    ''' </summary>
    Function STRZERO_DECIMAL(ByVal NUM As Decimal, ByVal size As Integer, Optional ByVal FillChar As String = "") As String

        ' Decimal.ToString uses the current culture's separator and keeps trailing scale zeros,
        ' and both count toward size: -3.5 with size 6 gives "-003.5", while 3.50D takes four
        ' positions.
        Dim NumAbs As String = Math.Abs(NUM).ToString.Trim
        Dim i As Integer, Substring As String

        FillChar = IIf(FillChar = "", "0", FillChar)
        If (size < Len(NumAbs) OrElse (NUM < 0 AndAlso size = Len(NumAbs))) Then
            For i = 1 To size
                Substring = Substring & "*"
            Next i
        ElseIf (NUM < 0) Then
            Substring = "-"
            For i = 1 To size - Len(NumAbs) - 1

                Substring = Substring & FillChar
            Next i
            Substring = Substring & NumAbs

        Else
            For i = 1 To size - Len(NumAbs)
                Substring = Substring & FillChar
            Next i
            Substring = Substring & NumAbs

        End If

        Return Substring
    End Function

End Module
