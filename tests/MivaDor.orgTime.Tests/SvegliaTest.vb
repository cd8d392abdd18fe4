''' <summary>
''' Alarms saved in frmSveglia and rung by frmMain.tmrSveglia.
''' </summary>
Public Class SvegliaTest

    ''' <summary>
    ''' Saves one alarm for the current minute through frmSveglia, as a user does.
    ''' </summary>
    Private Shared Sub SalvaSveglia(ByVal pdData As Date, ByVal pbOggiInSettimana As Boolean, ByVal pbAltroGiorno As Boolean, Optional ByVal pbWebRadio As Boolean = False, Optional ByVal psDescrizione As String = "Meditazione")
        Dim loSveglia As New frmSveglia
        loSveglia.Show()
        loSveglia.dttSveglia.Value = pdData
        loSveglia.txtOra.Text = Format(Now.Hour, "00")
        loSveglia.txtMinuti.Text = Format(Now.Minute, "00")
        loSveglia.txtDescrizione.Text = psDescrizione
        Dim lachkGiorni() As CheckBox = {loSveglia.chkLun, loSveglia.chkMar, loSveglia.chkMer, loSveglia.chkGio, loSveglia.chkVen, loSveglia.chkSab, loSveglia.chkDom}
        Dim liOggi As Integer = (CInt(Now.DayOfWeek) + 6) Mod 7
        lachkGiorni(liOggi).Checked = pbOggiInSettimana
        lachkGiorni((liOggi + 1) Mod 7).Checked = pbAltroGiorno
        loSveglia.chkWebRadio.Checked = pbWebRadio
        loSveglia.btnSalva.PerformClick()
        loSveglia.Dispose()
    End Sub

    ''' <summary>
    ''' Fires tmrSveglia and returns the description the alarm showed, or Nothing when none rang;
    ''' the alarm is closed as the user closes it.
    ''' </summary>
    Private Shared Function Suona() As String
        Dim lsDescrizione As String = Nothing
        QuandoAperto(Of frmAlarm)(Sub(f)
                                      lsDescrizione = f.lblDescrizione.Text
                                      Assert.True(frmAlarmSfondo.Visible)
                                      f.btnOk.PerformClick()
                                  End Sub)
        Scatta(frmMain.tmrSveglia)
        Assert.Empty(Application.OpenForms.OfType(Of frmAlarm))
        Assert.Empty(Application.OpenForms.OfType(Of frmAlarmSfondo))
        Return lsDescrizione
    End Function

    ''' <summary>
    ''' A one-off alarm rings at its minute on its date, once, over the background, and the
    ''' program goes on; on another date it does not ring.
    ''' </summary>
    <Fact>
    Public Sub LaSvegliaUnicaSuonaSoloNelSuoGiorno()
        Esegui(Sub()
                   IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sveglia.wav"), Percorso("Sveglia.wav"))
                   frmMain.Show()
                   SalvaSveglia(Now.Date, False, False)
                   Assert.Equal("Meditazione", Suona())
                   Assert.Null(Suona())
                   Assert.True(frmMain.tmrSveglia.Enabled)

                   IO.File.Delete(Percorso("Sveglia.irt"))
                   SalvaSveglia(Now.Date.AddDays(-7), False, False)
                   Assert.Null(Suona())
                   Assert.Equal("", LeggiLog())
               End Sub)
    End Sub

    ''' <summary>
    ''' A one-off alarm also rings where dates are written month first.
    ''' </summary>
    <Fact>
    Public Sub LaSvegliaUnicaSuonaConLeDateDiOgniPaese()
        Esegui(Sub()
                   frmMain.Show()
                   Dim loCultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                   Try
                       SalvaSveglia(Now.Date, False, False)
                       Assert.Equal("Meditazione", Suona())
                   Finally
                       Threading.Thread.CurrentThread.CurrentCulture = loCultura
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Two alarms for the same minute ring once each: on the tick of their minute both show, on
    ''' the next tick neither.
    ''' </summary>
    <Fact>
    Public Sub DueSveglieNelloStessoMinutoSuonanoUnaVoltaCiascuna()
        Esegui(Sub()
                   frmMain.Show()
                   SalvaSveglia(Now.Date, False, False)
                   SalvaSveglia(Now.Date, False, False, False, "Yoga")
                   Dim lasSuonate As New List(Of String)
                   Dim loChiudi As Action(Of frmAlarm) = Nothing
                   loChiudi = Sub(f)
                                  lasSuonate.Add(f.lblDescrizione.Text)
                                  QuandoAperto(loChiudi)
                                  f.btnOk.PerformClick()
                              End Sub
                   QuandoAperto(loChiudi)
                   Scatta(frmMain.tmrSveglia)
                   Assert.Equal({"Meditazione", "Yoga"}, lasSuonate)
                   Scatta(frmMain.tmrSveglia)
                   Assert.Equal({"Meditazione", "Yoga"}, lasSuonate)
               End Sub)
    End Sub

    ''' <summary>
    ''' A line of Sveglia.irt with too few fields, here an empty one, is passed over: the list shows
    ''' the other alarms and they still ring.
    ''' </summary>
    <Fact>
    Public Sub UnaRigaIncompletaNonFermaLeSveglie()
        Esegui(Sub()
                   frmMain.Show()
                   SalvaSveglia(Now.Date, False, False)
                   IO.File.WriteAllText(Percorso("Sveglia.irt"), vbCrLf & IO.File.ReadAllText(Percorso("Sveglia.irt")) & vbCrLf & vbCrLf)
                   Dim loSveglia As New frmSveglia
                   loSveglia.Show()
                   Assert.Equal(1, loSveglia.grdSveglia.Rows.Count)
                   loSveglia.Dispose()
                   Assert.Equal("Meditazione", Suona())
                   Assert.Equal("", LeggiLog())
               End Sub)
    End Sub

    ''' <summary>
    ''' Saving loses nothing: an hour box emptied with backspace is saved as 00, and an edit saved
    ''' with no row selected (Ctrl and a click take the selection away) leaves the saved alarms.
    ''' </summary>
    <Fact>
    Public Sub IlSalvataggioNonPerdeLeSveglie()
        Esegui(Sub()
                   Dim loSveglia As New frmSveglia
                   loSveglia.Show()
                   loSveglia.txtOra.Text = ""
                   loSveglia.txtDescrizione.Text = "Meditazione"
                   loSveglia.btnSalva.PerformClick()
                   Assert.Contains("|00|00|Meditazione|", IO.File.ReadAllText(Percorso("Sveglia.irt")))

                   loSveglia.grdSveglia.ClearSelection()
                   loSveglia.txtDescrizione.Text = "Yoga"
                   loSveglia.btnSalva.PerformClick()
                   Assert.Contains("|00|00|Meditazione|", IO.File.ReadAllText(Percorso("Sveglia.irt")))
                   loSveglia.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' An alarm with the web radio starts the station of the settings while it shows, here BhAva
    ''' DevatAti with its own settings file.
    ''' </summary>
    <Fact>
    Public Sub LaSvegliaAccendeLaWebRadio()
        Esegui(Sub()
                   IO.File.WriteAllText(Percorso("Impostazioni.irt"), "0|0.110.180|False|BhAva DevatAti|False|False|n||True|True|1||255.255.255|False")
                   IO.File.WriteAllText(Percorso("bhava_devatati.irt"), "False||True|True|True|True|True")
                   frmMain.Show()
                   SalvaSveglia(Now.Date, False, False, True)
                   Assert.Equal("Meditazione", Suona())
                   Assert.Equal(Application.StartupPath & "\bhava_devatati.wpl", frmPlayer.wmpPlayer.URL)
                   Assert.Equal("", LeggiLog())
               End Sub)
    End Sub

    ''' <summary>
    ''' An alarm with weekdays rings on each checked day, whatever date it was saved with, and not
    ''' on the other days.
    ''' </summary>
    <Fact>
    Public Sub LaSvegliaSettimanaleSuonaNeiGiorniScelti()
        Esegui(Sub()
                   frmMain.Show()
                   SalvaSveglia(Now.Date.AddDays(-3), True, False)
                   Assert.Equal("Meditazione", Suona())

                   IO.File.Delete(Percorso("Sveglia.irt"))
                   SalvaSveglia(Now.Date, False, True)
                   Assert.Null(Suona())
               End Sub)
    End Sub

End Class
