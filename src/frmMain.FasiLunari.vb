' Converts between calendar dates and Julian Day numbers and estimates the Julian Day of moon
' phases. Oggi and JD turn a date into a Julian Day. NDay turns a Julian Day back into a
' "DD/MM/YYYY hh:mm:ss" string, and the phase functions return Julian Days that NDay can format.
' Each phase function estimates a lunation count from a fractional year and adds 0, 0.25, 0.5 or
' 0.75 to pick the phase. It then derives three angles from that count and sums a mean time with
' sine and cosine corrections. All of them read the clock through Now and scale every angle by PG
' / 180.
Imports System.Math

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Returns the Julian Day of the current local date and time, with the hour, minute and second
    ''' added as fractions of a day; the date part follows the same steps as JD.
    ''' </summary>
    Function Oggi() As Double
        ' Calcolo Giorno Giuliano Odierno
        Dim YYY, mmm, ggg, Ora, Primo As Integer, AAA, BBB As Long, JD As Double

        YYY = Year(Now)
        mmm = Month(Now)
        ggg = Now.Day
        Ora = Hour(Now)
        Primo = Minute(Now)
        Dim Secondo As Integer = Second(Now)

        ' January and February count as months 13 and 14 of the previous year, so the leap day
        ' falls at the end of the counted year and Int(30.6 * (mmm + 1)) gives the right offsets
        ' for every month.
        If Month(Now) < 3 Then
            mmm = Month(Now) + 12
            YYY = YYY - 1
        End If
        ' AAA is the century of the shifted year and BBB the Gregorian century correction built
        ' from it.
        AAA = Int(YYY / 100)
        BBB = 2 - AAA + Int(AAA / 4)
        ' The -1524.5 puts the date part at midnight, since Julian Days start at noon; a time of
        ' 12:00:00 adds 0.5 and turns the value into a whole number.
        JD = Int(365.25 * (YYY + 4716)) + Int(30.6 * (mmm + 1)) + ggg + BBB - 1524.5 + Ora / 24 + Primo / 1440 + Secondo / 86400
        Return JD
    End Function

    ''' <summary>
    ''' Returns the Julian Day at midnight of the given day. Traced for YYY = 2000, mmm = 1, ggg =
    ''' 1: the shift gives mmm = 13 and YYY = 1999, then AAA = 19 and BBB = -13. Int(365.25 * 6715)
    ''' = 2452653 and Int(30.6 * 14) = 428, so the sum 2452653 + 428 + 1 - 13 - 1524.5 = 2451544.5.
    ''' </summary>
    Function JD(YYY As Integer, mmm As Integer, ggg As Integer) As Double

        ' Calcolo Giorno Giuliano

        If mmm < 3 Then
            ' Parameters are ByVal by default, so shifting mmm and YYY here leaves the caller's
            ' values unchanged.
            mmm = mmm + 12
            YYY = YYY - 1
        End If

        Dim AAA As Long = Int(YYY / 100)
        Dim BBB As Long = 2 - AAA + Int(AAA / 4)
        ' Assigning to JD, the function's own name, sets its return value, which Return then hands
        ' back.
        JD = Int(365.25 * (YYY + 4716)) + Int(30.6 * (mmm + 1)) + ggg + BBB - 1524.5
        Return JD

    End Function

    ''' <summary>
    ''' Turns a Julian Day into a "DD/MM/YYYY hh:mm:ss" string, the inverse of JD plus the time of
    ''' day. Traced for 2451544.5: JD becomes 2451545, alfa = 15, A = 2451558, BBB = 2453082, CCC =
    ''' 6715, DDD = 2452653 and EEE = 14. Then DD = 429 - 428 = 1, Mese = 1 and Anno = 2000, giving
    ''' "01/01/2000 00:00:00".
    ''' </summary>
    Function NDay(ByVal JD As Double) As Object
        ' Calcolo Data GG/MM/AAAA dal Giorno Giuliano

        JD = JD + 0.5

        Dim JDInt As Long, JDFra As Double, A, BBB, CCC, DDD, EEE, alfa As Long, DD, Mese, Anno As Integer, Ora, Primo, Secondo As Double, A1, A2, A3, A4, A5, A6 As String
        ' The 0.5 added above moves the day start from noon to midnight, so JDInt counts civil
        ' days and JDFra is the time since midnight.
        JDInt = Int(JD)
        JDFra = JD - JDInt
        ' alfa and A undo the Gregorian century correction that JD applies through BBB, so the
        ' following steps can count in plain 365.25-day years.
        alfa = Int((JDInt - 1867216.25) / 36524.25)
        A = JDInt + 1 + alfa - Int(alfa / 4)
        BBB = A + 1524
        ' CCC counts years and EEE months in 30.6001-day steps; 30.6001 rather than 30.6 keeps Int
        ' from landing one short when the product should be whole.
        CCC = Int((BBB - 122.1) / 365.25)
        DDD = Int(365.25 * CCC)
        EEE = Int((BBB - DDD) / 30.6001)
        DD = BBB - DDD - Int(30.6001 * EEE)
        ' Hours, minutes and seconds are each truncated, not rounded, and removed from JDFra
        ' before the next smaller unit is taken.
        Ora = Int(JDFra * 24)
        JDFra = JDFra - Ora / 24
        Primo = Int(JDFra * 1440)
        JDFra = JDFra - Primo / 1440
        Secondo = Int(JDFra * 86400)
        ' EEE runs from 4 to 15: values up to 13 give months 3 to 12, and 14 or 15 give January or
        ' February, which the year tests place one counted year later. The 13.5 and 2.5 cutoffs
        ' fall between integers, so exactly one test of each pair matches.
        If EEE < 13.5 Then
            Mese = EEE - 1
        End If
        If EEE > 13.5 Then
            Mese = EEE - 13
        End If
        If Mese > 2.5 Then
            Anno = CCC - 4716
        End If
        If Mese < 2.5 Then
            Anno = CCC - 4715
        End If
        A1 = Format(DD, "00")
        A2 = Format(Mese, "00")
        ' The year is not padded, so it has as many digits as the number.
        A3 = Anno
        A4 = Format(Ora, "00")
        A5 = Format(Primo, "00")
        A6 = Format(Secondo, "00")

        ' The String result travels through the Object return type; callers needing a date must
        ' parse this day/month/year format.
        Return A1 & "/" & A2 & "/" & A3 & " " & A4 & ":" & A5 & ":" & A6
    End Function

    ''' <summary>
    ''' Returns the Julian Day of the new moon nearest to 17 days before now, as a Double inside
    ''' Object; starting 17 days back makes that new moon usually one that falls before today.
    ''' </summary>
    Function LunaNuovaPrecedente() As Object
        'Calcolo Novilunio Precedente
        Dim BB, Z, H, K, T, M, MP, F As Double
        ' BB is a fractional year, e.g. day 73 of year 2000 gives 2000 + 73/365 = 2000.2; Year and
        ' DatePart read the same shifted date, so stepping back into the previous year stays
        ' consistent.
        BB = Year(Now.AddDays(-17)) + DatePart("y", Now.AddDays(-17)) / 365
        ' Z counts lunations since 1900 at 12.3685 per year, rounded to a whole one: for BB =
        ' 2000.2, 100.2 * 12.3685 = 1239.32, so Z = 1239. Math.Round sends an exact .5 to the even
        ' integer.
        Z = Round((BB - 1900) * 12.3685)
        ' T is Z in centuries, since 1236.85 = 100 * 12.3685; for Z = 1239, T is about 1.0017, so
        ' the T powers add only small corrections.
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        ' Subtracting 360 while Int(M) exceeds 360 leaves the angle between about 0 and 361
        ' degrees; for Z = 1239, M starts near 36421, and after 101 passes it is about 61.
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        ' F is not reduced, since it is only used inside Sin.
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        ' H is the mean time of the phase plus periodic terms in M, MP and F, each angle scaled by
        ' PG / 180 before Sin; the result is a Julian Day with a day fraction.
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1734 - 0.000393 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.4068 * Sin(MP * PG / 180) + 0.0161 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0104 * Sin(2 * F * PG / 180) - 0.0051 * Sin((M + MP) * PG / 180) - 0.0074 * Sin((M - MP) * PG / 180) + 0.0004 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.001 * Sin((2 * F - MP) * PG / 180) + 0.0005 * Sin((M + 2 * MP) * PG / 180)
        Return H

    End Function

    ''' <summary>
    ''' Returns the Julian Day of the first quarter for the lunation nearest 30 days before now; the
    ''' + 0.25 moves Z a quarter lunation past the new moon.
    ''' </summary>
    Function PrimoQuartoPrecedente() As Object
        'Calcolo Mezzaluna Precedente
        Dim BB, Z, H, K, T, M, MP, F As Double
        BB = Year(Now.AddDays(-30)) + (DatePart("y", Now.AddDays(-30)) / 365)
        Z = Round((BB - 1900) * 12.3685) + 0.25
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        ' The quarter phases use their own sine coefficients and end with a constant and two
        ' cosine terms; here these are added, while the last-quarter sums subtract them.
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1721 - 0.0004 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.628 * Sin(MP * PG / 180) + 0.0089 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0079 * Sin(2 * F * PG / 180) - 0.0119 * Sin((M + MP) * PG / 180) - 0.0047 * Sin((M - MP) * PG / 180) + 0.0003 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.0021 * Sin((2 * F - MP) * PG / 180) + 0.0003 * Sin((M + 2 * MP) * PG / 180) + 0.0004 * Sin((M - 2 * MP) * PG / 180) - 0.0003 * Sin((2 * M + MP) * PG / 180) + 0.0028 - 0.0004 * Cos(M * PG / 180) + 0.0003 * Cos(MP * PG / 180)
        Return H

    End Function

    ''' <summary>
    ''' Same as LunaNuovaPrecedente, with the same 17-day offset and coefficients, but Z + 0.5
    ''' selects the full moon.
    ''' </summary>
    Function LunaPienaPrecedente() As Object
        'Calcolo Plenilunio Precedente
        Dim BB, Z, H, K, T, M, MP, F As Double
        BB = Year(Now.AddDays(-17)) + (DatePart("y", Now.AddDays(-17)) / 365)
        Z = Round((BB - 1900) * 12.3685) + 0.5
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1734 - 0.000393 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.4068 * Sin(MP * PG / 180) + 0.0161 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0104 * Sin(2 * F * PG / 180) - 0.0051 * Sin((M + MP) * PG / 180) - 0.0074 * Sin((M - MP) * PG / 180) + 0.0004 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.001 * Sin((2 * F - MP) * PG / 180) + 0.0005 * Sin((M + 2 * MP) * PG / 180)
        Return H

    End Function
    ''' <summary>
    ''' Same as PrimoQuartoPrecedente with the same 30-day offset, but Z + 0.75 selects the last
    ''' quarter.
    ''' </summary>
    Function UltimoQuartoPrecedente() As Object
        'Calcolo Mezzaluna Precedente
        Dim Z, H, K, T, M, MP, F As Double
        Dim BB As Double = Year(Now.AddDays(-30)) + (DatePart("y", Now.AddDays(-30)) / 365)
        Z = Round((BB - 1900) * 12.3685) + 0.75
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        ' Matches the first-quarter sum except that the final 0.0028 and both cosine terms have
        ' the opposite sign.
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1721 - 0.0004 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.628 * Sin(MP * PG / 180) + 0.0089 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0079 * Sin(2 * F * PG / 180) - 0.0119 * Sin((M + MP) * PG / 180) - 0.0047 * Sin((M - MP) * PG / 180) + 0.0003 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.0021 * Sin((2 * F - MP) * PG / 180) + 0.0003 * Sin((M + 2 * MP) * PG / 180) + 0.0004 * Sin((M - 2 * MP) * PG / 180) - 0.0003 * Sin((2 * M + MP) * PG / 180) - 0.0028 + 0.0004 * Cos(M * PG / 180) - 0.0003 * Cos(MP * PG / 180)
        Return H

    End Function
    ''' <summary>
    ''' Returns the new moon of the lunation nearest to today, so the result can lie a little before
    ''' or after now.
    ''' </summary>
    Function LunaNuova() As Object
        'Calcolo Novilunio 
        Dim Z, H, K, T, M, MP, F As Double
        Dim BB As Double = Year(Now) + (DatePart("y", Now) / 365)
        Z = Round((BB - 1900) * 12.3685)
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1734 - 0.000393 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.4068 * Sin(MP * PG / 180) + 0.0161 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0104 * Sin(2 * F * PG / 180) - 0.0051 * Sin((M + MP) * PG / 180) - 0.0074 * Sin((M - MP) * PG / 180) + 0.0004 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.001 * Sin((2 * F - MP) * PG / 180) + 0.0005 * Sin((M + 2 * MP) * PG / 180)
        Return H

    End Function

    ''' <summary>
    ''' Like LunaNuova, but with Z + 0.25 and the quarter coefficient set.
    ''' </summary>
    Function PrimoQuarto() As Object
        'Calcolo Mezzaluna 
        Dim BB, Z, H, K, T, M, MP, F As Double
        BB = Year(Now) + (DatePart("y", Now) / 365)
        Z = Round((BB - 1900) * 12.3685) + 0.25
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1721 - 0.0004 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.628 * Sin(MP * PG / 180) + 0.0089 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0079 * Sin(2 * F * PG / 180) - 0.0119 * Sin((M + MP) * PG / 180) - 0.0047 * Sin((M - MP) * PG / 180) + 0.0003 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.0021 * Sin((2 * F - MP) * PG / 180) + 0.0003 * Sin((M + 2 * MP) * PG / 180) + 0.0004 * Sin((M - 2 * MP) * PG / 180) - 0.0003 * Sin((2 * M + MP) * PG / 180) + 0.0028 - 0.0004 * Cos(M * PG / 180) + 0.0003 * Cos(MP * PG / 180)
        Return H

    End Function

    ''' <summary>
    ''' Like LunaNuova with Z + 0.5, keeping the new-moon coefficient set.
    ''' </summary>
    Function LunaPiena() As Object
        'Calcolo Plenilunio 
        Dim BB, Z, H, K, T, M, MP, F As Double
        BB = Year(Now) + (DatePart("y", Now) / 365)
        Z = Round((BB - 1900) * 12.3685) + 0.5
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1734 - 0.000393 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.4068 * Sin(MP * PG / 180) + 0.0161 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0104 * Sin(2 * F * PG / 180) - 0.0051 * Sin((M + MP) * PG / 180) - 0.0074 * Sin((M - MP) * PG / 180) + 0.0004 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.001 * Sin((2 * F - MP) * PG / 180) + 0.0005 * Sin((M + 2 * MP) * PG / 180)
        Return H

    End Function

    ''' <summary>
    ''' Like PrimoQuarto with Z + 0.75 and the final constant and cosine terms reversed in sign.
    ''' </summary>
    Function UltimoQuarto() As Object
        'Calcolo Mezzaluna 
        Dim Z, H, K, T, M, MP, F As Double
        Dim BB As Double = Year(Now) + (DatePart("y", Now) / 365)
        Z = Round((BB - 1900) * 12.3685) + 0.75
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1721 - 0.0004 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.628 * Sin(MP * PG / 180) + 0.0089 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0079 * Sin(2 * F * PG / 180) - 0.0119 * Sin((M + MP) * PG / 180) - 0.0047 * Sin((M - MP) * PG / 180) + 0.0003 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.0021 * Sin((2 * F - MP) * PG / 180) + 0.0003 * Sin((M + 2 * MP) * PG / 180) + 0.0004 * Sin((M - 2 * MP) * PG / 180) - 0.0003 * Sin((2 * M + MP) * PG / 180) - 0.0028 + 0.0004 * Cos(M * PG / 180) - 0.0003 * Cos(MP * PG / 180)
        Return H

    End Function

    ''' <summary>
    ''' Returns the Julian Day of the new moon nearest to 30 days from now.
    ''' </summary>
    Function LunaNuovaSuccessiva() As Object
        'Calcolo Novilunio successivo
        Dim BB As Double
        Dim Z, H, K, T, M, MP, F As Double
        ' The day of year comes from the date 30 days ahead but the year from now, so from day 2
        ' of December, when that date is in January, one year is added; on day 10 of December, BB
        ' becomes the next year plus 9/365.
        If Month(Now) = 12 And Now.Day > 1 Then
            BB = Year(Now) + 1 + (DatePart("y", Now.AddDays(30)) / 365)
        Else
            BB = Year(Now) + (DatePart("y", Now.AddDays(30)) / 365)
        End If
        ' From here the steps match LunaNuova, only with this later BB.
        Z = Round((BB - 1900) * 12.3685)
        T = Z / 1236.85
        M = 359.2242 + 29.10535608 * Z - 0.0000333 * (T ^ 2) - 0.00000347 * (T ^ 3)
        Do While Int(M) > 360
            M = M - 360
        Loop
        MP = 306.0253 + 385.81691806 * Z + 0.0107306 * (T ^ 2) + 0.00001236 * (T ^ 3)
        Do While Int(MP) > 360
            MP = MP - 360
        Loop
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        H = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - 0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * K ^ 2) * PG / 180) + (0.1734 - 0.000393 * T) * Sin(M * PG / 180) + 0.0021 * Sin(2 * M * PG / 180) - 0.4068 * Sin(MP * PG / 180) + 0.0161 * Sin(2 * MP * PG / 180) - 0.0004 * Sin(3 * MP * PG / 180) + 0.0104 * Sin(2 * F * PG / 180) - 0.0051 * Sin((M + MP) * PG / 180) - 0.0074 * Sin((M - MP) * PG / 180) + 0.0004 * Sin((2 * F + M) * PG / 180) - 0.0004 * Sin((2 * F - M) * PG / 180) - 0.0006 * Sin((2 * F + MP) * PG / 180) + 0.001 * Sin((2 * F - MP) * PG / 180) + 0.0005 * Sin((M + 2 * MP) * PG / 180)
        Return H

    End Function


End Class
