Imports System.Math

Friend Module JulGregDates
    ''' <summary>
    ''' Takes the date as YYYYMMDD text; characters five and six are the month and the last two the
    ''' day, so the string must be exactly eight digits.
    ''' </summary>
    Function JDNumFor(ByRef DateString As String) As Double
        Dim Day, Year As Short
        Dim Month As Short
        Dim A As Single
        Dim Hold As Double

        'The calendar is provided in the form YYYYMMDD
        Month = Mid(DateString, 5, 2)
        Day = Right(DateString, 2)
        Year = Left(DateString, 4)


        'assume year month and day are all integers
        A = Fix((Month - 14) / 12)

        Hold = (Int((1461.0! * (Year + 4800 + A)) / 4.0!) + Int((367.0! * (Month - 2 - (12 * A))) / 12.0!) - Int((3.0! * Int((Year + 4900 + A) / 100.0!)) / 4.0!) + (Day) - 32075.0!)


        JDNumFor = Hold
    End Function

    Function DateFor(ByRef JD As Single) As String
        'assuming that julian day is an integer
        'i.e. noon is the time of day
        Dim L, M, N, DD As Integer
        Dim B As Double
        Dim MM As Object
        Dim D As Short


        L = JD + 68569
        N = Int(4 * L / 146097)

        L = L - Int(((146097 * N) + 3) / 4)
        M = Int(4000 * (L + 1) / 1461001)

        L = L - Int((1461 * M) / 4) + 31
        B = Int((80 * L) / 2447)

        DD = L - Int((2447 * B) / 80)

        L = Int(B / 11)
        MM = B + 2 - 12 * L
        D = 100 * (N - 49) + M + L

        ' Zero padding keeps the result eight characters long, so it can be passed back to
        ' JDNumFor.
        DateFor = Format(D, "0000") & Format(CInt(MM), "00") & Format(DD, "00")
    End Function
End Module
