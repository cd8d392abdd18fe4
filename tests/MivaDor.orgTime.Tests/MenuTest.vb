''' <summary>
''' The tray menu's items, clicked as a user would.
''' </summary>
Public Class MenuTest

    <Fact>
    Public Sub InformazioniSiApreComeDialogo()
        Esegui(Sub()
                   frmMain.Show()
                   Dim lbModale As Boolean
                   QuandoAperto(Of frmInformazioni)(Sub(f)
                                                        lbModale = f.Modal
                                                        f.Close()
                                                    End Sub)
                   frmMain.mnuInformazioni.PerformClick()
                   Assert.True(lbModale)
               End Sub)
    End Sub

    ''' <summary>
    ''' Prossimo digiuno says how far the next fast is (today, on the test date) and shows its moon.
    ''' </summary>
    <Fact>
    Public Sub ProssimoDigiunoLoDice()
        Dim lsUscita As String = Esegui(Sub()
                                            frmMain.Show()
                                            frmMain.mnuProssimoDigiuno.PerformClick()
                                            Assert.Same(frmMain.pctEkadashi2.Image, frmMain.pctFaseLunare.Image)
                                        End Sub)
        Assert.Contains("Voce: Oggi è, ecadasci, e si consiglia di digiunare", lsUscita)
    End Sub

    ''' <summary>
    ''' With only the full and new moon fasts on, Prossimo digiuno tells the nearest: on the test
    ''' date the new moon, before the full moon.
    ''' </summary>
    <Fact>
    Public Sub ProssimoDigiunoSenzaEkadashiDiceLaLunaPiùVicina()
        Dim lsUscita As String = Esegui(Sub()
                                            IO.File.WriteAllText(Percorso("Impostazioni.irt"), "0|0.110.180|False|MyRadio - New Age|False|False|n||False|True|0||255.255.255|False")
                                            frmMain.Show()
                                            frmMain.mnuProssimoDigiuno.PerformClick()
                                            Assert.Same(frmMain.pctLunaNuova.Image, frmMain.pctFaseLunare.Image)
                                        End Sub)
        Assert.Contains("Voce: Mancano 4 giorni al prossimo digiuno: mercoledì 9 dicembre 2026", lsUscita)
    End Sub

    ''' <summary>
    ''' When the notice cannot be spoken, the moon's popup goes away and the tray icon comes back.
    ''' </summary>
    <Fact>
    Public Sub ProssimoDigiunoSenzaVoceRimetteLIcona()
        Esegui(Sub()
                   frmMain.Show()
                   Dim loConsole As IO.TextWriter = Console.Out
                   Console.SetOut(New VoceGuasta)
                   Try
                       frmMain.mnuProssimoDigiuno.PerformClick()
                   Finally
                       Console.SetOut(loConsole)
                   End Try
                   Assert.True(frmMain.ntfTrayIcon.Visible)
                   Assert.False(frmMain.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Standard output that fails, as speech does with no audio device.
    ''' </summary>
    Private Class VoceGuasta
        Inherits IO.StringWriter

        Public Overrides Sub WriteLine(ByVal value As String)
            Throw New IO.IOException("Nessun dispositivo audio")
        End Sub
    End Class

    ''' <summary>
    ''' Pausa stops the hourly announcements and Avvia starts them again; Setup.irt keeps the
    ''' choice for the next start.
    ''' </summary>
    <Fact>
    Public Sub PausaEAvviaValgonoAncheAlRiavvio()
        Esegui(Sub()
                   frmMain.Show()
                   frmMain.mnuFerma.PerformClick()
                   Assert.False(frmMain.tmrAllarme.Enabled)
                   Assert.True(frmMain.mnuAvvia.Available)
                   Assert.False(frmMain.mnuFerma.Available)

                   frmMain.Dispose()
                   frmMain.Show()
                   Assert.False(frmMain.tmrAllarme.Enabled)
                   Assert.True(frmMain.mnuAvvia.Available)

                   frmMain.mnuAvvia.PerformClick()
                   Assert.True(frmMain.tmrAllarme.Enabled)
                   frmMain.Dispose()
                   frmMain.Show()
                   Assert.True(frmMain.tmrAllarme.Enabled)
                   Assert.True(frmMain.mnuFerma.Available)
               End Sub)
    End Sub

    ''' <summary>
    ''' Esci stops the player and closes frmMain, which says goodbye.
    ''' </summary>
    <Fact>
    Public Sub EsciFermaIlPlayerEChiude()
        Dim lsUscita As String = Esegui(Sub()
                                            Dim loMain As frmMain = frmMain
                                            loMain.Show()
                                            frmPlayer.wmpPlayer.URL = "http://radio.example/flusso"
                                            loMain.mnuEsci.PerformClick()
                                            Assert.True(loMain.IsDisposed)
                                            Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, frmPlayer.wmpPlayer.playState)
                                        End Sub)
        Assert.EndsWith("Player: stop" & Environment.NewLine & "Voce: Nàmaskár, " & Environment.NewLine, lsUscita)
    End Sub

    ''' <summary>
    ''' Schermo intero, Orario: the full-screen clock, alone on the one screen; Esc closes it.
    ''' </summary>
    <Fact>
    Public Sub OrarioMostraLOrologioASchermoIntero()
        Esegui(Sub()
                   frmMain.Show()
                   frmMain.mnuOrario.PerformClick()
                   Dim loSfondo As frmSfondo = frmSfondo
                   Assert.True(gbFrmSfondoOpen)
                   Assert.True(loSfondo.Visible)
                   Assert.Equal(Format(Now, "HH:mm"), loSfondo.lblOrario.Text)
                   Assert.Empty(Application.OpenForms.OfType(Of frmSfondoPlus))

                   Dim loTasto As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   loTasto.Invoke(loSfondo, {New KeyEventArgs(Keys.Escape)})
                   Assert.True(loSfondo.IsDisposed)
                   Assert.False(gbFrmSfondoOpen)
               End Sub)
    End Sub

    <Fact>
    Public Sub IlClicSinistroSullIconaApreIlMenu()
        Esegui(Sub()
                   frmMain.Show()
                   Dim loClic As Reflection.MethodInfo = GetType(NotifyIcon).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   loClic.Invoke(frmMain.ntfTrayIcon, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
                   Assert.True(frmMain.mnuTrayIcon.Visible)
               End Sub)
    End Sub

End Class
