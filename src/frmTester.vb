Imports SpeechLib

Public Class frmTester

    ' *****************************************************************************
    ' Variabili chiamante
    ' *****************************************************************************
    Private miIndiceAforisma As Integer
    ''' <summary>
    ''' The array is replaced by each CaricaAforisma call. Only element 0, the aphorism text, is
    ''' read here.
    ''' </summary>
    Private msarrAforsima(1) As String
    ''' <summary>
    ''' One voice instance is shared by all handlers, so queued async speech plays in order.
    ''' </summary>
    Dim loVoice As New SpeechLib.SpVoice

    ' *****************************************************************************
    ' Routines principali
    ' *****************************************************************************
    Private Sub frmTester_HandleCreated(sender As Object, e As System.EventArgs) Handles Me.HandleCreated
        Try
            If gbFrmSfondoOpen Then
                ' The cursor timer of the background form stays off while this dialog exists. The
                ' HandleDestroyed handler turns it back on.
                frmSfondo.tmrShowCursor.Enabled = False
            End If
        Catch ex As Exception
            ' Err.Number and Err.Description carry the exception caught here.
            ScriviFileLog("frmTester_HandleCreated", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmTester_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        Try
            If gbFrmSfondoOpen Then
                frmSfondo.tmrShowCursor.Enabled = True
            End If
        Catch ex As Exception
            ScriviFileLog("frmTester_HandleDestroyed", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog starts on aphorism 1, the lower limit, so Back begins disabled.
    ''' </summary>
    Private Sub frmTester_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Carichiamo i settings
            frmMain.CaricaImpostazioni(True)

            'Set the required voice for the reading
            loVoice.Voice = loVoice.GetVoices.Item(frmMain.miIndexSpeech)


            ' Carica un aforisma
            btnIndietro.Enabled = False

            ' Imposta l'indice iniziale
            miIndiceAforisma = 1

            ' Visualizza l'indice
            txtIndice.Text = miIndiceAforisma

            msarrAforsima = frmMain.CaricaAforisma(miIndiceAforisma)
            txtAforisma.Text = msarrAforsima(0)

        Catch ex As Exception
            ScriviFileLog("frmTester_Load", Err.Number, Err.Description)
        End Try
    End Sub

    ' Legge il testo
    Private Sub btnLeggi_Click(sender As System.Object, e As System.EventArgs) Handles btnLeggi.Click
        Try
            ' Carichiamo i settings
            frmMain.CaricaImpostazioni(True)

            'Set the required voice for the reading
            loVoice.Voice = loVoice.GetVoices.Item(frmMain.miIndexSpeech)

            ' The default flag speaks synchronously, so the form does not respond until the whole
            ' aphorism has been read.
            loVoice.Speak(txtAforisma.Text, SpeechLib.SpeechVoiceSpeakFlags.SVSFDefault)

        Catch ex As Exception
            ScriviFileLog("btnLeggi_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ' Aforisma seguente
    Private Sub btnAvanti_Click(sender As System.Object, e As System.EventArgs) Handles btnAvanti.Click
        ' Settings are reloaded and the voice reselected on every action, so a voice changed
        ' elsewhere takes effect at the next step.
        Try
            ' Carichiamo i settings
            frmMain.CaricaImpostazioni(True)

            'Set the required voice for the reading
            loVoice.Voice = loVoice.GetVoices.Item(frmMain.miIndexSpeech)

            ' Riabilita i pulsanti
            btnIndietro.Enabled = True

            ' Incrementa il valore dell'indice
            miIndiceAforisma = miIndiceAforisma + 1

            ' Inserisce il numero sulla casella di testo
            txtIndice.Text = miIndiceAforisma

            ' Riabilita i pulsanti
            btnIndietro.Enabled = True
            ' Both buttons are enabled first so that only the button at a limit (1 or 96) ends up
            ' disabled.
            btnAvanti.Enabled = True

            ' Disabilita il pulsante se l'indice raggiunge il limite
            If miIndiceAforisma = frmMain.MI_BOUND_ARR_AFORISMI Then btnAvanti.Enabled = False


            ' Carica l'aforisma nella casella
            msarrAforsima = frmMain.CaricaAforisma(miIndiceAforisma)
            txtAforisma.Text = msarrAforsima(0)

            ' The async flag returns at once. SAPI queues this text behind any speech still
            ' playing from the same voice.
            loVoice.Speak(msarrAforsima(0), SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync)

        Catch ex As Exception
            ScriviFileLog("btnAvanti_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ' Aforisma precedente
    Private Sub btnIndietro_Click(sender As System.Object, e As System.EventArgs) Handles btnIndietro.Click
        Try
            ' Carichiamo i settings
            frmMain.CaricaImpostazioni(True)

            'Set the required voice for the reading
            loVoice.Voice = loVoice.GetVoices.Item(frmMain.miIndexSpeech)

            ' Riabilita i pulsanti
            btnAvanti.Enabled = True

            ' Decrementa il valore dell'indice
            miIndiceAforisma = miIndiceAforisma - 1

            ' Inserisce il numero sulla casella di testo
            txtIndice.Text = miIndiceAforisma

            ' Riabilita i pulsanti
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

            ' Disabilita il pulsante se l'indice raggiunge il limite
            If miIndiceAforisma = 1 Then btnIndietro.Enabled = False

            ' Carica l'aforisma nella casella
            msarrAforsima = frmMain.CaricaAforisma(miIndiceAforisma)
            txtAforisma.Text = msarrAforsima(0)

            loVoice.Speak(msarrAforsima(0), SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync)

        Catch ex As Exception
            ScriviFileLog("btnIndietro_Click", Err.Number, Err.Description)
        End Try
    End Sub


    ' Carica l'aforisma indicato dall'indice
    Private Sub txtIndice_LostFocus(sender As Object, e As System.EventArgs) Handles txtIndice.LostFocus
        Try
            ' Carichiamo i settings
            frmMain.CaricaImpostazioni(True)

            'Set the required voice for the reading
            loVoice.Voice = loVoice.GetVoices.Item(frmMain.miIndexSpeech)

            ' Non-numeric text makes CInt throw. The catch logs it, and the index, text and
            ' buttons keep their previous state.
            miIndiceAforisma = CInt(txtIndice.Text)

            ' Carica l'aforisma nella casella
            msarrAforsima = frmMain.CaricaAforisma(miIndiceAforisma)
            txtAforisma.Text = msarrAforsima(0)

            ' Riabilita i pulsanti
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

            ' Disabilita i pulsanti se preme gli estremi
            If miIndiceAforisma <= 1 Then btnIndietro.Enabled = False
            If miIndiceAforisma >= frmMain.MI_BOUND_ARR_AFORISMI Then btnAvanti.Enabled = False
        Catch ex As Exception
            ScriviFileLog("txtIndice_LostFocus", Err.Number, Err.Description)
        End Try
    End Sub


End Class
