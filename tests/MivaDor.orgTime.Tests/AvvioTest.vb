Public Class AvvioTest

    ''' <summary>
    ''' frmMain loads as the program starts it: the settings are read, the tray icon shows its
    ''' menu, the greeting is said and nothing is logged.
    ''' </summary>
    <Fact>
    Public Sub FrmMainSiCaricaConIconaMenuESaluto()
        Dim lsUscita As String = Esegui(Sub()
                                            frmMain.Show()
                                            Assert.True(frmMain.ntfTrayIcon.Visible)
                                            Assert.Same(frmMain.mnuTrayIcon, frmMain.ntfTrayIcon.ContextMenuStrip)
                                            Assert.Equal("MyRadio - New Age", frmMain.mnuWebRadio1.Text)
                                            Assert.True(frmMain.mnuFerma.Available)
                                            Attendi(1500)
                                            Assert.Equal("", LeggiLog())
                                        End Sub)
        Assert.Contains("Voce: Nàmaskár, ", lsUscita)
    End Sub

    ''' <summary>
    ''' The test date is an Ekadashi: the start puts the fast's icon and text in the tray.
    ''' </summary>
    <Fact>
    Public Sub InUnGiornoDiDigiunoLIconaCambia()
        Esegui(Sub()
                   frmMain.Show()
                   Assert.Same(frmEkadashi2.Icon, frmMain.ntfTrayIcon.Icon)
                   Assert.Equal("Oggi è ekadashi e si consiglia di digiunare", frmMain.ntfTrayIcon.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' A job that fails writes its line in Log.txt: here a settings file with too few fields.
    ''' </summary>
    <Fact>
    Public Sub UnErroreScriveUnaRigaNelLog()
        Esegui(Sub()
                   IO.File.WriteAllText(Percorso("Impostazioni.irt"), "0")
                   frmMain.CaricaImpostazioni(True)
                   Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d \| CaricaImpostazioni \| 9 \| .+\r\n$", LeggiLog())
               End Sub)
    End Sub

    ''' <summary>
    ''' The settings after a record of nine fields, or after a background with much green, still
    ''' load: here the pause kept in Setup.irt.
    ''' </summary>
    <Fact>
    Public Sub LeImpostazioniSiCaricanoTutte()
        Esegui(Sub()
                   IO.File.WriteAllText(Percorso("Setup.irt"), "False")
                   For Each lsImpostazioni As String In {"0|0.110.180|False|MyRadio - New Age|False|False|n||True", "0|200.250.100|False|MyRadio - New Age|False|False|n||True|True|0||255.255.255|False"}
                       IO.File.WriteAllText(Percorso("Impostazioni.irt"), lsImpostazioni)
                       frmMain.tmrAllarme.Enabled = True
                       frmMain.CaricaImpostazioni(True)
                       Assert.False(frmMain.tmrAllarme.Enabled)
                   Next
                   Assert.Equal("", LeggiLog())
               End Sub)
    End Sub

    ''' <summary>
    ''' Settings opens over the program and lists the speech voice.
    ''' </summary>
    <Fact>
    Public Sub LeImpostazioniElencanoLaVoce()
        Esegui(Sub()
                   frmMain.Show()
                   QuandoAperto(Of frmImpostazioni)(Sub(f)
                                                        Assert.Equal(1, f.cmbSintesiVocali.Items.Count)
                                                        f.Close()
                                                    End Sub)
                   frmMain.mnuImpostazioni.PerformClick()
                   Assert.Equal("", LeggiLog())
               End Sub)
    End Sub

End Class
