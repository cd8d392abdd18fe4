' Works out the next fasting day from moon phase dates and reports it through the menu image, a
' popup picture, speech and the tray icon and tooltip; it also checks whether another copy of the
' program is running. DataDigiuno clears the shared icon flags, picks the earliest candidate date
' allowed by mbEkadashi and mbPurnimaAmavasya, and records its kind. For today, tomorrow or an
' explicit request it sizes, places and speaks the popup at a lowered player volume; otherwise it
' only refreshes the tray icon. The icon flags set during the pick decide the final tray icon.
Imports System.Runtime.InteropServices
Imports System.IO.File
Imports System.IO.Path
Imports System.IO.Directory
Imports System.Reflection.Assembly
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pbProssimoDigiuno makes a fast two or more days away still get a message and popup;
    ''' pbSilente keeps the form from being shown and skips speech, though sizing and the tray icon
    ''' still happen for today or tomorrow.
    ''' </summary>
    Public Sub DataDigiuno(Optional pbProssimoDigiuno As Boolean = False, Optional pbSilente As Boolean = False)
        Try
            ' The baseline below follows a new moon, so it starts as 1; a candidate that replaces
            ' the baseline sets its own.
            Dim lbtEkadashi As Byte = 1

            ' A Byte holds 0 to 255, so a day count outside that range throws on assignment and
            ' lands in the Catch.
            Dim lRemainingDays As Byte
            Dim lbPurnima As Boolean
            Dim lbAmavasya As Boolean
            Dim ldProssimoDigiuno As Date
            Dim strAppoggio As String

            ' These flags are shared with the tray icon choice at the end, so they are cleared
            ' first and only the current pick can set them.
            mbCambiaIcoDomaniLuna = False
            mbCambiaIcoEkadashi1 = False
            mbCambiaIcoEkadashi2 = False
            mbCambiaIcoPurnima = False
            mbCambiaIcoAmavasya = False
            ' The default tooltip stays unless a fast falls today or tomorrow.
            msTrayIconText = "MivaDor.org Time"
            ntfTrayIcon.Text = msTrayIconText

            'ADDS 11 DAYS BECAUSE THE CONDITION IS TO FAST FROM THE 11TH AFTER THE PHASE UNTIL THE 1ST CHANDRAMAS.
            ldProssimoDigiuno = CDate(NDay(LunaNuovaSuccessiva())).AddDays(11)

            ' Each of the six phase dates plus 11 days replaces the pick when it is earlier and
            ' strictly after today, so the earliest future one wins. Example: today the 10th, next
            ' new moon the 20th gives a baseline of the 31st; a previous full moon on the 1st
            ' gives the 12th, which wins and sets kind 2.
            If mbEkadashi Then

                If CDate(NDay(LunaPienaSuccessiva())).AddDays(11) < ldProssimoDigiuno And CDate(NDay(LunaPienaSuccessiva())).AddDays(11) > Now.Date Then
                    ldProssimoDigiuno = CDate(NDay(LunaPienaSuccessiva())).AddDays(11)
                    lbtEkadashi = 2
                End If
                If CDate(NDay(LunaNuovaSuccessiva())).AddDays(11) < ldProssimoDigiuno And CDate(NDay(LunaNuovaSuccessiva())).AddDays(11) > Now.Date Then
                    ldProssimoDigiuno = CDate(NDay(LunaNuovaSuccessiva())).AddDays(11)
                    lbtEkadashi = 1
                End If
                If CDate(NDay(LunaPiena())).AddDays(11) < ldProssimoDigiuno And CDate(NDay(LunaPiena())).AddDays(11) > Now.Date Then
                    ldProssimoDigiuno = CDate(NDay(LunaPiena())).AddDays(11)
                    lbtEkadashi = 2
                End If
                If CDate(NDay(LunaNuova())).AddDays(11) < ldProssimoDigiuno And CDate(NDay(LunaNuova())).AddDays(11) > Now.Date Then
                    ldProssimoDigiuno = CDate(NDay(LunaNuova())).AddDays(11)
                    lbtEkadashi = 1
                End If
                If CDate(NDay(LunaPienaPrecedente())).AddDays(11) < ldProssimoDigiuno And CDate(NDay(LunaPienaPrecedente())).AddDays(11) > Now.Date Then
                    ldProssimoDigiuno = CDate(NDay(LunaPienaPrecedente())).AddDays(11)
                    lbtEkadashi = 2
                End If
                If CDate(NDay(LunaNuovaPrecedente())).AddDays(11) < ldProssimoDigiuno And CDate(NDay(LunaNuovaPrecedente())).AddDays(11) > Now.Date Then
                    ldProssimoDigiuno = CDate(NDay(LunaNuovaPrecedente())).AddDays(11)
                    lbtEkadashi = 1
                End If

            End If

            If mbPurnimaAmavasya Then

                ' As above, each phase that beats the current pick and is not before today takes
                ' its place, so the earliest one is kept. Here ">=" lets today count.
                If CDate(NDay(LunaPiena())) < ldProssimoDigiuno And CDate(NDay(LunaPiena())) >= Now.Date Then
                    lbPurnima = True
                    ldProssimoDigiuno = CDate(NDay(LunaPiena()))
                End If
                If CDate(NDay(LunaNuova())) < ldProssimoDigiuno And CDate(NDay(LunaNuova())) >= Now.Date Then
                    ' Each winner clears the other flag, so at most one of lbPurnima and
                    ' lbAmavasya is true. Example: with today the 10th and an ekadashi pick of the
                    ' 12th, a full moon on the 11th takes over.
                    lbPurnima = False
                    lbAmavasya = True
                    ldProssimoDigiuno = CDate(NDay(LunaNuova()))
                End If
                If CDate(NDay(LunaPienaPrecedente())) < ldProssimoDigiuno And CDate(NDay(LunaPienaPrecedente())) >= Now.Date Then
                    lbPurnima = True
                    lbAmavasya = False
                    ldProssimoDigiuno = CDate(NDay(LunaPienaPrecedente()))
                End If
                If CDate(NDay(LunaNuovaPrecedente())) < ldProssimoDigiuno And CDate(NDay(LunaNuovaPrecedente())) >= Now.Date Then
                    lbPurnima = False
                    lbAmavasya = True
                    ldProssimoDigiuno = CDate(NDay(LunaNuovaPrecedente()))
                End If

            End If

            ' The ekadashi image is set first and a full or new moon win overrides it, since those
            ' flags are only set when such a phase beat the ekadashi date.
            If mbEkadashi Then
                If lbtEkadashi = 1 Then
                    mnuProssimoDigiuno.Image = pct16x16Ekadashi1.Image
                End If
                If lbtEkadashi = 2 Then
                    mnuProssimoDigiuno.Image = pct16x16Ekadashi2.Image
                End If
            End If

            If mbPurnimaAmavasya Then
                If lbPurnima Then

                    mnuProssimoDigiuno.Image = pct16x16Purnima.Image
                End If
                If lbAmavasya Then

                    mnuProssimoDigiuno.Image = pct16x16Amavasya.Image
                End If
            End If

            If mbEkadashi = False And mbPurnimaAmavasya = False Then
                mnuProssimoDigiuno.Image = Nothing
            End If

            ' Both dates are taken at midnight, so this counts calendar days.
            lRemainingDays = DateDiff(DateInterval.Day, Now.Date, ldProssimoDigiuno.Date)
            If lRemainingDays = 0 Then
                ' Midnight is stored as 24, so the stored hour is never 0.
                mbtMemShowHour = Now.Hour
                If mbtMemShowHour = 0 Then mbtMemShowHour = 24
                ' Today sets exactly one flag matching the kind, which later picks the tray icon.
                If lbPurnima Then
                    mbCambiaIcoPurnima = True
                    strAppoggio = "Oggi è, pùrnima, e si consiglia di digiunare"
                    pctFaseLunare.Image = pctLunaPiena.Image
                ElseIf lbAmavasya Then
                    mbCambiaIcoAmavasya = True
                    strAppoggio = "Oggi è, amávàsia, e si consiglia di digiunare"
                    pctFaseLunare.Image = pctLunaNuova.Image
                Else
                    strAppoggio = "Oggi è, ecadasci, e si consiglia di digiunare"
                    If lbtEkadashi = 1 Then
                        mbCambiaIcoEkadashi1 = True
                        pctFaseLunare.Image = pctEkadashi1.Image
                    Else
                        mbCambiaIcoEkadashi2 = True
                        pctFaseLunare.Image = pctEkadashi2.Image
                    End If
                End If

            ElseIf lRemainingDays = 1 Then
                ' Tomorrow sets only this flag whatever the kind; the popup picture still shows
                ' the kind.
                mbCambiaIcoDomaniLuna = True
                mbtMemShowHour = Now.Hour
                If mbtMemShowHour = 0 Then mbtMemShowHour = 24
                If lbPurnima Then
                    strAppoggio = "Domani è, pùrnima, e si consiglia di digiunare"
                    pctFaseLunare.Image = pctLunaPiena.Image
                ElseIf lbAmavasya Then
                    strAppoggio = "Domani è, amávàsia, e si consiglia di digiunare"
                    pctFaseLunare.Image = pctLunaNuova.Image
                Else
                    strAppoggio = "Domani è, ecadasci, e si consiglia di digiunare"
                    If lbtEkadashi = 1 Then
                        pctFaseLunare.Image = pctEkadashi1.Image
                    Else
                        pctFaseLunare.Image = pctEkadashi2.Image
                    End If
                End If
            Else
                If pbProssimoDigiuno Then
                    If lbPurnima Then
                        pctFaseLunare.Image = pctLunaPiena.Image
                    ElseIf lbAmavasya Then
                        pctFaseLunare.Image = pctLunaNuova.Image
                    Else
                        If lbtEkadashi = 1 Then
                            pctFaseLunare.Image = pctEkadashi1.Image
                        Else
                            pctFaseLunare.Image = pctEkadashi2.Image
                        End If
                    End If
                    ' Weekday and month names come from the current culture.
                    strAppoggio = "Mancano " & lRemainingDays & " giorni al prossimo digiuno: " & ldProssimoDigiuno.Date.ToString("dddd") & " " & ldProssimoDigiuno.Date.Day & " " & ldProssimoDigiuno.Date.ToString("MMMM") & " " & ldProssimoDigiuno.Date.Year
                Else
                    ' From 8 December to the end of 6 January.
                    If Now >= DateSerial(Now.Year, 12, 8) Or Now < DateSerial(Now.Year, 1, 7) Then
                        ' With no popup requested for a distant fast, only the tray icon is
                        ' refreshed and the method returns without speech.
                        ntfTrayIcon.Icon = frmChristmas.Icon
                    Else
                        ntfTrayIcon.Icon = Me.Icon
                    End If
                    If mbCambiaIcoDomaniLuna Then ntfTrayIcon.Icon = frmDomaniLuna.Icon
                    If mbCambiaIcoEkadashi1 Then ntfTrayIcon.Icon = frmEkadashi1.Icon
                    If mbCambiaIcoEkadashi2 Then ntfTrayIcon.Icon = frmEkadashi2.Icon
                    If mbCambiaIcoPurnima Then ntfTrayIcon.Icon = frmPurnima.Icon
                    If mbCambiaIcoAmavasya Then ntfTrayIcon.Icon = frmAmavasya.Icon
                    Return
                End If
            End If

            ' If creating the voice fails, the Catch logs it and nothing is shown.
            Dim lcVoice As New SpeechLib.SpVoice
            ' GetVoices with empty attribute strings lists the installed voices; the one at
            ' position miIndexSpeech is used.
            lcVoice.Voice = lcVoice.GetVoices("", "").Item(miIndexSpeech)

            pctFaseLunare.Top = 0
            pctFaseLunare.Left = 0
            pctFaseLunare.Visible = True
            ' The tray icon is hidden while the popup is up and shown again after speech.
            ntfTrayIcon.Visible = False

            If Not pbSilente Then
                If My.Forms.frmAvviso.FormAperta = False And mbNascondiFaseLunare = False Then Me.Visible = True
                ' Using the background grey as the transparency key makes those pixels
                ' see-through, leaving only the picture's shape.
                Me.BackColor = Color.FromArgb(200, 200, 200)
                Me.TransparencyKey = Me.BackColor
                Me.WindowState = FormWindowState.Normal
                Me.Top = Screen.PrimaryScreen.WorkingArea.Width
            End If
            ' The form takes the picture's size and sits 10 pixels from the bottom-right of the
            ' primary working area. Example: a 1920x1040 area and a 200x200 picture give Top 830
            ' and Left 1710.
            Me.Height = pctFaseLunare.Height
            Me.Width = pctFaseLunare.Width
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 10
            Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 10
            ' Lets the form paint before Speak, which by default blocks until the text is spoken.
            Application.DoEvents()

            If Not pbSilente Then
                ' Player volume drops to 30 during speech; Finally restores it even if Speak
                ' throws.
                Dim liLastVolume As Integer = frmPlayer.wmpPlayer.settings.volume
                frmPlayer.wmpPlayer.settings.volume = 30
                Try
                    lcVoice.Speak(strAppoggio)
                Finally
                    frmPlayer.wmpPlayer.settings.volume = liLastVolume
                End Try
            End If

            ' Seasonal icon first, then the one flag set above overrides it, since the pick sets
            ' at most one.
            If Now >= DateSerial(Now.Year, 12, 8) Or Now < DateSerial(Now.Year, 1, 7) Then
                ntfTrayIcon.Icon = frmChristmas.Icon
            Else
                ntfTrayIcon.Icon = Me.Icon
            End If
            If mbCambiaIcoDomaniLuna Then ntfTrayIcon.Icon = frmDomaniLuna.Icon
            If mbCambiaIcoEkadashi1 Then ntfTrayIcon.Icon = frmEkadashi1.Icon
            If mbCambiaIcoEkadashi2 Then ntfTrayIcon.Icon = frmEkadashi2.Icon
            If mbCambiaIcoPurnima Then ntfTrayIcon.Icon = frmPurnima.Icon
            If mbCambiaIcoAmavasya Then ntfTrayIcon.Icon = frmAmavasya.Icon

            If mbCambiaIcoDomaniLuna = True Or mbCambiaIcoEkadashi1 = True Or mbCambiaIcoEkadashi2 = True Or mbCambiaIcoPurnima = True Or mbCambiaIcoAmavasya = True Then
                ' Example: "Oggi è, pùrnima, e si consiglia di digiunare" becomes "Oggi è
                ' pùrnima..." without commas and with "ù" as "u", giving "Oggi è purnima e si
                ' consiglia di digiunare".
                msTrayIconText = Microsoft.VisualBasic.Strings.Replace(strAppoggio, "ecadasci", "ekadashi")
                msTrayIconText = Microsoft.VisualBasic.Strings.Replace(msTrayIconText, "ù", "u")
                msTrayIconText = Microsoft.VisualBasic.Strings.Replace(msTrayIconText, ",", "")
                ntfTrayIcon.Text = msTrayIconText
            End If
            ntfTrayIcon.Visible = True

            ' The popup is hidden once speech ends, so it stays on screen only for the spoken
            ' message.
            Me.Visible = False
            pctFaseLunare.Visible = False

        Catch ex As Exception
            ' The icon and the popup go back as at the end above.
            ntfTrayIcon.Visible = True
            Me.Visible = False
            ' The log entry carries the argument values, such as "DataDigiuno(True, False)".
            ScriviFileLog("DataDigiuno(" & pbProssimoDigiuno & ", " & pbSilente & ")", Err.Number, Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Counts processes sharing this process's name; the list includes this one, so an upper bound
    ''' above 0 means at least two. Example: two matches give UBound 1 and True, one match gives 0
    ''' and False. Any error returns False and is logged.
    ''' </summary>
    Public Function PrevInstance() As Boolean
        Try
            If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
                PrevInstance = True
            Else
                PrevInstance = False
            End If
        Catch ex As Exception
            PrevInstance = False
            ScriviFileLog("PrevInstance", Err.Number, Err.Description)
        End Try
    End Function
End Class
