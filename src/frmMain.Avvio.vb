Imports System.Net

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub CaricaImpostazioni(Optional ByVal pbNoSaluto As Boolean = False)

        'Apre il file di impostazioni e carica i dati letti nelle relative variabili
        'Parametri:
        '   Optional pbNoSaluto as Boolean = Se il saluto non deve essere caricato o meno
        'Ritorno:
        '   Nessuno

        Try

            Dim lsTemp As String = "0"

            If IO.File.Exists(Application.StartupPath & "\Impostazioni.irt") = True Then
                's'il file impostazioni.irt esiste

                FileOpen(1, Application.StartupPath & "\Impostazioni.irt", OpenMode.Input, , )

                Do Until EOF(1) = True

                    Input(1, lsTemp)

                Loop

                FileClose(1)

                'Carica gli indici specificati nel file
                Dim lasInformazioni() As String = Split(lsTemp, "|")

                miIndexSpeech = lasInformazioni(0)

                msColoreTesto = lasInformazioni(1)

                If UBound(lasInformazioni) = 1 Then
                    mbNascondiSaggio = False
                Else
                    mbNascondiSaggio = lasInformazioni(2)
                End If

                If UBound(lasInformazioni) <= 2 Then
                    'Se per la webradio non è stato specificato il nome
                    'carica quello di default dalle impostazioni

                    msNomeWebRadio = frmImpostazioni.txtWebRadio.Text
                Else
                    'Carica il nome presente nel file
                    msNomeWebRadio = lasInformazioni(3)
                    'Sostituisce eventuali "#virg#" con la virgola
                    msNomeWebRadio = Replace(msNomeWebRadio, "#virg#", ",")
                End If

                If UBound(lasInformazioni) <= 3 Then
                    'Se non è stato specificato se mostrare la fase lunare
                    'o meno carica nel default
                    mbNascondiFaseLunare = False
                Else
                    'Carica il valore impostato nel file setup
                    mbNascondiFaseLunare = lasInformazioni(4)
                End If

                If UBound(lasInformazioni) <= 4 Then
                    'Mostra il saluto di default abilitandolo
                    mbSaluto = True
                    If pbNoSaluto = False Then tmrSaluto.Enabled = True
                Else
                    'Carica il valore impostato sul file di installazione
                    mbSaluto = lasInformazioni(5)
                    If pbNoSaluto = False Then tmrSaluto.Enabled = lasInformazioni(5)
                End If

                If UBound(lasInformazioni) <= 5 Then
                    'Mostra il saluto semplice di default
                    msTipoSaluto = "n"
                Else
                    'Carica il valore presente sul file setup
                    msTipoSaluto = lasInformazioni(6)
                End If

                If UBound(lasInformazioni) <= 6 Then
                    'Se il nome non è stato scritto sul setup lo imposta a ""
                    'come default
                    msIlTuoNome = ""
                Else
                    'Carica quello presente sul file
                    msIlTuoNome = lasInformazioni(7)
                End If

                If UBound(lasInformazioni) <= 7 Then
                    'L'informazione non è presente carica il valore default
                    mbEkadashi = True
                Else
                    mbEkadashi = lasInformazioni(8)
                End If

                If UBound(lasInformazioni) <= 8 Then
                    'L'informazione non è presente carica il valore default
                    mbPurnimaAmavasya = True
                Else
                    mbPurnimaAmavasya = lasInformazioni(9)
                End If

                If mbEkadashi = False And mbPurnimaAmavasya = False Then mnuProssimoDigiuno.Enabled = False Else mnuProssimoDigiuno.Enabled = True

                If UBound(lasInformazioni) <= 10 Then
                    msUsername = ""
                Else
                    msUsername = lasInformazioni(11)
                End If

                If UBound(lasInformazioni) <= 12 Then
                    mbRipetiSoloOrario = False
                Else
                    mbRipetiSoloOrario = lasInformazioni(13)
                End If

                mnuRipetiUltimoAforsima.Enabled = Not (mbRipetiSoloOrario)

            Else

                miIndexSpeech = lsTemp
                msColoreTesto = "0.110.180"
                msTipoSaluto = "n"
                tmrSaluto.Enabled = True

            End If

            'Visualizza i dati se il form SfondoOpen non è visibile
            If gbFrmSfondoOpen = False Then
                'Carichiamo il colore del testo e dello sfondo del saggio
                Dim asTemp(2) As String
                asTemp = Split(msColoreTesto, ".")
                lblSaggio.ForeColor = Color.FromArgb(asTemp(0), asTemp(1), asTemp(2))
                Me.BackColor = Color.FromArgb(asTemp(0), asTemp(1), (CInt(asTemp(2)) + 10) Mod 256)
                Me.TransparencyKey = Me.BackColor
                Me.Refresh()
            End If

            If IO.File.Exists(Application.StartupPath & "\Impostazioni.irt") = True Then
                's'il file impostazioni.irt esiste

                FileOpen(1, Application.StartupPath & "\Impostazioni.irt", OpenMode.Input, , )

                Dim asTemp(1) As String

                asTemp = Split(lsTemp, "|")

                If UBound(asTemp) <= 2 Then
                    msWebRadio = "MyRadio - New Age"
                    msNomeWebRadio = msWebRadio
                Else
                    msWebRadio = asTemp(3)
                    'Sostituisce eventuali "#virg#" con la virgola
                    msWebRadio = Replace(msWebRadio, "#virg#", ",")
                    'Sosituisce eventuali "&" singole con "&&" per il menù
                    msWebRadio = Replace(msWebRadio, "&", "&&")
                End If

                If UBound(asTemp) < 10 Then
                    mbtTipologia = 0
                Else
                    If asTemp(10) = "" Then
                        mbtTipologia = 0
                    Else
                        mbtTipologia = asTemp(10)
                    End If
                End If

                FileClose(1)

                'Creiamo un array con tutti i nomi delle webradio preferite dell'utente e se ne trovo una uguale mi fermo e disabilito
                If IO.File.Exists(Application.StartupPath & "\Preferite.irt") = True Then
                    's'il file preferita esiste a condizione che ci siano webradio preferite

                    Dim lbFind As Boolean

                    'Un file vuoto non deve lasciare in lsTemp le impostazioni lette prima
                    lsTemp = ""

                    FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Input, , )

                    Do Until EOF(1) = True

                        lsTemp = LineInput(1)

                    Loop

                    FileClose(1)

                    Dim lasPreferiti() As String

                    lasPreferiti = Split(lsTemp, "|")

                    For lnCont As Integer = 0 To UBound(lasPreferiti)

                        If Split(lasPreferiti(lnCont), "§")(0) = Replace(msWebRadio, "&&", "&") Then lbFind = True

                    Next

                    If lbFind = True Then
                        'remuoviamo
                        mnuPreferita1.Text = "Rimuovi dalle preferite"
                    Else
                        'aggiungiamo
                        mnuPreferita1.Text = "Aggiungi alle preferite"
                    End If

                Else
                    'aggiungiamo
                    mnuPreferita1.Text = "Aggiungi alle preferite"
                End If

            Else

                msWebRadio = "MyRadio - New Age"
                mnuPreferita1.Text = "Aggiungi alle preferite"

                msNomeWebRadio = msWebRadio

                mbEkadashi = True
                mbPurnimaAmavasya = True

            End If

            mnuWebRadio1.Text = Mid(Replace(msNomeWebRadio, "&", "&&"), 1, 35)
            If Len(msNomeWebRadio) > 35 Then mnuWebRadio1.Text = mnuWebRadio1.Text & "…"
            mnuPreferita2.Text = mnuPreferita1.Text
            mnuWebRadio2.Text = mnuWebRadio1.Text

            If IO.File.Exists(Application.StartupPath & "\Setup.irt") = True Then
                's'il file setup esiste
                FileOpen(1, Application.StartupPath & "\Setup.irt", OpenMode.Input, , )

                Do Until EOF(1) = True

                    Input(1, lsTemp)

                Loop

                FileClose(1)

                If lsTemp = "True" Then AvviaClick() Else FermaClick()

            Else
                'Il file non esiste, avvia di default
                AvviaClick()
            End If

        Catch ex As Exception
            ScriviFileLog("CaricaImpostazioni", Err.Number, Err.Description)
        End Try

    End Sub

    Private Sub frmMain_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated

        Try

            Me.Visible = False

        Catch ex As Exception
            ScriviFileLog("frmMain_HandleCreated", Err.Number, Err.Description)
        End Try

    End Sub

    Private Sub frmMain_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        Try
            Dim loProcess As Process
            For Each loProcess In Process.GetProcesses()
                ' A process that has ended since the list was taken is passed over.
                Try
                    Select Case loProcess.ProcessName

                        Case "ZenerTest"
                            loProcess.CloseMainWindow()

                    End Select
                Catch ex As InvalidOperationException
                End Try
            Next

            If IO.File.Exists(Application.StartupPath & "\_MivaDor.org Time.exe") = True Then
                Process.Start(Application.StartupPath & "\Update.exe", "MivaDor.org Time")
            Else
                If mbSaluto = True And mbRiavvia = False Then Saluto(True)
            End If

        Catch ex As Exception
            ScriviFileLog("frmMain_HandleDestroyed", Err.Number, Err.Description)
        End Try

    End Sub

    Public Function VerificaAccesso() As Boolean

        'Carica le impostazioni, verifica l'accesso effettuato se tutto è andato bene
        'carica le informazioni dell'utente presenti sul server, altrimenti restituisce
        'False alla variabile che gestisce l'accesso
        Dim lnStart As Integer

        VerificaAccesso = False

        Dim lsHTML As String
        Dim lnEnd As Integer

        Try

            CaricaImpostazioni(True)

            'Verifichiamo se è già stato effettuato l'accesso
            If My.Computer.Network.IsAvailable = False And msUsername = "utente.demo" Then
                VerificaAccesso = True
                Exit Function
            End If

            'Carica l'html della pagina impostando i parametri necessari al corretto caricamento
            lsHTML = CaricaHTML("http://www.programma.example/accessi.aspx?s=MivaDor.org TIME&u=" & msUsername & "&i=" & System.Net.Dns.GetHostEntry(System.Windows.Forms.SystemInformation.ComputerName).AddressList(0).ToString)

            'Trova la posizione del primo tag e dell'ultimo
            lnStart = InStr(lsHTML, "###START###")

            If lnStart > 0 Then

                'Trova la lunghezza della stringa
                lnEnd = InStr(lsHTML, "###END###")

                VerificaAccesso = Mid(lsHTML, lnStart + 11, lnEnd - lnStart - 11)

            Else
                'Non ha effettuato l'accesso
                VerificaAccesso = False
            End If

        Catch ex As Exception
            ScriviFileLog("VerificaAccesso", Err.Number, Err.Description)
        End Try

    End Function

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            If Command() = "tester" Then

                mnuLinea2.Visible = True
                mnuTester.Visible = True
                mnuLinea3.Visible = True

            End If

            If Now >= "08/12/" & Now.Year Or Now <= "06/01/" & Now.Year Then
            End If

            If My.Computer.Network.IsAvailable = True Then

                'Controlla aggiornamento

                Dim loReq As WebRequest
                Dim loRes As WebResponse

                'Inizializza il webrequest
                loReq = WebRequest.Create("http://www.programma.example/public/MivaDor.org Time/MivaDor.org Time.exe")

                Try
                    'Invia la richiesta e ottiene una risposta
                    loRes = loReq.GetResponse()

                    Dim ldUltimaVersione As Date

                    For lnCont As Integer = 0 To loRes.Headers.Count - 1

                        If loRes.Headers.Keys(lnCont) = "Last-Modified" Then
                            ldUltimaVersione = ArpaToDate(loRes.Headers(lnCont))
                            Exit For
                        End If

                    Next

                    'Letta la data, la risposta si chiude: terrebbe occupata una connessione al server
                    loRes.Close()

                    Dim ldUltimaModifica As Date = IO.File.GetLastWriteTime(Application.StartupPath & "\MivaDor.org Time.exe")

                    'Verifica se è presente la libreria necessaria al programma
                    If IO.File.Exists(Application.StartupPath & "\Interop.WMPLib.dll") = False Or IO.File.Exists(Application.StartupPath & "\AxInterop.WMPLib.dll") = False Or IO.File.Exists(Application.StartupPath & "\Sveglia.wav") = False Then

                        MsgBox("Per il corretto funionamento del programma ""MivaDor.org Time"" scaricherà alcuni componenti aggiuntivi.", MsgBoxStyle.Information, "MivaDor.org Time")
                        Dim lsUrl As String

                        If IO.File.Exists(Application.StartupPath & "\Interop.WMPLib.dll") = False Then

                            ' Specificare un url del web server da cui desideri scaricare il file
                            lsUrl = "http://www.programma.example/public/MivaDor.org Time/Interop.WMPLib.dll"

                            moWebClient.BaseAddress = lsUrl
                            ' Scaricare il file
                            moWebClient.DownloadFile(New Uri(lsUrl), Application.StartupPath & "\Interop.WMPLib.dll")

                        End If

                        If IO.File.Exists(Application.StartupPath & "\AxInterop.WMPLib.dll") = False Then

                            ' Specificare un url del web server da cui desideri scaricare il file
                            lsUrl = "http://www.programma.example/public/MivaDor.org Time/AxInterop.WMPLib.dll"

                            moWebClient.BaseAddress = lsUrl
                            ' Scaricare il file
                            moWebClient.DownloadFile(New Uri(lsUrl), Application.StartupPath & "\AxInterop.WMPLib.dll")

                        End If

                        If IO.File.Exists(Application.StartupPath & "\Sveglia.wav") = False Then

                            ' Specificare un url del web server da cui desideri scaricare il file
                            lsUrl = "http://www.programma.example/public/MivaDor.org Time/Sveglia.wav"

                            moWebClient.BaseAddress = lsUrl
                            ' Scaricare il file
                            moWebClient.DownloadFile(New Uri(lsUrl), Application.StartupPath & "\Sveglia.wav")

                        End If

                        If IO.File.Exists(Application.StartupPath & "\Interop.WMPLib.dll") = True And IO.File.Exists(Application.StartupPath & "\AxInterop.WMPLib.dll") = True Then MsgBox("I componenti aggiuntivi sono stati installati correttamente.", , "MivaDor.org Time")

                    End If

                    If ldUltimaVersione > ldUltimaModifica Then
                        ntfTrayIcon.Visible = False

                        'verifica se c'è un aggiornamento
                        If MsgBox("È disponibile una nuova versione di MivaDor.org Time." & vbNewLine & "Installarla adesso?", vbQuestion + vbYesNo, "MivaDor.org Time") = vbYes Then
                            Me.Enabled = False
                            Dim lsUrl As String

                            ' Specificare un url del web server da cui desideri scaricare il file
                            lsUrl = "http://www.programma.example/public/MivaDor.org Time/MivaDor.org Time.exe"

                            moWebClient.BaseAddress = lsUrl
                            ' Scaricare il file
                            moWebClient.DownloadFileAsync(New Uri(lsUrl), Application.StartupPath & "\_MivaDor.org Time.exe")
                        Else
                            ntfTrayIcon.Visible = True
                        End If

                    Else 'Non c'è un aggiornamento da installare

                        loReq.Abort()

                    End If

                Catch
                End Try

            End If

            If PrevInstance() = True Then

                'E se esiste già un'istanza la chiude
                Me.Close()

            Else

                'Carica le impostazioni
                CaricaImpostazioni()

                'Carica la data del digiuno
                DataDigiuno(False, True)
                'Rende visibile l'icona sulla tray
                ntfTrayIcon.Visible = True

                'Rende visibile la voce Play WebRadio
                mnuPlayWebRadio.Visible = VerificaAccesso()
                mnuStopWebRadio.Visible = False

            End If

            Me.Hide()

        Catch ex As Exception
            ScriviFileLog("frmMain_Load", Err.Number, Err.Description)
        End Try

    End Sub

End Class
