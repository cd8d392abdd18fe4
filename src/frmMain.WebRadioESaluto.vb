' Starts, stops and watches audio playback in the shared player form from one of three sources
' picked by mbtTipologia: 0 for web radio, 1 for kiirtan, 2 for a local file. It also speaks a
' greeting at startup. Play sets the player URL, enables tmrPlayWebRadio and frmPlayer.tmrState,
' and raises pbPlayWebRadio and frmSfondo.mbPlay; the stop handler clears each of these again. The
' play timer polls the player state, reconnects a stalled web radio or routes to the stop handler,
' and keeps the tray icon and the Play/Stop menu items in step. tmrSaluto calls Saluto on its
' first tick and disables itself on its second, and every handler logs exceptions through
' ScriviFileLog.
Imports System.IO
Imports SpeechLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'WEBRADIO
    'Faccio partire la selezione Web radio, o Kiirtan o File locale
    Public Sub mnuPlayWebRadio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlayWebRadio.Click
        ' Any exception, including a bad flag file or a player error, is logged and the method
        ' returns with playback state unchanged.
        Try

            ' Starts as a two-element array, but the Split below replaces it with however many
            ' pipe-separated fields the file holds.
            Dim lsTemp() As String = New String(1) {}
            Dim lsNomeTemp As String = ""
            Dim lbAbilita As Boolean = False

            ' Only this station checks for an enable file in the startup folder; for any other
            ' name lbAbilita stays False.
            If msNomeWebRadio = "BhAva DevatAti" Then
                If IO.File.Exists(Application.StartupPath & "\" & "bhava_devatati.irt") Then
                    FileOpen(1, Application.StartupPath & "\" & "bhava_devatati.irt", OpenMode.Input)
                    ' Input reads comma-delimited fields one at a time into the same variable, so
                    ' after the loop only the last field of the file remains.
                    Do While Not EOF(1)
                        Input(1, lsNomeTemp)
                    Loop

                    FileClose(1)

                    ' Commas cannot survive Input, which splits on them, so the file stores them
                    ' as "#virg#" and they are restored before splitting on "|".
                    lsNomeTemp = Replace(lsNomeTemp, "#virg#", ",")
                    lsTemp = Split(lsNomeTemp, "|")

                    ' The first pipe field is read as the enable flag; text that CBool cannot
                    ' convert throws and lands in the catch.
                    lbAbilita = CBool(lsTemp(0))
                End If
            End If

            ' Playback may start when a network is available, when the source is a local file, or
            ' when this station is enabled by its file; otherwise only the warning is shown. Or
            ' does not short-circuit, so every operand is evaluated.
            If My.Computer.Network.IsAvailable Or mbtTipologia = 2 Or (msNomeWebRadio = "BhAva DevatAti" And lbAbilita = True) Then
                'Caricamento brano letto dalla Web radio
                If mbtTipologia = 0 Then
                    ' Type 0 assigns the URL returned by CaricaWebRadio for the selected name; the
                    ' tick handler calls it again to reconnect.
                    frmPlayer.wmpPlayer.URL = CaricaWebRadio(msNomeWebRadio)

                    'Caricamento brano letto dai Kiirtan
                ElseIf mbtTipologia = 1 Then
                    frmPlayer.wmpPlayer.URL = CaricaKiirtan(msNomeWebRadio)

                    'Caricamento MP3 da File locale
                ElseIf mbtTipologia = 2 Then
                    ' For type 2 msNomeWebRadio holds a full file path, not a station name.
                    If File.Exists(msNomeWebRadio) Then
                        frmPlayer.wmpPlayer.URL = msNomeWebRadio
                    Else
                        MsgBox("Attenzione! Il file """ & msNomeWebRadio & _
                               """ è stato spostato o cancellato." & _
                               vbCrLf & _
                               "Impossibile riprodurre l'audio!", MsgBoxStyle.Critical, "MivaDor.org Time")
                        ' Leaving here skips the timers and flags below, so the application stays
                        ' in its stopped state.
                        Exit Sub
                    End If
                End If

                mnuPlayWebRadio.Text = "Stop web radio"

                'Mi assicuro che il timer webradio venga messo in funzione 
                '(serve x verificare l'avanzamento del player)
                tmrPlayWebRadio.Enabled = True
                frmSfondo.mbPlay = True
                ' NotifyIcon text is limited to 63 characters, so 62 characters plus the ellipsis
                ' fit; the next even tick shows names shorter than 64 characters in full.
                ntfTrayIcon.Text = Mid(msNomeWebRadio, 1, 62) & "…"
                pbPlayWebRadio = True
                ' Closes the tray context menu once the choice has been acted on.
                mnuTrayIcon.Close()

                ' The player form's state timer runs only while playing; the stop handler disables
                ' it.
                frmPlayer.tmrState.Enabled = True
            Else
                MsgBox("Il computer non è connesso ad una rete!" & _
                       vbCrLf & _
                       "Verificare la connessione internet e riprovare.", _
                       MsgBoxStyle.Exclamation, "MivaDor.org Time")
            End If
        Catch ex As Exception
            ScriviFileLog("mnuRadio_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while playback is active, because the play handler enables this timer and the stop
    ''' handler disables it.
    ''' </summary>
    Private Sub tmrPlayWebRadio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPlayWebRadio.Tick
        Try

            ' Static keeps the value between ticks and it starts False, so the first tick shows
            ' the player icon. The flag then alternates, so the icon blinks and the state checks
            ' run on every other tick.
            Static lbOneTime As Boolean

            If lbOneTime Then
                ' For web radio, any state other than playing, buffering or transitioning,
                ' including stopped, reassigns the URL to reconnect, so a web radio is never
                ' stopped from here. Other sources reach the stop handler only when the player
                ' reports stopped.
                If (frmPlayer.wmpPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying And _
                    frmPlayer.wmpPlayer.playState <> WMPLib.WMPPlayState.wmppsBuffering And _
                    frmPlayer.wmpPlayer.playState <> WMPLib.WMPPlayState.wmppsTransitioning) And _
                    mbtTipologia = 0 Then

                    'Problema WebRadio non fa il reconnect - Soluzione se la radio é in stop,
                    'non solo rifaccio partire ma riconnetto
                    frmPlayer.wmpPlayer.URL = CaricaWebRadio(msNomeWebRadio)

                ElseIf frmPlayer.wmpPlayer.playState = WMPLib.WMPPlayState.wmppsStopped Then
                    ' The stop handler disables this timer, so no further ticks follow.
                    mnuStopWebRadio_Click(sender, e)

                End If

                ' Example: a 70-character name becomes 62 characters plus the ellipsis, while a
                ' 63-character name is shown whole because it fits the limit.
                If Len(msNomeWebRadio) >= 64 Then
                    ntfTrayIcon.Text = Mid(msNomeWebRadio, 1, 62) & "…"
                Else
                    ntfTrayIcon.Text = msNomeWebRadio
                End If

                'Sottofondo Webradio
                If (Now >= DateSerial(Now.Year, 12, 8) Or Now < DateSerial(Now.Year, 1, 7)) Then
                    ntfTrayIcon.Icon = frmChristmas.Icon
                Else
                    ntfTrayIcon.Icon = Me.Icon
                End If

                ' These checks run in order and each overrides the previous one, so when several
                ' flags are set the Amavasya icon wins.
                If mbCambiaIcoDomaniLuna Then ntfTrayIcon.Icon = frmDomaniLuna.Icon

                If mbCambiaIcoEkadashi1 Then ntfTrayIcon.Icon = frmEkadashi1.Icon

                If mbCambiaIcoEkadashi2 Then ntfTrayIcon.Icon = frmEkadashi2.Icon

                If mbCambiaIcoPurnima Then ntfTrayIcon.Icon = frmPurnima.Icon

                If mbCambiaIcoAmavasya Then ntfTrayIcon.Icon = frmAmavasya.Icon

            Else
                ' The odd ticks show the player icon, which makes the tray icon alternate during
                ' playback.
                ntfTrayIcon.Icon = frmPlayer.Icon
            End If

            'visualizza il popup più adatto(Start o Stop) nella tray bar
            If frmPlayer.wmpPlayer.playState = WMPLib.WMPPlayState.wmppsStopped Or _
                frmPlayer.wmpPlayer.playState = WMPLib.WMPPlayState.wmppsReady Then
                mnuPlayWebRadio.Visible = True
                mnuStopWebRadio.Visible = False
            Else
                mnuPlayWebRadio.Visible = False
                mnuStopWebRadio.Visible = True
            End If

            ' Flips the flag so the next tick takes the other branch.
            lbOneTime = Not lbOneTime
        Catch ex As Exception
            ScriviFileLog("tmrPlayWebRadio_Tick", Err.Number, Err.Description)
        End Try
    End Sub

    Public Sub mnuStopWebRadio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStopWebRadio.Click
        Try

            ' Only when the main form is showing with this station is the form hidden and its
            ' timer and label turned off; other stations leave the form as it is.
            If Me.Visible And msNomeWebRadio = "Dharma Cakra" Then
                tmrPrabhatSamgiita.Enabled = False
                Me.Visible = False
                lblSaggio.Visible = False
                tmrPrabhatSamgiita.Enabled = False
            End If

            ' Stopping the state timer before clearing the URL keeps it from seeing the player
            ' change state.
            frmPlayer.tmrState.Enabled = False
            'Interrompo il player
            frmPlayer.wmpPlayer.URL = ""

            mnuPlayWebRadio.Text = "Play web radio"
            ' Ends the monitoring ticks, so the reconnect logic cannot restart the stream after a
            ' manual stop.
            tmrPlayWebRadio.Enabled = False
            frmSfondo.mbPlay = False

            'Sottofondo Webradio
            If (Now >= DateSerial(Now.Year, 12, 8) Or Now < DateSerial(Now.Year, 1, 7)) Then
                ntfTrayIcon.Icon = frmChristmas.Icon
            Else
                ntfTrayIcon.Icon = Me.Icon
            End If

            If mbCambiaIcoDomaniLuna Then ntfTrayIcon.Icon = frmDomaniLuna.Icon

            If mbCambiaIcoEkadashi1 Then ntfTrayIcon.Icon = frmEkadashi1.Icon

            If mbCambiaIcoEkadashi2 Then ntfTrayIcon.Icon = frmEkadashi2.Icon

            If mbCambiaIcoPurnima Then ntfTrayIcon.Icon = frmPurnima.Icon

            If mbCambiaIcoAmavasya Then ntfTrayIcon.Icon = frmAmavasya.Icon

            mnuPlayWebRadio.Visible = True
            mnuStopWebRadio.Visible = False

            'Riassegna il titolo del form principale alla taskbar
            Dim lsTemp As String = ""
            ' The "Auguri - " prefix is added over the same 8 December to 6 January range used for
            ' the icon.
            If (Now >= DateSerial(Now.Year, 12, 8) Or Now < DateSerial(Now.Year, 1, 7)) Then lsTemp = "Auguri - "

            msTrayIconText = lsTemp & "MivaDor.org Time"
            ntfTrayIcon.Text = msTrayIconText

            ' Cleared last, after the icon, menu and tray text are restored.
            pbPlayWebRadio = False

            mnuTrayIcon.Close()

        Catch ex As Exception
            ScriviFileLog("mnuStopWebRadio_Click", Err.Number, Err.Description)
        End Try
    End Sub

    'SALUTO
    Private Sub tmrSaluto_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSaluto.Tick
        Try
            ' Static, starting at 1: tick 1 greets, and tick 2 resets to 0 and disables the timer.
            ' The increment then brings it back to 1, so enabling the timer again repeats the
            ' sequence.
            Static lnPos As Byte = 1
            ' Called with these arguments on every tick, before the greeting step.
            DataDigiuno(False, True)
            If lnPos = 1 Then
                Saluto()
            ElseIf lnPos = 2 Then
                lnPos = 0
                tmrSaluto.Enabled = False
            End If
            lnPos += 1
        Catch ex As Exception
            ScriviFileLog("tmrSaluto_Tick", Err.Number, Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' With pbNoTrayIcon True the tray icon's visibility is left alone; the default hides it while
    ''' speaking and shows it again afterwards.
    ''' </summary>
    Private Sub Saluto(Optional ByVal pbNoTrayIcon As Boolean = False)

        ' SAPI voice object; Speak below is called without flags, so it returns only after the
        ' sentence has been spoken.
        Dim Voice As New SpVoice
        Dim iVol As Integer

        Try
            'Carica voce
            Voice.Voice = Voice.GetVoices("", "").Item(miIndexSpeech)

            ' With mbSaluto off nothing is spoken and the tray icon is not touched.
            If mbSaluto Then

                If Not pbNoTrayIcon Then ntfTrayIcon.Visible = False

                'mi salvo il valore attuale del volume
                iVol = frmPlayer.wmpPlayer.settings.volume

                ' New Year's Day and Christmas Day are checked first and replace whatever greeting
                ' type is configured.
                If Now.Day = 1 And Now.Month = 1 Then
                    frmPlayer.wmpPlayer.settings.volume = 30
                    Voice.Speak("Auguri di buon'anno, " & msIlTuoNome)
                    frmPlayer.wmpPlayer.settings.volume = iVol

                ElseIf Now.Day = 25 And Now.Month = 12 Then
                    frmPlayer.wmpPlayer.settings.volume = 30
                    Voice.Speak("Auguri di buon natale, " & msIlTuoNome)
                    frmPlayer.wmpPlayer.settings.volume = iVol

                ElseIf msTipoSaluto = "n" Or msTipoSaluto = "" Then
                    frmPlayer.wmpPlayer.settings.volume = 30
                    Voice.Speak("Nàmaskár, " & msIlTuoNome)
                    frmPlayer.wmpPlayer.settings.volume = iVol

                ElseIf msTipoSaluto = "g" Then
                    ' Now.Hour is 0 to 23, so the 24 in the last case never matches; each hour
                    ' from 0 to 23 falls in exactly one case.
                    Select Case Now.Hour
                        Case 5, 6, 7, 8, 9, 10
                            frmPlayer.wmpPlayer.settings.volume = 30
                            Voice.Speak("O há gliò, " & _
                                        IIf(Trim(msIlTuoNome) <> "", msIlTuoNome & " san", msIlTuoNome))
                            frmPlayer.wmpPlayer.settings.volume = iVol
                        Case 11, 12, 13, 14, 15, 16, 17
                            frmPlayer.wmpPlayer.settings.volume = 30
                            Voice.Speak("Konnici wà, " & _
                                        IIf(Trim(msIlTuoNome) <> "", msIlTuoNome & " san", msIlTuoNome))
                            frmPlayer.wmpPlayer.settings.volume = iVol
                        Case 18, 19, 20, 21, 22, 23
                            frmPlayer.wmpPlayer.settings.volume = 30
                            Voice.Speak("Konban wà, " & _
                                        IIf(Trim(msIlTuoNome) <> "", msIlTuoNome & " san", msIlTuoNome))
                            frmPlayer.wmpPlayer.settings.volume = iVol
                        Case 0, 1, 2, 3, 4, 24
                            frmPlayer.wmpPlayer.settings.volume = 30
                            Voice.Speak("Oyasuminasài, " & _
                                        IIf(Trim(msIlTuoNome) <> "", msIlTuoNome & " san", msIlTuoNome))
                            frmPlayer.wmpPlayer.settings.volume = iVol
                    End Select

                ElseIf msTipoSaluto = "f" Then
                    ' Italian greetings by hour: 5 to 13 morning, 14 to 17 afternoon, 18 to 23
                    ' evening, 0 to 4 night.
                    Select Case Now.Hour
                        Case 5, 6, 7, 8, 9, 10, 11, 12, 13
                            frmPlayer.wmpPlayer.settings.volume = 30
                            Voice.Speak("Buongiorno, " & msIlTuoNome)
                            frmPlayer.wmpPlayer.settings.volume = iVol
                        Case 14, 15, 16, 17
                            frmPlayer.wmpPlayer.settings.volume = 30
                            Voice.Speak("Buon pomeriggio, " & msIlTuoNome)
                            frmPlayer.wmpPlayer.settings.volume = iVol
                        Case 18, 19, 20, 21, 22, 23
                            frmPlayer.wmpPlayer.settings.volume = 30
                            Voice.Speak("Buonasera, " & msIlTuoNome)
                            frmPlayer.wmpPlayer.settings.volume = iVol
                        Case 0, 1, 2, 3, 4, 24
                            frmPlayer.wmpPlayer.settings.volume = 30
                            Voice.Speak("Buona notte, " & msIlTuoNome)
                            frmPlayer.wmpPlayer.settings.volume = iVol
                    End Select
                End If

                'Mi assicuro che la tray sia attiva
                If Not pbNoTrayIcon Then ntfTrayIcon.Visible = True
            End If
        Catch ex As Exception
            ScriviFileLog("Saluto", Err.Number, Err.Description)
        End Try
    End Sub
    Private Sub mnuStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStop.Click
        'Interrompo webradio
        Try
            ' Delegates so the tray Stop item behaves exactly like the main Stop item.
            mnuStopWebRadio_Click(sender, e)
        Catch ex As Exception
            ScriviFileLog("mnuStop_Click", Err.Number, Err.Description)
        End Try
    End Sub
    Private Sub mnuPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlay.Click
        'Faccio partire la selezione Web radio, o Kiirtan o File locale
        Try
            ' Delegates to the main play handler, so the source selection and network check apply
            ' here too.
            mnuPlayWebRadio_Click(sender, e)
        Catch ex As Exception
            ScriviFileLog("mnuPlay_Click", Err.Number, Err.Description)
        End Try
    End Sub
    Private Sub mnuSegnalaWebRadio1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSegnalaWebRadio1.Click
        Try
            ' Both report menu items end up here.
            InviaEmail()
        Catch ex As Exception
            ScriviFileLog("mnuSegnalaWebRadio1", Err.Number, Err.Description)
        End Try
    End Sub
    Private Sub mnuSegnalaWebRadio2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSegnalaWebRadio2.Click
        Try
            ' Delegates to the first report item so both share one sending path.
            mnuSegnalaWebRadio1_Click(sender, e)
        Catch ex As Exception
            ScriviFileLog("mnuSegnalaWebRadio2_Click", Err.Number, Err.Description)
        End Try
    End Sub
    Private Sub mnuTester_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTester.Click
        Try
            ' Shown modally, so this handler waits until the dialog is closed.
            frmTester.ShowDialog()
        Catch ex As Exception
            ScriviFileLog("mnuTester_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub mnuAssociazioneMivaDorDellAtman_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAssociazioneMivaDorDellAtman.Click
        Try
            ' Stops the slideshow timer before switching to background index 1.
            frmSfondo.tmrSlideShow.Enabled = False
            frmSfondo.IndiceSfondo = 1
            frmSfondo.Show()
            If gbFrmSfondoOpen Then
                ' If the background form is already open, Show does not raise Load again, so Load
                ' is called directly to apply the new index.
                frmSfondo.frmSfondo_Load(sender, e)
                ' The title is shown again only while the main form is visible.
                If Me.Visible Then ShowTitoloPrabhatSamgiita()
            End If
        Catch ex As Exception
            ScriviFileLog("mnuAssociazioneMivaDorDellAtman_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub mnuSlideShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSlideShow.Click
        Try
            ' Index 0 leaves the slideshow timer as it is, unlike the other two background
            ' choices.
            frmSfondo.IndiceSfondo = 0
            frmSfondo.Show()
            If gbFrmSfondoOpen Then
                frmSfondo.frmSfondo_Load(sender, e)
                If Me.Visible Then ShowTitoloPrabhatSamgiita()
            End If
        Catch ex As Exception
            ScriviFileLog("mnuSlideShow_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub mnuOrario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOrario.Click
        Try
            frmSfondo.tmrSlideShow.Enabled = False
            ' Index -1, with the slideshow timer stopped, is the third background mode, reloaded
            ' the same way as the others.
            frmSfondo.IndiceSfondo = -1
            frmSfondo.Show()
            If gbFrmSfondoOpen Then
                frmSfondo.frmSfondo_Load(sender, e)
                If Me.Visible Then ShowTitoloPrabhatSamgiita()
            End If
        Catch ex As Exception
            ScriviFileLog("mnuOrario_Click", Err.Number, Err.Description)
        End Try
    End Sub
End Class
