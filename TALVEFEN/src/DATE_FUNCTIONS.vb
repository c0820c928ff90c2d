' Converts dates between three forms: eight-character yyyymmdd text used for storage and
' comparison, dd/mm/yyyy text, and Date values. It also splits money totals into dated
' installments. STOC_DATE is the only route from text to Date, and every add, difference and age
' helper goes through it, so all of them depend on the current culture's short date pattern. The
' add helpers return the values 00000000 and 99999999 unchanged. Date_Diff and
' Date_Diff_With_Month return 0 when check_date rejects either input. Calculate_Doseis uses these
' helpers to cut a start–end range into periods, walking backward from the end. It gives each
' period a share of seven totals, moves the rounding gap onto one row, and then checks the sums
' before it hands the rows back through ArrayDosewn.
Option Strict Off
Option Explicit On

Module DATE_FUNCTIONS
    ''' <summary>
    ''' Holds one row produced by Calculate_Doseis. HmEnarksDosis and HmLhksDosis are the row's
    ''' yyyymmdd start and end, Dosi is its sequence number, and PosoDosis and PosoPromh1 to
    ''' PosoPromh6 are its shares of Olika and Promh1 to Promh6.
    ''' </summary>
    Public Structure CalcDoseis
        Dim HmEnarksDosis As String
        Dim HmLhksDosis As String
        Dim Dosi As Short
        Dim PosoDosis As Decimal
        Dim PosoPromh1 As Decimal
        Dim PosoPromh2 As Decimal
        Dim PosoPromh3 As Decimal
        Dim PosoPromh4 As Decimal
        Dim PosoPromh5 As Decimal
        Dim PosoPromh6 As Decimal
    End Structure

    ''' <summary>
    ''' Reorders yyyymmdd into dd/mm/yyyy purely by character position and validates nothing. This
    ''' is the layout check_date reads, which is why Date_Diff wraps its arguments in STOC before
    ''' checking them.
    ''' </summary>
    Public Function STOC(ByVal date_in As String) As String
        Dim s As String
        s = Mid(date_in, 7, 2) & "/" + Mid(date_in, 5, 2) & "/" & Mid(date_in, 1, 4)
        STOC = s
    End Function

    ''' <summary>
    ''' Reorders an eight-character ddmmyyyy string with no separators into yyyymmdd. Characters 5
    ''' to 8 become the year, 3 to 4 the month and 1 to 2 the day.
    ''' </summary>
    Public Function STOS(ByVal date_in As String) As String
        Dim s As String
        s = Mid(date_in, 5, 4) & Mid(date_in, 3, 2) & Mid(date_in, 1, 2)
        STOS = s
    End Function

    ''' <summary>
    ''' Builds the date text in the order of the current culture's short date pattern and lets the
    ''' implicit String-to-Date conversion allowed by Option Strict Off parse it. The pattern must
    ''' contain the culture's date separator twice. Each of its three segments is classified only by
    ''' its first letter, so dd/MM/yyyy and d/M/yy both give day, month, year order, and the year is
    ''' always copied as four characters.
    ''' </summary>
    Private Function STOC_DATE(ByVal date_in As String) As Date
        Dim liontas As String
        Dim date_pattern As String
        Dim i, j As Short
        Dim date_string, s1 As String
        Dim sretval As Date

        date_pattern = System.Globalization.DateTimeFormatInfo.CurrentInfo.ShortDatePattern
        liontas = System.Globalization.DateTimeFormatInfo.CurrentInfo.DateSeparator

        ' i is the position of the first separator in the pattern, and s1 becomes the first
        ' segment. With pattern MM/dd/yyyy and separator /, i is 3 and s1 is MM, so the month
        ' digits are written first.
        i = InStr(date_pattern, liontas, CompareMethod.Text)
        s1 = Mid(date_pattern, 1, i - 1)

        date_string = ""
        If Mid(s1, 1, 1) = "d" Or Mid(s1, 1, 1) = "D" Then
            date_string = Mid(date_in, 7, 2) & liontas
        End If
        If Mid(s1, 1, 1) = "m" Or Mid(s1, 1, 1) = "M" Then
            date_string = Mid(date_in, 5, 2) & liontas
        End If
        If Mid(s1, 1, 1) = "y" Or Mid(s1, 1, 1) = "Y" Then
            date_string = Mid(date_in, 1, 4) & liontas
        End If

        s1 = ""

        ' j is found inside the text after the first separator, so i + j is the second separator's
        ' position in the full pattern. With MM/dd/yyyy, j is 3 and i + j is 6.
        s1 = Mid(date_pattern, i + 1)
        j = InStr(s1, liontas, CompareMethod.Text)
        s1 = Mid(s1, 1, j - 1)

        If Mid(s1, 1, 1) = "d" Or Mid(s1, 1, 1) = "D" Then
            date_string = date_string & Mid(date_in, 7, 2) & liontas
        End If
        If Mid(s1, 1, 1) = "m" Or Mid(s1, 1, 1) = "M" Then
            date_string = date_string & Mid(date_in, 5, 2) & liontas
        End If
        If Mid(s1, 1, 1) = "y" Or Mid(s1, 1, 1) = "Y" Then
            date_string = date_string & Mid(date_in, 1, 4) & liontas
        End If

        s1 = ""

        ' The third segment is everything after the second separator, and it is written without a
        ' trailing separator.
        s1 = Mid(date_pattern, i + j + 1)
        If Mid(s1, 1, 1) = "d" Or Mid(s1, 1, 1) = "D" Then
            date_string = date_string & Mid(date_in, 7, 2)
        End If
        If Mid(s1, 1, 1) = "m" Or Mid(s1, 1, 1) = "M" Then
            date_string = date_string & Mid(date_in, 5, 2)
        End If
        If Mid(s1, 1, 1) = "y" Or Mid(s1, 1, 1) = "Y" Then
            date_string = date_string & Mid(date_in, 1, 4)
        End If

        ' When the text equals 00/00/0000, no conversion is tried and the result stays the default
        ' Date value, Date.MinValue. Any other text the culture cannot parse makes the conversion
        ' raise InvalidCastException.
        If date_string = "00/00/0000" Then
        Else
            sretval = date_string
        End If

        STOC_DATE = sretval
    End Function

    ''' <summary>
    ''' Converts dd/mm/yyyy back to yyyymmdd. The slashes must sit at positions 3 and 6, and each
    ''' part goes through Val, so a non-numeric part becomes 0 before it is passed to STRZERO.
    ''' </summary>
    Public Function CTOS(ByVal date_in As String) As String
        Dim s As String
        s = STRZERO(Val(Mid(date_in, 7, 4)), 4, "") _
        & STRZERO(Val(Mid(date_in, 4, 2)), 2, "") _
        & STRZERO(Val(Mid(date_in, 1, 2)), 2, "")
        CTOS = s
    End Function

    ''' <summary>
    ''' Adds Days calendar days to a yyyymmdd date; a negative Days moves backward, which is how
    ''' Calculate_DOSIS_HM_ENARKSHS steps toward a period start. The two values 00000000 and
    ''' 99999999 are returned as given, because STOC_DATE cannot turn them into a real date.
    ''' </summary>
    Public Function Date_Add(ByVal OldDate As Object, ByVal Days As Decimal) As String
        Dim DateWithVariationTypeDate As Date
        Dim DateWithVariationTypeString As String

        If OldDate = "00000000" Or OldDate = "99999999" Then
            DateWithVariationTypeString = CStr(OldDate)
        Else
            DateWithVariationTypeDate = DateAdd("d", System.Convert.ToDouble(Days), STOC_DATE(OldDate))
            ' The year, month and day are rebuilt through STRZERO with widths 4, 2 and 2 to match
            ' the yyyymmdd layout. Calculate_Doseis relies on this layout when it compares dates
            ' as text with < and >.
            DateWithVariationTypeString = STRZERO(Year(DateWithVariationTypeDate), 4, "") _
                & STRZERO(Month(DateWithVariationTypeDate), 2, "") _
                & STRZERO(DateAndTime.Day(DateWithVariationTypeDate), 2, "")
        End If

        Date_Add = DateWithVariationTypeString
    End Function

    ''' <summary>
    ''' Returns the days from DATE1 to DATE2, positive when DATE2 is later. If either argument fails
    ''' check_date, including 00000000 and 99999999, the result is 0 instead of an error, so a 0 can
    ''' also mean invalid input.
    ''' </summary>
    Public Function Date_Diff(ByVal DATE1 As String, ByVal DATE2 As String) As Long
        Dim sretval As Long
        Dim sDate1, sDate2 As Date

        If check_date(STOC(DATE1)) And check_date(STOC(DATE2)) Then
            sDate1 = STOC_DATE(DATE1)
            sDate2 = STOC_DATE(DATE2)
            sretval = DateDiff(DateInterval.Day, sDate1, sDate2)
        Else
            sretval = 0
        End If
        Date_Diff = sretval
    End Function

    ''' <summary>
    ''' Uses the same validation as Date_Diff but counts month boundaries crossed, as DateDiff with
    ''' DateInterval.Month does, and ignores the day. The last day of one month to the first day of
    ''' the next gives 1, while day 1 to day 31 of the same month gives 0.
    ''' </summary>
    Public Function Date_Diff_With_Month(ByVal DATE1 As String, ByVal DATE2 As String) As Long
        Dim sretval As Long
        Dim sDate1, sDate2 As Date

        If check_date(STOC(DATE1)) And check_date(STOC(DATE2)) Then
            sDate1 = STOC_DATE(DATE1)
            sDate2 = STOC_DATE(DATE2)
            sretval = DateDiff(DateInterval.Month, sDate1, sDate2)
        Else
            sretval = 0
        End If

        Date_Diff_With_Month = sretval
    End Function

    ''' <summary>
    ''' Validates dd/mm/yyyy by position. Val turns a non-numeric part into 0, which then fails the
    ''' range test. The year must lie between 1500 and 3000, and February gets 29 days whenever the
    ''' year is divisible by 4. Day 31 in month 4 fails because months 4, 6, 9 and 11 allow only 30.
    ''' </summary>
    Public Function check_date(ByVal date_in As String) As Boolean
        Dim d, m, y As Decimal
        Dim mepoy As Decimal
        Dim sretval As Boolean

        d = Val(Mid(date_in, 1, 2))
        m = Val(Mid(date_in, 4, 2))
        y = Val(Mid(date_in, 7, 4))

        date_in = STRZERO(y, 4, "") & STRZERO(m, 2, "") & STRZERO(d, 2, "")

        sretval = True
        If m = 2 Then
            mepoy = IIf(y Mod 4 = 0, 29, 28)
        Else
            mepoy = IIf(m = 4 Or m = 6 Or m = 9 Or m = 11, 30, 31)
        End If

        If y < 1500 Or y > 3000 Or m < 1 Or m > 12 Or d < 1 Or d > mepoy Then
            sretval = False
        End If
        check_date = sretval
    End Function

    ''' <summary>
    ''' DateAdd keeps the day of month when the target month has it and otherwise moves to that
    ''' month's last day. For example, day 31 minus one month into a 30-day month gives day 30.
    ''' Calculate_DOSIS_HM_ENARKSHS detects this by comparing the day before and after the step.
    ''' </summary>
    Public Function Date_Add_With_Month(ByVal OldDate As Object, ByVal Months As Decimal) As String
        Dim DateWithVariationTypeDate As Date
        Dim DateWithVariationTypeString As String

        If OldDate = "00000000" Or OldDate = "99999999" Then
            DateWithVariationTypeString = CStr(OldDate)
        Else
            DateWithVariationTypeDate = DateAdd("m", System.Convert.ToDouble(Months), STOC_DATE(OldDate))

            DateWithVariationTypeString = STRZERO(Year(DateWithVariationTypeDate), 4, "") _
                & STRZERO(Month(DateWithVariationTypeDate), 2, "") _
                & STRZERO(DateAndTime.Day(DateWithVariationTypeDate), 2, "")
        End If
        Date_Add_With_Month = DateWithVariationTypeString

    End Function

    ''' <summary>
    ''' Adds whole years with the same handling of 00000000 and 99999999. A start on 29 February
    ''' lands on 28 February in a year that lacks that day.
    ''' </summary>
    Public Function Date_Add_With_Year(ByVal OldDate As Object, ByVal Years As Decimal) As String
        Dim DateWithVariationTypeDate As Date
        Dim DateWithVariationTypeString As String

        If OldDate = "00000000" Or OldDate = "99999999" Then
            DateWithVariationTypeString = CStr(OldDate)
        Else
            DateWithVariationTypeDate = DateAdd(DateInterval.Year, System.Convert.ToDouble(Years), STOC_DATE(OldDate))
            DateWithVariationTypeString = STRZERO(Year(DateWithVariationTypeDate), 4, "") _
                & STRZERO(Month(DateWithVariationTypeDate), 2, "") _
                & STRZERO(DateAndTime.Day(DateWithVariationTypeDate), 2, "")
        End If
        Date_Add_With_Year = DateWithVariationTypeString

    End Function

    ''' <summary>
    ''' Returns the elapsed time as text shaped like yyyymmdd: four digits of full years, two of
    ''' remaining months and two of remaining days. If StartDate sorts after EndDate, 00000000 is
    ''' returned.
    ''' </summary>
    Public Function F_AGE_YYYY_MM_DD(ByVal StartDate As Object, ByVal EndDate As Object) As String
        Dim DateStart As Date
        Dim DateStartWithMonth As Date
        Dim DateStartWithMonthString As String
        Dim DateEndString As String
        Dim ageYears As Short
        Dim ageMonths As Short
        Dim ageDays As Short

        ' Both arguments are Objects, so with text inputs this is a string comparison. It matches
        ' date order because yyyymmdd text sorts chronologically.
        If StartDate > EndDate Then
            F_AGE_YYYY_MM_DD = "00000000"
        Else
            ' DateStart is the start's anniversary in EndDate's year, and DateStartWithMonth is
            ' the start's day of month in EndDate's month. Each is turned back into yyyymmdd text
            ' so it can be compared with EndDate. The year or month count drops by one when that
            ' anniversary falls after EndDate.
            DateStart = DateAdd(DateInterval.Year, _
                   DateDiff(DateInterval.Year, STOC_DATE(StartDate), STOC_DATE(EndDate)), STOC_DATE(StartDate))
            DateStartWithMonth = DateAdd(DateInterval.Month, _
                      DateDiff(DateInterval.Month, STOC_DATE(StartDate), STOC_DATE(EndDate)), STOC_DATE(StartDate))

            DateEndString = STRZERO(Year(DateStart), 4, "") _
                & STRZERO(Month(DateStart), 2, "") _
                & STRZERO(DateAndTime.Day(DateStart), 2, "")

            DateStartWithMonthString = STRZERO(Year(DateStartWithMonth), 4, "") _
                & STRZERO(Month(DateStartWithMonth), 2, "") _
                & STRZERO(DateAndTime.Day(DateStartWithMonth), 2, "")

            ' Worked example: start on day 20 of month 3 and end on day 10 of month 5 of the same
            ' year. DateStart equals the start, so ageYears is 0. Day 20 of month 5 is after the
            ' end, so ageMonths is 2 − 1 = 1. Days then run from day 20 of month 4 to day 10 of
            ' month 5, which is 20 because month 4 has 30 days, giving 00000120.
            If DateEndString <= EndDate Then
                ageYears = DateDiff(DateInterval.Year, STOC_DATE(StartDate), STOC_DATE(EndDate))
            Else
                ageYears = DateDiff(DateInterval.Year, STOC_DATE(StartDate), STOC_DATE(EndDate)) - 1
            End If

            If DateStartWithMonthString <= EndDate Then
                ageMonths = DateDiff(DateInterval.Month, DateAdd(DateInterval.Year, ageYears, STOC_DATE(StartDate)), STOC_DATE(EndDate))
            Else
                ageMonths = DateDiff(DateInterval.Month, DateAdd(DateInterval.Year, ageYears, STOC_DATE(StartDate)), STOC_DATE(EndDate)) - 1
            End If

            ' The days are what remains after adding ageYears and then ageMonths to the start, so
            ' the three parts step forward along the calendar to EndDate.
            ageDays = DateDiff(DateInterval.Day, DateAdd(DateInterval.Month, ageMonths, DateAdd(DateInterval.Year, ageYears, STOC_DATE(StartDate))), STOC_DATE(EndDate))
            F_AGE_YYYY_MM_DD = STRZERO(ageYears, 4, "") & STRZERO(ageMonths, 2, "") & STRZERO(ageDays, 2, "")
        End If

    End Function

    ''' <summary>
    ''' Uses only the first six characters of DateIn; the day part is ignored. RetFlag 1 returns
    ''' just the two-digit last day, and any other value returns the full yyyymmdd string. The year
    ''' and month must be numeric, because CDec raises an exception otherwise.
    ''' </summary>
    Public Function Last_Day_Of_Month(ByVal DateIn As String, ByVal RetFlag As Short) As String
        Dim day, month, year As Short

        year = CShort(CDec(Mid(DateIn, 1, 4)))
        month = CShort(CDec(Mid(DateIn, 5, 2)))

        If month = 2 Then
            If (year Mod 4) = 0 Then
                day = 29
            Else
                day = 28
            End If
        Else
            If (month = 4 Or month = 6 Or month = 9 Or month = 11) Then
                day = 30
            Else
                day = 31
            End If
        End If
        If RetFlag = 1 Then
            Last_Day_Of_Month = STRZERO(day, 2, "")
        Else
            Last_Day_Of_Month = Mid(DateIn, 1, 4) & Mid(DateIn, 5, 2) & STRZERO(day, 2, "")
        End If
    End Function

    ''' <summary>
    ''' Splits the range HmEnarks to HmLhks into Doseis periods, gives each a share of Olika and
    ''' Promh1 to Promh6, and writes the rows to ArrayDosewn, with index 0 holding the latest
    ''' period. It returns False with an empty ErrorMessage when Doseis is 0 and no fixed period
    ''' table applies. It returns False with a numbered message when the shares do not add back to
    ''' the totals, and True otherwise, including when every row is filtered out and ArrayDosewn
    ''' ends as Nothing.
    ''' </summary>
    Public Function Calculate_Doseis(ByVal HmEnarks As String, ByVal HmLhks As String, ByVal Doseis As Short, ByVal Diarkeia As Short, ByVal Olika As Decimal, ByVal Promh1 As Decimal, ByVal Promh2 As Decimal, ByVal Promh3 As Decimal, ByVal Promh4 As Decimal, ByVal Promh5 As Decimal, ByVal Promh6 As Decimal, ByVal Mode As String, ByRef ArrayDosewn As CalcDoseis(), ByRef ErrorMessage As String) As Boolean
        Dim NumOfDays As Decimal
        Dim ArrayDec As Decimal()
        Dim ArrayDecPromh1 As Decimal()
        Dim ArrayDecPromh2 As Decimal()
        Dim ArrayDecPromh3 As Decimal()
        Dim ArrayDecPromh4 As Decimal()
        Dim ArrayDecPromh5 As Decimal()
        Dim ArrayDecPromh6 As Decimal()
        Dim RetVal As Short
        Dim i As Short
        Dim TroposYpol As String
        Dim HmEnarksInternal As String
        Dim Tmp_ArrayDosewn() As CalcDoseis
        Dim Meres_per_year As Short
        Dim ok As Boolean
        Dim hm_Enarksfirst As String
        Dim t_meres, TMP_METAVLITI, t_aremeres_enarks As Short
        Dim SumOlika, Sumpromh1, Sumpromh2, Sumpromh3, Sumpromh4, Sumpromh5, Sumpromh6 As Decimal

        SumOlika = 0
        Sumpromh1 = 0
        Sumpromh2 = 0
        Sumpromh3 = 0
        Sumpromh4 = 0
        Sumpromh5 = 0
        Sumpromh6 = 0
        TroposYpol = ""
        ErrorMessage = ""
        TroposYpol = "DiarkDosis"
        ' For Diarkeia 12, 6, 4, 3, 2 or 1, the step is Diarkeia / Doseis months; for example,
        ' Diarkeia 12 with Doseis 4 gives 3. A Doseis that does not divide Diarkeia matches no
        ' case and leaves NumOfDays at 0. The first period's start then comes back as 00000000, is
        ' replaced by HmEnarks, and that single row covers the whole range.
        Select Case Diarkeia
            Case Is = 12
                Select Case Doseis
                    Case Is = 1
                        NumOfDays = 12
                    Case Is = 2
                        NumOfDays = 6
                    Case Is = 3
                        NumOfDays = 4
                    Case Is = 4
                        NumOfDays = 3
                    Case Is = 6
                        NumOfDays = 2
                    Case Is = 12
                        NumOfDays = 1
                End Select

            Case Is = 6
                Select Case Doseis
                    Case Is = 1
                        NumOfDays = 6
                    Case Is = 2
                        NumOfDays = 3
                    Case Is = 3
                        NumOfDays = 2
                    Case Is = 6
                        NumOfDays = 1
                End Select
            Case Is = 4
                Select Case Doseis
                    Case Is = 1
                        NumOfDays = 4
                    Case Is = 2
                        NumOfDays = 2
                    Case Is = 4
                        NumOfDays = 1
                End Select
            Case Is = 3
                Select Case Doseis
                    Case Is = 1
                        NumOfDays = 3
                    Case Is = 3
                        NumOfDays = 1
                End Select
            Case Is = 2
                Select Case Doseis
                    Case Is = 1
                        NumOfDays = 2
                    Case Is = 2
                        NumOfDays = 1
                End Select
            Case Is = 1
                Select Case Doseis
                    Case Is = 1
                        NumOfDays = 1
                End Select
            ' Any other Diarkeia steps in days, NumOfDays = Int(span / Doseis); for example, 95
            ' days over 3 installments gives 31-day steps.
            Case Else
                If Doseis <> 0 Then
                    NumOfDays = Int(Date_Diff(HmEnarks, HmLhks) / Doseis)
                Else
                    Calculate_Doseis = False
                    Exit Function
                End If

                TroposYpol = "OccuranceDays"
        End Select

        ' Each ReDim without Preserve discards the previous array, so only the last pass counts.
        ' ArrayDosewn ends as Doseis empty rows, indexed 0 to Doseis − 1, in place of whatever the
        ' caller passed in.
        For i = 0 To (Doseis - 1)
            ReDim ArrayDosewn(i)
        Next

        ' t_aremeres_enarks is the whole span in days and is the denominator in PRPR mode.
        ' hm_Enarksfirst is the end of the row being built: it starts at HmLhks and then takes
        ' each row's computed start, so neighbouring rows share a boundary date.
        t_aremeres_enarks = 0
        t_aremeres_enarks = Date_Diff(HmEnarks, HmLhks)
        hm_Enarksfirst = HmLhks
        For i = 0 To UBound(ArrayDosewn)
            ok = False
            t_meres = 0
            TMP_METAVLITI = 0
            ' The row's start is its end minus NumOfDays months or days. A start before HmEnarks
            ' is clamped to HmEnarks, and ok then ends the loop. Rows not reached keep Dosi 0 and
            ' empty dates, and the filter below removes them.
            HmEnarksInternal = Calculate_DOSIS_HM_ENARKSHS(TroposYpol, hm_Enarksfirst, NumOfDays)
            ArrayDosewn(i).HmEnarksDosis = HmEnarksInternal
            ArrayDosewn(i).HmLhksDosis = hm_Enarksfirst
            If ArrayDosewn(i).HmEnarksDosis < HmEnarks Then
                ArrayDosewn(i).HmEnarksDosis = HmEnarks
                ok = True
            End If
            If ArrayDosewn(i).HmLhksDosis > HmLhks Then
                ArrayDosewn(i).HmLhksDosis = HmLhks
                ok = True
            End If

            ' Called with Duration 0, this only measures the finished row. When start and end
            ' share a day of month, t_meres gets the month count and TMP_METAVLITI gets Diarkeia.
            ' Otherwise t_meres gets the day count and TMP_METAVLITI gets 365 or 366, chosen by
            ' the start year.
            Calculate_DOSIS_HM_ENARKSHS(TroposYpol, ArrayDosewn(i).HmLhksDosis, 0, t_meres, TMP_METAVLITI, ArrayDosewn(i).HmEnarksDosis, Diarkeia)

            ReDim Preserve ArrayDec(i)
            ReDim Preserve ArrayDecPromh1(i)
            ReDim Preserve ArrayDecPromh2(i)
            ReDim Preserve ArrayDecPromh3(i)
            ReDim Preserve ArrayDecPromh4(i)
            ReDim Preserve ArrayDecPromh5(i)
            ReDim Preserve ArrayDecPromh6(i)

            ' Mode sets each row's share. ASFA gives 1 / Doseis, an equal split. PRPR gives the
            ' row's days over the whole span's days. Any other mode gives t_meres / TMP_METAVLITI,
            ' so a 3-month row with Diarkeia 12 gets 3/12. A zero divisor makes the Decimal
            ' division raise an exception.
            If Mode = "ASFA" Then
                RetVal = 1
                Meres_per_year = Doseis
            ElseIf Mode = "PRPR" Then
                t_meres = Date_Diff(ArrayDosewn(i).HmEnarksDosis, ArrayDosewn(i).HmLhksDosis)
                RetVal = t_meres
                Meres_per_year = t_aremeres_enarks
            Else
                RetVal = t_meres
                Meres_per_year = TMP_METAVLITI
            End If
            ' Each share goes through My_Rounding with 2 decimals before it is stored and added to
            ' the running sums. The sums can therefore differ from the totals, and that gap is
            ' settled after filtering.
            ArrayDec(i) = My_Rounding(Olika * RetVal / Meres_per_year, 2, True)
            ArrayDecPromh1(i) = My_Rounding(Promh1 * RetVal / Meres_per_year, 2, True)
            ArrayDecPromh2(i) = My_Rounding(Promh2 * RetVal / Meres_per_year, 2, True)
            ArrayDecPromh3(i) = My_Rounding(Promh3 * RetVal / Meres_per_year, 2, True)
            ArrayDecPromh4(i) = My_Rounding(Promh4 * RetVal / Meres_per_year, 2, True)
            ArrayDecPromh5(i) = My_Rounding(Promh5 * RetVal / Meres_per_year, 2, True)
            ArrayDecPromh6(i) = My_Rounding(Promh6 * RetVal / Meres_per_year, 2, True)

            ' Rows are numbered from the end: with 4 rows, index 0, the latest period, gets Dosi 4
            ' and index 3 gets 1.
            ArrayDosewn(i).Dosi = UBound(ArrayDosewn) - i + 1
            ArrayDosewn(i).PosoDosis = ArrayDec(i)
            ArrayDosewn(i).PosoPromh1 = ArrayDecPromh1(i)
            ArrayDosewn(i).PosoPromh2 = ArrayDecPromh2(i)
            ArrayDosewn(i).PosoPromh3 = ArrayDecPromh3(i)
            ArrayDosewn(i).PosoPromh4 = ArrayDecPromh4(i)
            ArrayDosewn(i).PosoPromh5 = ArrayDecPromh5(i)
            ArrayDosewn(i).PosoPromh6 = ArrayDecPromh6(i)

            SumOlika = SumOlika + ArrayDec(i)
            Sumpromh1 = Sumpromh1 + ArrayDecPromh1(i)
            Sumpromh2 = Sumpromh2 + ArrayDecPromh2(i)
            Sumpromh3 = Sumpromh3 + ArrayDecPromh3(i)
            Sumpromh4 = Sumpromh4 + ArrayDecPromh4(i)
            Sumpromh5 = Sumpromh5 + ArrayDecPromh5(i)
            Sumpromh6 = Sumpromh6 + ArrayDecPromh6(i)
            ' The next row ends at this row's unclamped start.
            hm_Enarksfirst = HmEnarksInternal
            If ok Then
                Exit For
            End If
        Next

        If ArrayDosewn Is Nothing Then
            ErrorMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [2] !"
            Calculate_Doseis = False
            Exit Function
        End If

        Tmp_ArrayDosewn = Nothing

        Dim Num_Rows_Calc_Doseis As Short
        Num_Rows_Calc_Doseis = 0
        'mhpws egine problima me tis doseis pou eixan eteres hmlhks leptomeria
        'kai leptomeries dosews ,opote stn bash bgazame tis doseis me toy den
        'asfaleias kai bala mono toys katallhlous kodikous
        For i = 0 To UBound(ArrayDosewn)

            ' Keeps only rows with nonzero Dosi and PosoDosis whose two dates pass check_date.
            ' This drops the empty rows left by an early exit.
            If (ArrayDosewn(i).Dosi = 0) Or (ArrayDosewn(i).PosoDosis = 0) Then
                GoTo endloop_assigntmpdosewn
            End If

            If check_date(STOC(ArrayDosewn(i).HmEnarksDosis)) = False Then
                GoTo endloop_assigntmpdosewn
            End If

            If check_date(STOC(ArrayDosewn(i).HmLhksDosis)) = False Then
                GoTo endloop_assigntmpdosewn
            End If

            ReDim Preserve Tmp_ArrayDosewn(Num_Rows_Calc_Doseis)
            ' Kept rows are renumbered downward from UBound of the full array plus one. With 4
            ' entries all kept, Dosi becomes 4, 3, 2, 1.
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).Dosi = UBound(ArrayDosewn) - Num_Rows_Calc_Doseis + 1
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).HmEnarksDosis = ArrayDosewn(i).HmEnarksDosis
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).HmLhksDosis = ArrayDosewn(i).HmLhksDosis
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).PosoDosis = ArrayDosewn(i).PosoDosis
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).PosoPromh1 = ArrayDosewn(i).PosoPromh1
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).PosoPromh2 = ArrayDosewn(i).PosoPromh2
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).PosoPromh3 = ArrayDosewn(i).PosoPromh3
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).PosoPromh4 = ArrayDosewn(i).PosoPromh4
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).PosoPromh5 = ArrayDosewn(i).PosoPromh5
            Tmp_ArrayDosewn(Num_Rows_Calc_Doseis).PosoPromh6 = ArrayDosewn(i).PosoPromh6

            Num_Rows_Calc_Doseis = Num_Rows_Calc_Doseis + 1
endloop_assigntmpdosewn:
        Next
        ' The filtered copy replaces the caller's array. When nothing was kept, ArrayDosewn is
        ' Nothing and the result is still True.
        ArrayDosewn = Nothing
        ArrayDosewn = Tmp_ArrayDosewn
        If ArrayDosewn Is Nothing Then
            Calculate_Doseis = True
            Exit Function
        End If

        ' Each rounding gap goes to the row with the highest index, which is the earliest period
        ' because rows were built backward. For example, if Olika is 100 and three shares come
        ' back as 33.33, the sum is 99.99 and that row becomes 33.34.
        If Olika <> SumOlika Then
            SumOlika = Olika - SumOlika
            SumOlika = My_Rounding(SumOlika, 2, True)
            ArrayDosewn(UBound(ArrayDosewn)).PosoDosis = ArrayDosewn(UBound(ArrayDosewn)).PosoDosis + SumOlika
        End If
        If Promh1 <> Sumpromh1 Then
            Sumpromh1 = Promh1 - Sumpromh1
            Sumpromh1 = My_Rounding(Sumpromh1, 2, True)
            ArrayDosewn(UBound(ArrayDosewn)).PosoPromh1 = ArrayDosewn(UBound(ArrayDosewn)).PosoPromh1 + Sumpromh1
        End If
        If Promh2 <> Sumpromh2 Then
            Sumpromh2 = Promh2 - Sumpromh2
            Sumpromh2 = My_Rounding(Sumpromh2, 2, True)
            ArrayDosewn(UBound(ArrayDosewn)).PosoPromh2 = ArrayDosewn(UBound(ArrayDosewn)).PosoPromh2 + Sumpromh2
        End If
        If Promh3 <> Sumpromh3 Then
            Sumpromh3 = Promh3 - Sumpromh3
            Sumpromh3 = My_Rounding(Sumpromh3, 2, True)
            ArrayDosewn(UBound(ArrayDosewn)).PosoPromh3 = ArrayDosewn(UBound(ArrayDosewn)).PosoPromh3 + Sumpromh3
        End If
        If Promh4 <> Sumpromh4 Then
            Sumpromh4 = Promh4 - Sumpromh4
            Sumpromh4 = My_Rounding(Sumpromh4, 2, True)
            ArrayDosewn(UBound(ArrayDosewn)).PosoPromh4 = ArrayDosewn(UBound(ArrayDosewn)).PosoPromh4 + Sumpromh4
        End If
        If Promh5 <> Sumpromh5 Then
            Sumpromh5 = Promh5 - Sumpromh5
            Sumpromh5 = My_Rounding(Sumpromh5, 2, True)
            ArrayDosewn(UBound(ArrayDosewn)).PosoPromh5 = ArrayDosewn(UBound(ArrayDosewn)).PosoPromh5 + Sumpromh5
        End If
        If Promh6 <> Sumpromh6 Then
            Sumpromh6 = Promh6 - Sumpromh6
            Sumpromh6 = My_Rounding(Sumpromh6, 2, True)
            ArrayDosewn(UBound(ArrayDosewn)).PosoPromh6 = ArrayDosewn(UBound(ArrayDosewn)).PosoPromh6 + Sumpromh6
        End If
        ' The sums are rebuilt from the kept rows only, so the checks below compare each total
        ' with what the caller actually receives.
        SumOlika = 0
        Sumpromh1 = 0
        Sumpromh2 = 0
        Sumpromh3 = 0
        Sumpromh4 = 0
        Sumpromh5 = 0
        Sumpromh6 = 0

        For i = 0 To UBound(ArrayDosewn)
            SumOlika = SumOlika + ArrayDosewn(i).PosoDosis
            Sumpromh1 = Sumpromh1 + ArrayDosewn(i).PosoPromh1
            Sumpromh2 = Sumpromh2 + ArrayDosewn(i).PosoPromh2
            Sumpromh3 = Sumpromh3 + ArrayDosewn(i).PosoPromh3
            Sumpromh4 = Sumpromh4 + ArrayDosewn(i).PosoPromh4
            Sumpromh5 = Sumpromh5 + ArrayDosewn(i).PosoPromh5
            Sumpromh6 = Sumpromh6 + ArrayDosewn(i).PosoPromh6
        Next

        ' The first total that still disagrees sets its own message, 3 for Olika through 9 for
        ' Promh6, and the result is False. ArrayDosewn keeps the adjusted rows in either case.
        If Olika <> SumOlika Then
            ErrorMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [3] !"
            Calculate_Doseis = False

        ElseIf Promh1 <> Sumpromh1 Then
            ErrorMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [4] !"
            Calculate_Doseis = False
        ElseIf Promh2 <> Sumpromh2 Then
            ErrorMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [5] !"
            Calculate_Doseis = False
        ElseIf Promh3 <> Sumpromh3 Then
            ErrorMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [6] !"
            Calculate_Doseis = False
        ElseIf Promh4 <> Sumpromh4 Then
            ErrorMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [7] !"
            Calculate_Doseis = False
        ElseIf Promh5 <> Sumpromh5 Then
            ErrorMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [8] !"
            Calculate_Doseis = False
        ElseIf Promh6 <> Sumpromh6 Then
            ErrorMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [9] !"
            Calculate_Doseis = False
        Else
            Calculate_Doseis = True
        End If

    End Function

    ''' <summary>
    ''' Moves HmEnarks forward by Duration months and returns the new yyyymmdd date; with Duration 0
    ''' it returns the supplied HmLhks instead. In both cases it fills meres and et_mer: months and
    ''' 12 when the two dates share a day of month, otherwise days and 365 or 366 by the start year.
    ''' </summary>
    Private Function Calculate_DOSIS_HM_LHKSHS(ByVal HmEnarks As String, ByRef Duration As Short, Optional ByRef meres As Short = 0, Optional ByRef et_mer As Short = 0, Optional ByVal HmLhks As String = "00000000") As String

        Dim TMP_MEP As String
        Dim TMP_MHNAS As Decimal
        Dim CalcDay As Short
        Dim Dummy_Year As Decimal
        Dim EpliegmenoEtos As Short
        If Duration <> 0 Then
            TMP_MEP = ""
            ' Months are counted as year × 12 + month + Duration. Month 11 plus 3 gives year × 12
            ' + 14, which is not a multiple of 12, so the year becomes year + 1 and the month 14 −
            ' 12 = 2. For a multiple of 12, such as month 9 plus 3, the division lands one year
            ' too high, hence year − 1 and month 12.
            Dummy_Year = CDec(Mid(HmEnarks, 1, 4))
            Dummy_Year = Dummy_Year * 12
            Dummy_Year = Dummy_Year + CDec(Mid(HmEnarks, 5, 2))
            Dummy_Year = Dummy_Year + Duration
            EpliegmenoEtos = Dummy_Year
            Dummy_Year = Dummy_Year / 12
            If (EpliegmenoEtos Mod 12) = 0 Then
                Dummy_Year = Dummy_Year - 1
                TMP_MHNAS = 12
            Else
                TMP_MHNAS = STRZERO(Str(Int(Dummy_Year)), 4, "")
                TMP_MHNAS = TMP_MHNAS * 12
                TMP_MHNAS = EpliegmenoEtos - TMP_MHNAS
            End If
            If TMP_MHNAS = 2 Then
                CalcDay = IIf((Dummy_Year Mod 4) = 0, 29, 28)
            Else
                CalcDay = IIf(TMP_MHNAS = 4 Or TMP_MHNAS = 6 Or TMP_MHNAS = 9 Or TMP_MHNAS = 11, 30, 31)
            End If
            ' The day is the start day, reduced to the target month's length when that month is
            ' shorter.
            If CalcDay > CDec(Trim(Mid(HmEnarks, 7, 2))) Then
                CalcDay = CDec(Trim(Mid(HmEnarks, 7, 2)))
            End If
            TMP_MEP = STRZERO(Str(Int(Dummy_Year)), 4, "") & STRZERO(Str(TMP_MHNAS), 2, "") & STRZERO(CalcDay, 2, "")
            If CDec(Mid(TMP_MEP, 7, 2)) = CDec(Mid(HmEnarks, 7, 2)) Then
                Dummy_Year = CDec(Mid(HmEnarks, 1, 4))
                Dummy_Year = Dummy_Year * 12
                Dummy_Year = Dummy_Year + CDec(Mid(HmEnarks, 5, 2))
                meres = CDec(Mid(TMP_MEP, 1, 4))
                meres = meres * 12
                meres = meres + CDec(Mid(TMP_MEP, 5, 2))
                meres = meres - Dummy_Year
                et_mer = 12
            Else
                EpliegmenoEtos = CDec(Mid(HmEnarks, 1, 4))
                If (EpliegmenoEtos Mod 4) = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = Date_Diff(HmEnarks, TMP_MEP)
            End If
        Else
            TMP_MEP = HmLhks
            If CDec(Mid(TMP_MEP, 7, 2)) = CDec(Mid(HmEnarks, 7, 2)) Then
                Dummy_Year = CDec(Mid(HmEnarks, 1, 4))
                Dummy_Year = Dummy_Year * 12
                Dummy_Year = Dummy_Year + CDec(Mid(HmEnarks, 5, 2))
                meres = CDec(Mid(TMP_MEP, 1, 4))
                meres = meres * 12
                meres = meres + CDec(Mid(TMP_MEP, 5, 2))
                meres = meres - Dummy_Year
                et_mer = 12
            Else
                EpliegmenoEtos = CDec(Mid(HmEnarks, 1, 4))
                If (EpliegmenoEtos Mod 4) = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = Date_Diff(HmEnarks, TMP_MEP)
            End If
        End If
        Calculate_DOSIS_HM_LHKSHS = TMP_MEP
    End Function

    ''' <summary>
    ''' Steps back from HmLhks by Duration days when TroposYpol is OccuranceDays, and by months
    ''' otherwise, and returns the new start. With Duration 0 it returns the supplied HmEnarks, or
    ''' 00000000 when that is omitted, and only measures. meres and et_mer are filled through ByRef
    ''' for the resulting start and end pair.
    ''' </summary>
    Private Function Calculate_DOSIS_HM_ENARKSHS(ByVal TroposYpol As String, ByVal HmLhks As String, _
        ByRef Duration As Short, Optional ByRef meres As Short = 0, Optional ByRef et_mer As Short = 0, _
        Optional ByVal HmEnarks As String = "00000000", Optional ByVal DiarkEtMer As Short = 12) As String
        'Proxwraei ap to HmLhks-Duration se hmersominies ari8mohmernous
        Dim TMP_MEP As String
        Dim Dummy_Year As Decimal
        Dim EpliegmenoEtos As Short
        If Duration <> 0 Then
            TMP_MEP = ""
            If TroposYpol.Trim = "OccuranceDays" Then
                TMP_MEP = Date_Add(HmLhks, -Duration)
            Else
                TMP_MEP = Date_Add_With_Month(HmLhks, -Duration)
            End If
            ' An unchanged day of month means an exact step, so the span counts in months over
            ' DiarkEtMer. A changed day, such as day 31 moved back one month to day 30, switches
            ' to a day count over 365 or 366, chosen by whether the start year is divisible by 4.
            If CDec(Mid(HmLhks, 7, 2)) = CDec(Mid(TMP_MEP, 7, 2)) Then
                Dummy_Year = CDec(Mid(TMP_MEP, 1, 4))
                Dummy_Year = Dummy_Year * 12
                Dummy_Year = Dummy_Year + CDec(Mid(TMP_MEP, 5, 2))
                meres = CDec(Mid(HmLhks, 1, 4))
                meres = meres * 12
                meres = meres + CDec(Mid(HmLhks, 5, 2))
                meres = meres - Dummy_Year
                et_mer = DiarkEtMer
            Else
                EpliegmenoEtos = CDec(Mid(TMP_MEP, 1, 4))
                If (EpliegmenoEtos Mod 4) = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = Date_Diff(TMP_MEP, HmLhks)
            End If
        Else
            TMP_MEP = HmEnarks
            If CDec(Mid(HmLhks, 7, 2)) = CDec(Mid(TMP_MEP, 7, 2)) Then
                Dummy_Year = CDec(Mid(TMP_MEP, 1, 4))
                Dummy_Year = Dummy_Year * 12
                Dummy_Year = Dummy_Year + CDec(Mid(TMP_MEP, 5, 2))
                meres = CDec(Mid(HmLhks, 1, 4))
                meres = meres * 12
                meres = meres + CDec(Mid(HmLhks, 5, 2))
                meres = meres - Dummy_Year
                et_mer = DiarkEtMer
            Else
                EpliegmenoEtos = CDec(Mid(TMP_MEP, 1, 4))
                If (EpliegmenoEtos Mod 4) = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = Date_Diff(TMP_MEP, HmLhks)
            End If
        End If
        Calculate_DOSIS_HM_ENARKSHS = TMP_MEP
    End Function

    ''' <summary>
    ''' Both outputs are reset to 0 before measuring. When the dates share a day of month, meres is
    ''' the month difference and et_mer is 12; for example, day 15 of month 1 to day 15 of month 7
    ''' in the same year gives 6 and 12. Otherwise meres is Date_Diff in days and et_mer is 366 or
    ''' 365 by HmEnarks' year. The day, month and year characters must be numeric for CDec.
    ''' </summary>
    Public Sub FindMeresEtMer(ByVal HmEnarks As String, ByVal HmLhks As String, ByRef meres As Short, ByRef et_mer As Short)
        Dim Dummy_Year As Decimal
        Dim EpliegmenoEtos As Short
        meres = 0
        et_mer = 0

        If CDec(Mid(HmLhks, 7, 2)) = CDec(Mid(HmEnarks, 7, 2)) Then
            Dummy_Year = CDec(Mid(HmEnarks, 1, 4))
            Dummy_Year = Dummy_Year * 12
            Dummy_Year = Dummy_Year + CDec(Mid(HmEnarks, 5, 2))
            meres = CDec(Mid(HmLhks, 1, 4))
            meres = meres * 12
            meres = meres + CDec(Mid(HmLhks, 5, 2))
            meres = meres - Dummy_Year
            et_mer = 12
        Else
            EpliegmenoEtos = CDec(Mid(HmEnarks, 1, 4))
            If (EpliegmenoEtos Mod 4) = 0 Then
                et_mer = 366
            Else
                et_mer = 365
            End If
            meres = Date_Diff(HmEnarks, HmLhks)
        End If
    End Sub

End Module
