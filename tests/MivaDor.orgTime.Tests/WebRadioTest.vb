''' <summary>
''' Web radio and kiirtan from the tray menu.
''' </summary>
Public Class WebRadioTest

    ''' <summary>
    ''' Play sets the player's URL to the station's stream and Stop clears it; the tray menu follows
    ''' the player.
    ''' </summary>
    <Fact>
    Public Sub PlayEStopImpostanoEPulisconoLUrl()
        Esegui(Sub()
                   frmMain.Show()
                   frmMain.mnuPlay.PerformClick()
                   Assert.Equal("http://relay.myradio.ua/new-age128.mp3", frmPlayer.wmpPlayer.URL)
                   Assert.True(frmPlayer.tmrState.Enabled)
                   Scatta(frmMain.tmrPlayWebRadio)
                   Assert.True(frmMain.mnuStopWebRadio.Available)
                   Assert.False(frmMain.mnuPlayWebRadio.Available)

                   frmMain.mnuStop.PerformClick()
                   Assert.Equal("", frmPlayer.wmpPlayer.URL)
                   Assert.False(frmMain.tmrPlayWebRadio.Enabled)
                   Assert.True(frmMain.mnuPlayWebRadio.Available)
               End Sub)
    End Sub

    ''' <summary>
    ''' A station added from the tray is offered for removal at the next load and is the one
    ''' station of the picker's "Preferite" filter; removing it undoes both.
    ''' </summary>
    <Fact>
    Public Sub LePreferiteDalMenuValgonoOvunque()
        Esegui(Sub()
                   IO.File.WriteAllText(Percorso("Impostazioni.irt"), "0|0.110.180|False|Calm Radio - Zen|False|False|n||True|True|0||255.255.255|False")
                   frmMain.Show()
                   Assert.Equal("Aggiungi alle preferite", frmMain.mnuPreferita1.Text)
                   frmMain.mnuPreferita2.PerformClick()
                   Assert.Equal("Calm Radio - Zen§0|", IO.File.ReadAllText(Percorso("Preferite.irt")).Trim())

                   frmMain.CaricaImpostazioni(True)
                   Assert.Equal("Rimuovi dalle preferite", frmMain.mnuPreferita1.Text)
                   Assert.Equal("Rimuovi dalle preferite", frmMain.mnuPreferita2.Text)
                   frmWebRadio.Show()
                   frmWebRadio.chkPreferite.Checked = True
                   Assert.Equal({"Calm Radio - Zen"}, StazioniVisibili())

                   frmMain.mnuPreferita1.PerformClick()
                   frmMain.CaricaImpostazioni(True)
                   Assert.Equal("Aggiungi alle preferite", frmMain.mnuPreferita1.Text)
                   frmWebRadio.chkPreferite.Checked = False
                   frmWebRadio.chkPreferite.Checked = True
                   Assert.Empty(StazioniVisibili())
               End Sub)
    End Sub

    Private Shared Function StazioniVisibili() As String()
        Return frmWebRadio.grdWebRadio.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    ''' <summary>
    ''' A quick-choice button stores what Seleziona would choose: BhAva DevatAti on the Kiirtan page
    ''' with the box checked, also into a new SceltaRapida.irt, and the selected station on the Web
    ''' Radio page, where the box stays checked but hidden.
    ''' </summary>
    <Fact>
    Public Sub LaSceltaRapidaMemorizzaCiòCheSiSceglierebbe()
        Esegui(Sub()
                   frmMain.msUsername = "utentedemo"
                   RispondiSi()
                   frmWebRadio.Tipologia = "1"
                   frmWebRadio.Show()
                   frmWebRadio.chkBhAvaDevatAti.Checked = True
                   frmWebRadio.btn1.PerformClick()
                   Assert.Equal("BhAva DevatAti§1", SceltaRapida()(0))

                   frmWebRadio.rdbWebRadio.PerformClick()
                   SelezionaRiga(".113FM The Lounge")
                   frmWebRadio.btn2.PerformClick()
                   Assert.Equal({"BhAva DevatAti§1", ".113FM The Lounge§0"}, SceltaRapida().Take(2))
               End Sub)
    End Sub

    ''' <summary>
    ''' A slot stored over a line of fewer slots keeps them; a kiirtan whose name has a comma stays
    ''' whole when the next slot is stored, and key 2 of the full-screen clock plays it.
    ''' </summary>
    <Fact>
    Public Sub LaSceltaRapidaTieneLeAltreTracce()
        Const KIIRTAN As String = "Shanti Mantra Om Lokah by Krishnabai, Tara & Omkara"
        Esegui(Sub()
                   frmMain.msUsername = "utentedemo"
                   frmMain.Show()
                   RispondiSi()
                   IO.File.WriteAllText(Percorso("SceltaRapida.irt"), "Mantra Radio§0")
                   frmWebRadio.Tipologia = "1"
                   frmWebRadio.Show()
                   SelezionaRiga(KIIRTAN)
                   frmWebRadio.btn2.PerformClick()
                   SelezionaRiga("Shanti Mantra by Pratyusha Ghosh")
                   frmWebRadio.btn3.PerformClick()
                   Assert.Equal({"Mantra Radio§0", KIIRTAN & "§1", "Shanti Mantra by Pratyusha Ghosh§1"}, SceltaRapida().Take(3))

                   frmMain.mnuOrario.PerformClick()
                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmSfondo, {New KeyEventArgs(Keys.D2)})
                   Assert.Equal("http://www.kiirtan-media.example/streaming/mantra/Shanti Mantra Om Lokah by Krishnabai, Tara e Omkara.mp3", frmPlayer.wmpPlayer.URL)
               End Sub)
    End Sub

    Private Shared Sub SelezionaRiga(ByVal psNome As String)
        With frmWebRadio.grdWebRadio
            .CurrentCell = .Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = psNome).Cells(0)
        End With
    End Sub

    ''' <summary>
    ''' A local file chosen in Settings while the radio plays is played at its own path, "&" and all.
    ''' </summary>
    <Fact>
    Public Sub UnFileDelleImpostazioniSuonaAlSuoPercorso()
        Esegui(Sub()
                   frmMain.Show()
                   frmMain.mnuPlay.PerformClick()
                   QuandoAperto(Of frmImpostazioni)(Sub(f)
                                                        f.txtWebRadio.Tag = 2
                                                        f.txtWebRadio.Text = "/musica/Simon && Garfunkel.mp3"
                                                        f.btnSalva.PerformClick()
                                                    End Sub)
                   frmMain.mnuImpostazioni.PerformClick()
                   Assert.Equal("/musica/Simon & Garfunkel.mp3", frmPlayer.wmpPlayer.URL)
               End Sub)
    End Sub

    Private Shared Function SceltaRapida() As String()
        Return IO.File.ReadAllText(Percorso("SceltaRapida.irt")).Trim().Split("|"c)
    End Function

    ''' <summary>
    ''' "BhAva DevatAti" with no settings file writes a playlist with three different Shanti
    ''' kiirtan and plays it.
    ''' </summary>
    <Fact>
    Public Sub BhAvaDevatAtiSenzaImpostazioniSuonaTreShantiKiirtan()
        Esegui(Sub()
                   frmMain.Show()
                   frmMain.msNomeWebRadio = "BhAva DevatAti"
                   frmMain.mbtTipologia = 1
                   frmMain.mnuPlay.PerformClick()
                   Assert.Equal(Application.StartupPath & "\bhava_devatati.wpl", frmPlayer.wmpPlayer.URL)
                   Dim lasKiirtan() As String = IO.File.ReadAllLines(Percorso("bhava_devatati.wpl")).Where(Function(r) r.Contains("/shanti_kiirtan/")).ToArray()
                   Assert.Equal(3, lasKiirtan.Distinct().Count())
               End Sub)
    End Sub

End Class
