Imports System.Net

''' <summary>
''' The program with the stand-in of its web servers (stubs/ServerWeb), reached through the proxy
''' setting as the program's run settings reach it.
''' </summary>
Public Class ServerTest
    Implements IDisposable

    Private ReadOnly moServer As Process
    Private ReadOnly msDati As String = IO.Path.Combine(IO.Path.GetTempPath(), "ServerWeb" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Dim loPorta As New Sockets.TcpListener(IPAddress.Loopback, 0)
        loPorta.Start()
        Dim liPorta As Integer = CType(loPorta.LocalEndpoint, IPEndPoint).Port
        loPorta.Stop()
        IO.Directory.CreateDirectory(msDati)
        moServer = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServerWeb.exe") & """ " & liPorta & " """ & msDati & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        moServer.StandardOutput.ReadLine()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & liPorta)
        
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = Nothing
        moServer.Kill()
        moServer.WaitForExit()
        IO.Directory.Delete(msDati, True)
    End Sub

    Private Sub NuovoAvviso(ByVal psAvviso As String)
        IO.File.AppendAllText(IO.Path.Combine(msDati, "Avvisi.txt"), psAvviso & vbLf)
    End Sub

    ''' <summary>
    ''' Makes frmMain look at the server's notice again, as in a new hour.
    ''' </summary>
    Private Shared Sub NuovaOra()
        GetType(frmMain).GetField("msMemFasciaOrariaAvviso", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frmMain, "")
        Scatta(frmMain.tmrAllarme)
    End Sub

    ''' <summary>
    ''' The server's notice shows once an hour; "non mostrare più" keeps it away until a newer one
    ''' comes, and "Mostra ultimo avviso" shows the last one all the same.
    ''' </summary>
    <Fact>
    Public Sub LAvvisoSiMostraFinoAQuandoSiNasconde()
        NuovoAvviso("Ritiro|Ritiro di meditazione a maggio|http://www.mivador.example/ritiro|7")
        Esegui(Sub()
                   frmMain.Show()
                   NuovaOra()
                   Assert.True(frmAvviso.FormAperta)
                   Assert.Equal("Ritiro", frmAvviso.lnkTitolo.Text)
                   Assert.Equal("Ritiro di meditazione a maggio", frmAvviso.lnkDescrizione.Text)
                   frmAvviso.chkNoShow.Checked = True
                   frmAvviso.btnEsci.PerformClick()

                   NuovaOra()
                   Assert.False(frmAvviso.FormAperta)
                   frmMain.mnuUltimoAvviso.PerformClick()
                   Assert.True(frmAvviso.FormAperta)
                   Assert.False(frmAvviso.chkNoShow.Visible)
                   frmAvviso.btnEsci.PerformClick()

                   NuovoAvviso("Festa|Festa di primavera|http://www.mivador.example/festa|8")
                   NuovaOra()
                   Assert.True(frmAvviso.FormAperta)
                   Assert.Equal("Festa", frmAvviso.lnkTitolo.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' A user name saved in Settings is registered, and the web radio menu appears; an unknown
    ''' name does not make it appear.
    ''' </summary>
    <Fact>
    Public Sub IlNomeRegistratoMostraLaWebRadio()
        Esegui(Sub()
                   frmMain.Show()
                   Assert.False(frmMain.mnuPlayWebRadio.Available)

                   QuandoAperto(Of frmImpostazioni)(Sub(f)
                                                        Assert.True(f.txtUsername.Visible)
                                                        f.txtUsername.Text = "mario"
                                                        f.btnSalva.PerformClick()
                                                    End Sub)
                   frmMain.mnuImpostazioni.PerformClick()
                   Assert.True(frmMain.mnuPlayWebRadio.Available)
                   Assert.True(frmMain.VerificaAccesso())

                   IO.File.WriteAllText(Percorso("Impostazioni.irt"), "0|0.110.180|False|MyRadio - New Age|False|False|n||True|True|0|luigi|255.255.255|False")
                   Assert.False(frmMain.VerificaAccesso())
               End Sub)
    End Sub

    ''' <summary>
    ''' Puts the components in the server's folder and its exe, dated pdData.
    ''' </summary>
    Private Function Pubblica(ByVal pdData As Date) As Byte()
        Dim lsPubblici As String = IO.Path.Combine(msDati, "Pubblici")
        For Each lsFile As String In {"Interop.WMPLib.dll", "AxInterop.WMPLib.dll", "Sveglia.wav"}
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, lsFile), IO.Path.Combine(lsPubblici, lsFile))
        Next
        Dim labEseguibile(999999) As Byte
        Call New Random(1).NextBytes(labEseguibile)
        IO.File.WriteAllBytes(IO.Path.Combine(lsPubblici, "MivaDor.org Time.exe"), labEseguibile)
        IO.File.SetLastWriteTime(IO.Path.Combine(lsPubblici, "MivaDor.org Time.exe"), pdData)
        Return labEseguibile
    End Function

    ''' <summary>
    ''' Shows frmMain, answering Yes to its messages, until the one that starts with psUltimo.
    ''' </summary>
    Private Shared Function Avvia(ByVal psUltimo As String) As List(Of String)
        Dim lasMessaggi As List(Of String) = RispondiSi()
        Try
            frmMain.Show()
        Catch ex As ObjectDisposedException
            ' The update can close frmMain while its Load still runs, and Mono's Show then fails.
        End Try
        Dim ldFine As Date = Now.AddSeconds(30)
        Do Until lasMessaggi.Any(Function(m) m.StartsWith(psUltimo)) OrElse Now > ldFine
            Attendi(100)
        Loop
        Return lasMessaggi
    End Function

    ''' <summary>
    ''' With a newer exe on the server the start offers the update, downloads it as
    ''' _MivaDor.org Time.exe and closes the program for the updater.
    ''' </summary>
    <Fact>
    Public Sub LaNuovaVersioneSiScarica()
        Dim labNuovaVersione() As Byte = Pubblica(New Date(2030, 1, 1))
        Esegui(Sub()
                   For Each lsFile As String In {"Interop.WMPLib.dll", "AxInterop.WMPLib.dll", "Sveglia.wav"}
                       IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, lsFile), Percorso(lsFile))
                   Next
                   IO.File.WriteAllText(Percorso("MivaDor.org Time.exe"), "")
                   Dim loMain As frmMain = frmMain
                   Dim lasMessaggi As List(Of String) = Avvia("Installazione avvenuta con successo!")
                   Assert.Equal(2, lasMessaggi.Count)
                   Assert.StartsWith("È disponibile una nuova versione di MivaDor.org Time.", lasMessaggi(0))
                   Assert.Equal(labNuovaVersione, IO.File.ReadAllBytes(Percorso("_MivaDor.org Time.exe")))
                   Attendi(500)
                   Assert.True(loMain.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>
    ''' The components missing beside the program are downloaded at the start; an older exe on the
    ''' server offers no update.
    ''' </summary>
    <Fact>
    Public Sub IComponentiMancantiSiScaricano()
        Pubblica(New Date(2020, 1, 1))
        Esegui(Sub()
                   IO.File.WriteAllText(Percorso("MivaDor.org Time.exe"), "")
                   Dim lasMessaggi As List(Of String) = Avvia("I componenti aggiuntivi sono stati installati correttamente.")
                   Attendi(500)
                   Assert.Equal(2, lasMessaggi.Count)
                   For Each lsFile As String In {"Interop.WMPLib.dll", "AxInterop.WMPLib.dll", "Sveglia.wav"}
                       Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(msDati, "Pubblici", lsFile)), IO.File.ReadAllBytes(Percorso(lsFile)))
                   Next
               End Sub)
    End Sub

End Class
