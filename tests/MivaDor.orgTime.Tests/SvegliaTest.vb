''' <summary>
''' Alarms saved in frmSveglia and rung by frmMain.tmrSveglia.
''' </summary>
Public Class SvegliaTest

    ''' <summary>
    ''' Saves one alarm for the current minute through frmSveglia, as a user does.
    ''' </summary>
    Private Shared Sub SalvaSveglia(ByVal pdData As Date, ByVal pbOggiInSettimana As Boolean, ByVal pbAltroGiorno As Boolean)
        Dim loSveglia As New frmSveglia
        loSveglia.Show()
        loSveglia.dttSveglia.Value = pdData
        loSveglia.txtOra.Text = Format(Now.Hour, "00")
        loSveglia.txtMinuti.Text = Format(Now.Minute, "00")
        loSveglia.txtDescrizione.Text = "Meditazione"
        Dim lachkGiorni() As CheckBox = {loSveglia.chkLun, loSveglia.chkMar, loSveglia.chkMer, loSveglia.chkGio, loSveglia.chkVen, loSveglia.chkSab, loSveglia.chkDom}
        Dim liOggi As Integer = (CInt(Now.DayOfWeek) + 6) Mod 7
        lachkGiorni(liOggi).Checked = pbOggiInSettimana
        lachkGiorni((liOggi + 1) Mod 7).Checked = pbAltroGiorno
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
