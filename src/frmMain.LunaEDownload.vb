' Computes lunar phase times and the Moon's lit fraction from polynomial and periodic series in
' time, and handles the form's download events, date and duration parsing, and the colours of a
' small transparent title window. The three phase functions each take a lunation number from the
' date 30 days ahead, add a quarter offset, and sum periodic terms into a Julian-day value; they
' share no state. Frazione calls Alfa, which reads the clock itself, so both answer for the
' instant of the call. The two WebClient handlers share mbDownloadInCorso, the tray icon and
' Enabled: progress hides the icon and sets the flag, while completion restores them or closes the
' form for a restart. ShowTitoloPrabhatSamgiita works out a blue component, hands it to
' BackColorSfondoTrasparente, and then uses the resulting BackColor as TransparencyKey.
Imports System.Net
Imports AxWMPLib
Imports WMPLib
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports System.Math
Imports Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With no As clause the function returns Object, so callers receive JDNew as a boxed Double.
    ''' </summary>
    Public Function PrimoQuartoSuccessivo()
        Dim Z As Double, JDNew As Double
        Dim T As Double, MP As Double, M As Double
        Dim F As Double
        Dim AnnoNew As Double
        ' K is never assigned, so it keeps the Double default 0 and its K^2 term in the first sine
        ' argument adds nothing.
        Dim K As Double
        'Primo Quarto dopo il Novilunio in Anni
        If Month(Now) = 12 And Now.Day > 1 Then
            ' The December test matches exactly the dates whose Now+30 falls in the next year:
            ' from the 2nd on, 30 days later is January, while the 1st lands on the 31st and takes
            ' the Else branch. If Now+30 is day 100 of its year, AnnoNew = year + 100/365 ≈ year +
            ' 0.274.
            AnnoNew = Year(Now) + 1 + DatePart("y", Now.AddDays(30), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 365
        Else
            AnnoNew = Year(Now) + DatePart("y", Now.AddDays(30), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 365
        End If
        ' Z is the lunation count from 1900 (12.3685 per year) plus 0.25 for first quarter.
        ' For example, AnnoNew - 1900 = 10 gives 123.685, which rounds to 124 and becomes 124.25.
        ' Math.Round sends exact halves to the even number.
        Z = (Round((AnnoNew - 1900) * 12.3685)) + 0.25
        ' T is Z in units of 1236.85 lunations; Z = 124.25 gives T ≈ 0.10046.
        T = Z / 1236.85
        M = 359.2242 + (29.10535608 * Z) - (0.0000333 * (T ^ 2)) - (0.00000347 * (T ^ 3))
        ' Only whole multiples of 360 are removed. For Z = 124.25, M ≈ 3975.56 and eleven passes
        ' leave about 15.56; a value from 360 up to just below 361 stays unreduced because Int
        ' gives 360.
        While Int(M) > 360
            M = M - 360
        End While
        MP = 306.0253 + (385.81691806 * Z) + (0.0107306 * (T ^ 2)) + (0.00001236 * (T ^ 3))
        While Int(MP) > 360
            MP = MP - 360
        End While
        'coefficiente da moltiplicare per l'eccentricità terrestre secondo Meus: (1 - 0.002516 * T - 0.0000074 * (T ^ 2))
        F = 21.2964 + (390.67050646 * Z) - (0.0016528 * (T ^ 2)) - (0.00000239 * (T ^ 3))
        ' The last three terms (+0.0028, the Cos M term and the Cos MP term) are the quarter-phase
        ' correction; UltimoQuartoSuccessivo adds the same three with every sign flipped.
        JDNew = 2415020.75933 + 29.53058868 * Z + 0.0001178 * (T ^ 2) - _
                                  0.000000155 * (T ^ 3) + 0.00033 * Sin((166.56 + 132.87 * T - 0.009173 * (K ^ 2)) * PG / 180) + _
                                  (0.1721 - 0.0004 * T) * Sin(M * PG / 180) + _
                                  0.0021 * Sin(2 * M * PG / 180) - _
                                  0.628 * Sin(MP * PG / 180) + _
                                  0.0089 * Sin(2 * MP * PG / 180) - _
                                  0.0004 * Sin(3 * MP * PG / 180) + _
                                  0.0079 * Sin(2 * F * PG / 180) - _
                                  0.0119 * Sin((M + MP) * PG / 180) - _
                                  0.0047 * Sin((M - MP) * PG / 180) + _
                                  0.0003 * Sin((2 * F + M) * PG / 180) - _
                                  0.0004 * Sin((2 * F - M) * PG / 180) - _
                                  0.0006 * Sin((2 * F + MP) * PG / 180) + _
                                  0.0021 * Sin((2 * F - MP) * PG / 180) + _
                                  0.0003 * Sin((M + 2 * MP) * PG / 180) + _
                                  0.0004 * Sin((M - 2 * MP) * PG / 180) - _
                                  0.0003 * Sin((2 * M + MP) * PG / 180) + 0.0028 - 0.0004 * Cos(M * PG / 180) + 0.0003 * Cos(MP * PG / 180)
        Return JDNew
    End Function
    ''' <summary>
    ''' Same steps as PrimoQuartoSuccessivo with a half-lunation offset, so a rounded count of 124
    ''' becomes Z = 124.5; it also returns a boxed Double.
    ''' </summary>
    Public Function LunaPienaSuccessiva()
        Dim Z As Double, JDNew As Double
        Dim T As Double, MP As Double, M As Double
        Dim F As Double
        Dim AnnoNew As Double
        ' K stays 0 here as well, since nothing assigns it.
        Dim K As Double
        'Luna Piena dopo il Novilunio in Anni
        If Month(Now) = 12 And Now.Day > 1 Then
            AnnoNew = Year(Now) + 1 + DatePart("y", Now.AddDays(30), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 365
        Else
            AnnoNew = Year(Now) + DatePart("y", Now.AddDays(30), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 365
        End If
        Z = (Round((AnnoNew - 1900) * 12.3685)) + 0.5
        T = Z / 1236.85
        M = 359.2242 + (29.10535608 * Z) - (0.0000333 * (T ^ 2)) - (0.00000347 * (T ^ 3))
        While Int(M) > 360
            M = M - 360
        End While
        MP = 306.0253 + (385.81691806 * Z) + (0.0107306 * (T ^ 2)) + (0.00001236 * (T ^ 3))
        While Int(MP) > 360
            MP = MP - 360
        End While
        'coefficiente da moltiplicare per l'eccentricità terrestre secondo Meus: (1 - 0.002516 * T - 0.0000074 * (T ^ 2))
        F = 21.2964 + (390.67050646 * Z) - (0.0016528 * (T ^ 2)) - (0.00000239 * (T ^ 3))
        ' Uses its own coefficient set (for example 0.4068 on Sin MP instead of 0.628) and has no
        ' trailing constant or Cos correction, unlike the two quarter functions.
        JDNew = 2415020.75933 + (29.53058868 * Z) + (0.0001178 * (T ^ 2)) - _
                                  (0.000000155 * (T ^ 3)) + _
                                  (0.00033) * Sin((166.56 + 132.87 * T - 0.009173 * (K ^ 2)) * PG / 180) + _
                                  (0.1734 - 0.000393 * T) * Sin(M * PG / 180) + _
                                  0.0021 * Sin(2 * M * PG / 180) - _
                                  0.4068 * Sin(MP * PG / 180) + _
                                  0.0161 * Sin(2 * MP * PG / 180) - _
                                  0.0004 * Sin(3 * MP * PG / 180) + _
                                  0.0104 * Sin(2 * F * PG / 180) - _
                                  0.0051 * Sin((M + MP) * PG / 180) - _
                                  0.0074 * Sin((M - MP) * PG / 180) + _
                                  0.0004 * Sin((2 * F + M) * PG / 180) - _
                                  0.0004 * Sin((2 * F - M) * PG / 180) - _
                                  0.0006 * Sin((2 * F + MP) * PG / 180) + _
                                  0.001 * Sin((2 * F - MP) * PG / 180) + _
                                  0.0005 * Sin((M + 2 * MP) * PG / 180)
        Return JDNew
    End Function
    Public Function UltimoQuartoSuccessivo()
        Dim Z As Double, JDNew As Double
        Dim T As Double, MP As Double, M As Double
        Dim F As Double
        Dim AnnoNew As Double
        Dim K As Double
        'Ultimo Quarto dopo il Novilunio in Anni
        If Month(Now) = 12 And Now.Day > 1 Then
            AnnoNew = Year(Now) + 1 + DatePart("y", Now.AddDays(30), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 365
        Else
            AnnoNew = Year(Now) + DatePart("y", Now.AddDays(30), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 365
        End If
        ' Three-quarter offset: a rounded count of 124 becomes Z = 124.75.
        Z = (Round((AnnoNew - 1900) * 12.3685)) + 0.75
        T = Z / 1236.85
        M = 359.2242 + (29.10535608 * Z) - (0.0000333 * (T ^ 2)) - (0.00000347 * (T ^ 3))
        While Int(M) > 360
            M = M - 360
        End While
        MP = 306.0253 + (385.81691806 * Z) + (0.0107306 * (T ^ 2)) + (0.00001236 * (T ^ 3))
        While Int(MP) > 360
            MP = MP - 360
        End While
        'coefficiente da moltiplicare per l'eccentricità terrestre secondo Meus: (1 - 0.002516 * T - 0.0000074 * (T ^ 2))
        F = 21.2964 + 390.67050646 * Z - 0.0016528 * (T ^ 2) - 0.00000239 * (T ^ 3)
        ' Same series as PrimoQuartoSuccessivo; only the final -0.0028 + 0.0004 Cos M - 0.0003 Cos
        ' MP differs, being the exact negative of that function's correction.
        JDNew = 2415020.75933 + (29.53058868 * Z) + (0.0001178 * (T ^ 2)) - _
                                  (0.000000155 * (T ^ 3)) + _
                                  (0.00033) * Sin((166.56 + 132.87 * T - 0.009173 * (K ^ 2)) * PG / 180) + _
                                  (0.1721 - 0.0004 * T) * Sin(M * PG / 180) + _
                                  0.0021 * Sin(2 * M * PG / 180) - _
                                  0.628 * Sin(MP * PG / 180) + _
                                  0.0089 * Sin(2 * MP * PG / 180) - _
                                  0.0004 * Sin(3 * MP * PG / 180) + _
                                  0.0079 * Sin(2 * F * PG / 180) - _
                                  0.0119 * Sin((M + MP) * PG / 180) - _
                                  0.0047 * Sin((M - MP) * PG / 180) + _
                                  0.0003 * Sin((2 * F + M) * PG / 180) - _
                                  0.0004 * Sin((2 * F - M) * PG / 180) - _
                                  0.0006 * Sin((2 * F + MP) * PG / 180) + _
                                  0.0021 * Sin((2 * F - MP) * PG / 180) + _
                                  0.0003 * Sin((M + 2 * MP) * PG / 180) + _
                                  0.0004 * Sin((M - 2 * MP) * PG / 180) - _
                                  0.0003 * Sin((2 * M + MP) * PG / 180) - _
                                  0.0028 + 0.0004 * Cos(M * PG / 180) - 0.0003 * Cos(MP * PG / 180)
        Return JDNew
    End Function
    ''' <summary>
    ''' Returns an angle in which 180 comes from S = 0; Frazione turns it into a percentage. Every
    ''' call reads Now, so two calls a moment apart can differ.
    ''' </summary>
    Public Function Alfa() As Double
        Dim L As Double
        Dim M0 As Double
        Dim M1 As Double
        Dim C As Double
        Dim omega As Double
        Dim lambda As Double
        Dim D1 As Double
        Dim T As Double
        Dim R As Double
        Dim E As Double
        Dim JG As Double
        Dim ep As Double
        Dim U As Double
        Dim epsilon As Double
        Dim parallasse As Double
        Dim Iaggiunta As Double
        Dim S As Double

        L = 0
        M0 = 0
        M1 = 0
        C = 0
        omega = 0
        lambda = 0
        D1 = 0
        ' The time of day is added as a day fraction: 6 h 30 min 0 s adds 6/24 + 30/1440 = 0.27083
        ' before 2415020 is subtracted and the result divided by 36525.
        T = (JD(Year(Now), Month(Now), Now.Day) + Hour(Now) / 24 + Minute(Now) / 1440 + Second(Now) / 86400 - 2415020) / 36525
        'Calcolo della Longitudine Media del Sole
        L = 279.69668 + 36000.76892 * T + 0.0003025 * (T ^ 2)
        'Calcolo dell'Anomalia Media (Sole)
        M0 = 358.475833 + 35999.04975 * T - 0.00015 * (T ^ 2) - 0.0000033 * (T ^ 3)
        'Calcolo dell'Eccentricità dell'Orbita Terrestre
        E = 0.01675104 - 0.0000418 * T - 0.000000126 * (T ^ 2)
        'Calcolo del Punto Centrale (del Sole)
        C = (1.91946 - 0.004789 * T - 0.000014 * (T ^ 2)) * Sin(M0 * PG / 180) + (0.020094 - 0.0001 * T) * Sin(M0 * 2 * PG / 180) + 0.000293 * Sin(M0 * 3 * PG / 180)
        'Calcolo della Longitudine Vera (Sole)
        lambda = L + C
        ' As with the phase functions, only values whose integer part exceeds 360 are reduced.
        While Int(lambda) > 360
            lambda = lambda - 360
        End While
        '---Calcolo delle Coordinate Eliocentriche della Luna---
        'Calcolo dell'Elongazione della Luna dal Sole
        D1 = 270.434164 + 481267.8831 * T - 0.001133 * (T ^ 2) + 0.0000019 * (T ^ 3)
        'Calcolo dell'Anomalia Media (Sole)
        M0 = 358.475833 + 35999.04975 * T - 0.00015 * (T ^ 2) - 0.0000033 * (T ^ 3)
        'Calcolo della Longitudine del Nodo Ascendente della Luna
        omega = 296.104608 + 477198.8491 * T + 0.009192 * (T ^ 2) + 0.0000144 * (T ^ 3)
        'Calcolo dell'Anomalia Media (Luna)
        M1 = 350.737486 + 445267.1142 * T - 0.001436 * (T ^ 2) + 0.0000019 * (T ^ 3)
        'Calcolo della Latitudine Eclittica della Luna
        JG = 11.250889 + 483202.0251 * T - 0.003211 * (T ^ 2) - 0.0000003 * (T ^ 3)
        'Calcolo della Longitudine della Luna
        ep = 259.183275 - 1934.142 * T + 0.002078 * (T ^ 2) + 0.0000022 * (T ^ 3)
        'Coefficiente Secondario dell'Eccentricità
        R = 1 - 0.002495 * T - 0.00000752 * (T ^ 2)
        '--Calcolo espressione integrale--
        U = D1 + 6.28875 * Sin(omega * PG / 180) + 1.274018 * Sin((2 * M1 - omega) * PG / 180) + 0.658309 * Sin(2 * M1 * PG / 180) + 0.213616 * Sin(2 * omega * PG / 180) - 0.185596 * Sin(M0 * PG / 180) * R - 0.114336 * Sin(2 * JG * PG / 180) + 0.058793 * Sin((2 * M1 - 2 * omega) * PG / 180) + 0.057212 * Sin((2 * M1 - M0 - omega) * PG / 180) * R + 0.05332 * Sin((2 * M1 + omega) * PG / 180) + 0.045874 * Sin((2 * M1 - M0) * PG / 180) * R + 0.041024 * Sin((omega - M0) * PG / 180) * R - 0.034718 * Sin(M1 * PG / 180) - 0.030465 * Sin((M0 + omega) * PG / 180) * R + 0.015326 * Sin((2 * M1 - 2 * JG) * PG / 180) - 0.012528 * Sin((2 * JG + omega) * PG / 180) + 0.010674 * Sin((4 * M1 - omega) * PG / 180) + 0.010034 * Sin(3 * omega * PG / 180) + 0.008548 * Sin((4 * M1 - 2 * omega) * PG / 180) - 0.00791 * Sin((M0 - omega + 2 * M1) * PG / 180) * R - 0.006783 * Sin((2 * M1 + M0) * PG / 180) * R
        ' This test compares U itself rather than Int(U), so U ends at or below 360.
        While U > 360
            U = U - 360
        End While
        ''Seconda Fase
        JG = 5.128189 * Sin(JG * PG / 180) + 0.280606 * Sin((omega + JG) * PG / 180) + 0.277693 * Sin((omega - JG) * PG / 180) + 0.173238 * Sin((2 * M1 - JG) * PG / 180) + 0.055413 * Sin((2 * M1 + JG - omega) * PG / 180) + 0.046272 * Sin((2 * M1 - JG - omega) * PG / 180) + 0.032573 * Sin((2 * M1 + JG) * PG / 180) + 0.017198 * Sin((2 * omega + JG) * PG / 180)
        ''Terza Fase
        parallasse = 0.0004664 * Cos(ep * PG / 180)
        Iaggiunta = 0.0000754 * Cos((ep + 275.05 - 2.3 * T) * PG / 180)
        ' By this point JG holds the sine sum computed just above, not its earlier polynomial
        ' value. epsilon scales that sum by 1 minus the two small cosine terms in ep.
        epsilon = JG * (1 - parallasse - Iaggiunta)
        ''Quarta Fase
        S = 0
        ' Linear search: S grows by 0.0001 until Cos S first drops below Cos(U - lambda) *
        ' Cos(epsilon), so S approximates the smallest angle with that cosine to within one step.
        ' A product near the top of the range ends the loop almost at once, while a smaller
        ' product needs far more steps.
        While Cos(S * PG / 180) >= Cos((U - lambda) * PG / 180) * Cos(epsilon * PG / 180)
            S = S + 0.0001
        End While
        ' S = 0 would return exactly 180; larger S lowers the result by S plus a sine correction
        ' weighted by omega and M0.
        Return 180 - S - 0.1468 * Sin(S * PG / 180) * (1 - 0.0549 * Sin(omega * PG / 180)) / (1 - 0.0167 * Sin(M0 * PG / 180))
    End Function
    Public Function Frazione() As Double
        ' Maps the angle's cosine from -1..1 onto 0..100: cosine 1 gives 100, 0 gives 50 and -1
        ' gives 0.
        Frazione = ((1 + Cos(Alfa() * PG / 180)) * 50)
    End Function
    Private Sub moWebClient_DownloadProgressChanged(ByVal sender As System.Object, ByVal e As DownloadProgressChangedEventArgs) Handles moWebClient.DownloadProgressChanged
        Try
            ' The tray icon stays hidden for the whole download; DownloadFileCompleted shows it
            ' again when the download finishes without a restart.
            ntfTrayIcon.Visible = False
            Try
                mbDownloadInCorso = True
                ' Only argument index 2, ProgressPercentage, appears in the format, so 42 gives
                ' the fixed prefix followed by "42%"; the byte counts and NewLine are passed but
                ' unused.
                Text = "MivaDor.org Time - " & String.Format("{2:N0}%", e.BytesReceived, e.TotalBytesToReceive, e.ProgressPercentage, Environment.NewLine)
            Catch ex2 As Exception
                ' If setting the title fails, the form is re-enabled so the user is not left with
                ' a locked window; the outer Catch swallows anything else.
                Enabled = True
            End Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub moWebClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles moWebClient.DownloadFileCompleted
        Try
            If e.Cancelled Then
                MessageBox.Show("Il download è stato cancellato!", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Cancel and error only show a message; mbDownloadInCorso is cleared on the
                ' success path alone, so after them it keeps the True set by the progress handler.
                If e.Error IsNot Nothing Then
                    MessageBox.Show("Si è verificato un errore: " & e.Error.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    mbDownloadInCorso = False
                    ntfTrayIcon.Visible = False
                    ' The restart branch is chosen by the text of BaseAddress, not by the name of
                    ' the file downloaded.
                    If InStr(moWebClient.BaseAddress, "MivaDor.org Time.exe") > 0 Then
                        MessageBox.Show("Installazione avvenuta con successo! Il programma verrà riavviato.", "MivaDor.org Time", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        ' mbRiavvia is set before Close, so closing code can tell that the form is
                        ' shutting down to restart. Before Close the form is enabled (Mono ignores
                        ' Close on a disabled form) and the icon, which the greeting may have shown
                        ' again meanwhile, hidden (one left in the tray crashes Mono's exit).
                        mbRiavvia = True
                        Enabled = True
                        ntfTrayIcon.Visible = False
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
            ' Runs after cancel, error and any other download, not after Close above.
            ntfTrayIcon.Visible = True
            Enabled = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Expects fixed positions: day at 6 (two characters), month abbreviation at 9, year at 13
    ''' (four) and time at 18 (eight), as in "Ddd, DD Mon YYYY HH:MM:SS".
    ''' </summary>
    Public Function ArpaToDate(ByRef ArpaDateTime As String) As Date
        Dim giorno As Integer
        Dim mese As Integer
        Dim anno As Integer
        Try
            ' Each abbreviation starts at a position 3n-2 in the 36-character string, so (pos + 2)
            ' \ 3 gives n: "Jan" at 1 gives 1, "Feb" at 4 gives 2, "Dec" at 34 gives 12. An
            ' unknown abbreviation gives InStr 0 and month 0, which DateSerial rolls back to
            ' December of the year before.
            mese = (InStr("JanFebMarAprMayJunJulAugSepOctNovDec", Mid(ArpaDateTime, 9, 3)) + 2) \ 3
            giorno = CInt(Mid(ArpaDateTime, 6, 2))
            anno = CInt(Mid(ArpaDateTime, 13, 4))
            ' The DateSerial date and the time text are joined as a string and then converted to
            ' Date implicitly, so that conversion follows the current culture's date format.
            ArpaToDate = DateSerial(anno, mese, giorno) & " " & Mid(ArpaDateTime, 18, 8)
        Catch ex As Exception
            ' Any parse failure returns Nothing, which for Date is the default value.
            ArpaToDate = Nothing
        End Try
    End Function
    ''' <summary>
    ''' piColor is used only as the blue component in the Case Else branch; the three fixed
    ''' backgrounds ignore it.
    ''' </summary>
    Private Sub BackColorSfondoTrasparente(piColor As Integer, Optional parrColoreTesto As Array = Nothing, Optional pbSaggio As Boolean = False)
        Try
            Select Case frmSfondo.IndiceSfondo
                Case 1
                    Me.BackColor = Color.FromArgb(0, 156, 255)
                Case 2
                    Me.BackColor = Color.FromArgb(255, 255, 235)
                Case 3
                    Me.BackColor = Color.FromArgb(221, 221, 231)
                Case Else
                    If pbSaggio Then
                        ' Red and green are copied from the text colour and only blue differs, so
                        ' the background matches the text except in blue.
                        Me.BackColor = Color.FromArgb(lblSaggio.ForeColor.R, lblSaggio.ForeColor.G, piColor)
                    Else
                        ' parrColoreTesto holds the string parts from the caller's Split; they are
                        ' converted implicitly, and a non-numeric or out-of-range part throws into
                        ' the Catch and is logged.
                        Me.BackColor = Color.FromArgb(parrColoreTesto(0), parrColoreTesto(1), piColor)
                    End If
            End Select
        Catch ex As Exception
            ScriviFileLog("BackColorSfondoTrasparente(" & pbSaggio & ")", Err.Number, Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Reads "HH:MM:SS" by position, so "01:02:03" gives 3600 + 120 + 3 = 3723; the characters at 3
    ''' and 6 are never checked.
    ''' </summary>
    Private Function CalcolaSecondi(psDurata As String) As Integer
        Dim liSecondi As Integer
        Try
            liSecondi = CInt(Mid(psDurata, 1, 2)) * 3600
            liSecondi = liSecondi + (CInt(Mid(psDurata, 4, 2)) * 60)
            liSecondi = liSecondi + CInt(Mid(psDurata, 7, 2))
            Return liSecondi
        Catch ex As Exception
            ' A too-short or non-numeric duration is logged and counted as 0 seconds.
            ScriviFileLog("CalcolaSecondi (" & psDurata & ")", Err.Number, Err.Description)
            Return 0
        End Try
    End Function
    Private Sub ShowTitoloPrabhatSamgiita()
        Dim piTransparency As Byte
        Try
            Me.Visible = True
            Dim parrColoreTesto(2) As String
            ' Split replaces the three-slot array with however many dot-separated parts
            ' msColoreTesto has; fewer than three makes the index assignments or the blue test
            ' throw into the Catch.
            parrColoreTesto = Split(msColoreTesto, ".", , vbBinaryCompare)
            If gbFrmSfondoOpen Then
                parrColoreTesto(0) = frmSfondo.lblOrario.ForeColor.R
                parrColoreTesto(1) = frmSfondo.lblOrario.ForeColor.G
                parrColoreTesto(2) = frmSfondo.lblOrario.ForeColor.B
            End If

            lblSaggio.Visible = True
            parrColoreTesto = Split(msColoreTesto, ".", , vbBinaryCompare)
            If gbFrmSfondoOpen Then
                parrColoreTesto(0) = frmSfondo.lblOrario.ForeColor.R
                parrColoreTesto(1) = frmSfondo.lblOrario.ForeColor.G
                parrColoreTesto(2) = frmSfondo.lblOrario.ForeColor.B
            End If
            ' Blue from 10 to 255 becomes blue - 10 (128 gives 118), 1 to 9 becomes 0, and 0
            ' becomes 10, so the value passed always differs from the text's blue. A value outside
            ' 0..255 leaves piTransparency at 0.
            If CInt(parrColoreTesto(2)) <= 255 And CInt(parrColoreTesto(2)) >= 10 Then
                piTransparency = CInt(parrColoreTesto(2)) - 10
            ElseIf CInt(parrColoreTesto(2)) > 0 And CInt(parrColoreTesto(2)) < 10 Then
                piTransparency = 0
            ElseIf CInt(parrColoreTesto(2)) = 0 Then
                piTransparency = CInt(parrColoreTesto(2)) + 10
            End If
            ' The Byte is passed as the Integer piColor and becomes the background's blue
            ' component.
            BackColorSfondoTrasparente(piTransparency, parrColoreTesto)
            ' Pixels painted in exactly BackColor turn transparent, while the text stays visible
            ' because its blue component is different.
            Me.TransparencyKey = Me.BackColor
            Me.WindowState = FormWindowState.Normal
            Me.Height = lblSaggio.Height
            ' The form width is taken from the label before the next lines move the label and set
            ' its width to 0, so this order matters.
            Me.Width = lblSaggio.Width + 20
            lblSaggio.Top = 0
            lblSaggio.Width = 0
            ' Places the window near the bottom of the primary screen's working area, two caption
            ' heights up from its bottom edge, and 10 pixels from the left.
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - (SystemInformation.CaptionHeight * 2)
            Me.Left = 10
            ' Handles pending window messages so the new size, position and colours are applied
            ' before focus goes back to frmSfondo.
            Application.DoEvents()
            If gbFrmSfondoOpen Then frmSfondo.Focus()
        Catch ex As Exception
            ScriviFileLog("ShowTitoloPrabhatSamgiita", Err.Number, Err.Description)
        End Try
    End Sub
End Class
