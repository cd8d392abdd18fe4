''' <summary>
''' The hourly announcement (tmrAllarme) and "Ripeti ultimo aforsima".
''' </summary>
Public Class AnnuncioTest

    ''' <summary>
    ''' Makes frmMain remember the hour before the current one as the one last told (time and
    ''' fast notice), as at the turn of the hour.
    ''' </summary>
    Private Shared Sub OraPrecedente()
        Dim loCampi As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(frmMain).GetField("msMemFasciaOraria", loCampi).SetValue(frmMain, Format(Now.AddHours(-1), "dd/MM/yyyy HH"))
        GetType(frmMain).GetField("mbtMemShowHour", loCampi).SetValue(frmMain, CByte(Now.AddHours(-1).Hour))
    End Sub

    Private Shared Function Righe(ByVal psUscita As String, ByVal psInizio As String) As String()
        Return psUscita.Split({Environment.NewLine}, StringSplitOptions.None).Where(Function(r) r.StartsWith(psInizio)).ToArray()
    End Function

    ''' <summary>
    ''' The first tick only records the hour; at the turn of the next the time and a saying are
    ''' told once, the saying shown while it is spoken, and the fast notice of the day follows.
    ''' </summary>
    <Fact>
    Public Sub OgniOraDiceOrarioEAforismaUnaVolta()
        Dim lbMostrato As Boolean
        Dim lsUscita As String = Esegui(Sub()
                                            frmMain.Show()
                                            Scatta(frmMain.tmrAllarme)
                                            AddHandler frmMain.lblSaggio.VisibleChanged, Sub() lbMostrato = lbMostrato Or frmMain.lblSaggio.Visible
                                            OraPrecedente()
                                            Scatta(frmMain.tmrAllarme)
                                            Scatta(frmMain.tmrAllarme)
                                            Assert.False(frmMain.lblSaggio.Visible)
                                        End Sub)
        Assert.Equal({"Voce: Sono le ore " & Now.Hour & If(Now.Minute > 0, " e " & Now.Minute, "")}, Righe(lsUscita, "Voce: Sono le ore"))
        Assert.Single(Righe(lsUscita, "Voce: Oggi è, ecadasci"))
        Dim lasAforisma() As String = Righe(lsUscita, "Voce: ").Where(Function(r) Not r.StartsWith("Voce: Sono le ore") AndAlso Not r.StartsWith("Voce: Nàmaskár") AndAlso Not r.StartsWith("Voce: Oggi")).ToArray()
        Assert.Single(lasAforisma)
        Assert.Matches("^Voce: .+ - .+$", lasAforisma(0))
        Assert.True(lbMostrato)
    End Sub

    ''' <summary>
    ''' With "Ripeti solo orario" in the settings only the time is told, the saying's menu item is
    ''' off, and a hidden author is left out of a repeated saying.
    ''' </summary>
    <Fact>
    Public Sub SoloOrarioENomeNascosto()
        Dim lsUscita As String = Esegui(Sub()
                                            IO.File.WriteAllText(Percorso("Impostazioni.irt"), "0|0.110.180|True|MyRadio - New Age|False|False|n||True|True|0||255.255.255|True")
                                            frmMain.Show()
                                            Assert.False(frmMain.mnuRipetiUltimoAforsima.Enabled)
                                            Scatta(frmMain.tmrAllarme)
                                            OraPrecedente()
                                            Scatta(frmMain.tmrAllarme)
                                            frmMain.mnuRipetiUltimoAforsima.Enabled = True
                                            frmMain.mnuRipetiUltimoAforsima.PerformClick()
                                        End Sub)
        Dim lasVoce() As String = Righe(lsUscita, "Voce: ").Where(Function(r) Not r.StartsWith("Voce: Oggi")).ToArray()
        Assert.Equal(2, lasVoce.Length)
        Assert.StartsWith("Voce: Sono le ore", lasVoce(0))
        Assert.DoesNotContain(" - ", lasVoce(1))
    End Sub

    ''' <summary>
    ''' "Ripeti ultimo aforsima" tells again the saying of the last announcement.
    ''' </summary>
    <Fact>
    Public Sub RipetiUltimoAforismaRipeteLoStesso()
        Dim lsUscita As String = Esegui(Sub()
                                            frmMain.Show()
                                            Scatta(frmMain.tmrAllarme)
                                            OraPrecedente()
                                            Scatta(frmMain.tmrAllarme)
                                            frmMain.mnuRipetiUltimoAforsima.PerformClick()
                                        End Sub)
        Dim lasVoce() As String = Righe(lsUscita, "Voce: ").Where(Function(r) Not r.StartsWith("Voce: Sono le ore") AndAlso Not r.StartsWith("Voce: Nàmaskár") AndAlso Not r.StartsWith("Voce: Oggi")).ToArray()
        Assert.Equal(2, lasVoce.Length)
        Assert.Equal(lasVoce(0), lasVoce(1))
    End Sub

End Class
