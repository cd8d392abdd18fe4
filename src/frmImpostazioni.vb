' Settings dialog that loads, edits and saves the user's options and a list of favourite web
' radios, each kept as a single line in a text file in the application folder. On Load it shows
' either the web radio controls or the username controls, depending on frmMain.VerificaAccesso,
' and pauses timers on frmSfondo. It then calls CaricaImpostazioni, which fills the voice list
' from SAPI, reads Impostazioni.irt and calls CaricaComboWebRadioPreferite;
' CaricaImmaginePreferite then sets the favourite button. Each edit handler enables btnSalva, and
' btnSalva_Click writes the fields back in the same order and pushes them to frmMain, frmSfondo
' and the player. Preferite.irt is shared by the combo loader, the button check and
' btnPreferite_Click, all using entries of the form name§type, each closed by "|".
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports SpeechLib
Imports System.Net

Public Class frmImpostazioni
    ''' <summary>
    ''' Set by txtWebRadio_TextChanged and cleared in Shown, so btnSalva_Click restarts the player
    ''' only after a web radio change made once the form is on screen.
    ''' </summary>
    Dim mbWebRadioChange As Boolean = False
    ''' <summary>
    ''' True when btnPreferite would add the current name, false when it would remove it; set by
    ''' CaricaImmaginePreferite and btnPreferite_Click.
    ''' </summary>
    Dim mbPreferiteAdd As Boolean = False
    ''' <summary>
    ''' Set by Annulla so that selection changes of cmbWebRadio during closing no longer copy into
    ''' txtWebRadio.
    ''' </summary>
    Dim mbClose As Boolean
    ''' <summary>
    ''' Remembers that Load had to switch off frmSfondo.tmrClickMouse, so HandleDestroyed turns it
    ''' back on only in that case.
    ''' </summary>
    Dim mbAbilitaTimerClickMouse As Boolean

    ''' <summary>
    ''' Rebuilds cmbWebRadio from the last line of Preferite.irt, binding a DataView sorted by name
    ''' with Tipologia as the value member, so SelectedValue gives the stored type of the chosen
    ''' favourite.
    ''' </summary>
    Private Sub CaricaComboWebRadioPreferite()
        Try
            Dim strReadline As String
            Dim arrReadLine() As String
            Dim dt As DataTable
            Dim drRow As DataRow
            Dim arrTemp() As String
            Dim dv As DataView

            If IO.File.Exists(Application.StartupPath & "\Preferite.irt") Then
                strReadline = ""
                cmbWebRadio.Enabled = True
                FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Input, )
                ' Only the last line read is kept, since btnPreferite_Click writes the whole list
                ' as one line.
                While Not EOF(1)
                    strReadline = LineInput(1)
                End While
                If Trim(strReadline) <> "" Then
                    arrReadLine = Split(strReadline, "|")
                    dt = New DataTable()
                    dt.Columns.Add("Descrizione", System.Type.GetType("System.String"))
                    dt.Columns.Add("Tipologia")
                    ' Every entry ends with "|", so the final split piece is the empty text after
                    ' it and is skipped. Example: "A§0|B§2|" splits into "A§0", "B§2" and "",
                    ' UBound is 2 and i runs 0 to 1.
                    For i = 0 To UBound(arrReadLine) - 1
                        arrTemp = Split(arrReadLine(i), "§")
                        If UBound(arrTemp) = 1 Then
                            drRow = dt.NewRow()
                            drRow("Descrizione") = arrTemp(0)
                            drRow("Tipologia") = arrTemp(1)
                            ' Rows go in at the top, but that order is lost anyway because the
                            ' view sorts by Descrizione.
                            dt.Rows.InsertAt(drRow, 0)
                        Else
                            drRow = dt.NewRow()
                            drRow("Descrizione") = arrTemp(0)
                            drRow("Tipologia") = 0
                            dt.Rows.InsertAt(drRow, 0)
                        End If
                    Next
                    FileClose(1)
                    dv = New DataView(dt)
                    dv.Sort = "Descrizione"
                    cmbWebRadio.DataSource = dv
                    cmbWebRadio.DisplayMember = "Descrizione"
                    cmbWebRadio.ValueMember = "Tipologia"
                Else
                    ' An empty blank line still binds an empty view, so entries shown before are
                    ' cleared from the combo.
                    Dim dtDati As New DataTable
                    dtDati.Columns.Add("Descrizione", System.Type.GetType("System.String"))
                    dtDati.Columns.Add("Tipologia")
                    Dim dvNuovo As DataView = New DataView(dtDati)
                    cmbWebRadio.DataSource = dvNuovo
                    cmbWebRadio.DisplayMember = "Descrizione"
                    cmbWebRadio.ValueMember = "Tipologia"
                    cmbWebRadio.Enabled = False
                    FileClose(1)
                End If

                ' The final enabled state follows the count of bound items, overriding what was
                ' set before reading.
                If cmbWebRadio.Items.Count > 0 Then
                    cmbWebRadio.Enabled = True
                Else
                    cmbWebRadio.Enabled = False
                End If
            Else
                cmbWebRadio.Enabled = False
            End If

            ' txtWebRadio holds the name with each "&" doubled; the combo gets it with single
            ' ampersands.
            cmbWebRadio.Text = Replace(txtWebRadio.Text, "&&", "&")
        Catch ex As Exception
            ScriviFileLog("CaricaComboWebRadioPreferite", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the current txtWebRadio name is already a favourite and sets the button
    ''' image, tooltip and mbPreferiteAdd to match.
    ''' </summary>
    Public Sub CaricaImmaginePreferite()
        Try
            If IO.File.Exists(Application.StartupPath & "\Preferite.irt") Then
                Dim strReadline As String = ""
                Dim arrReadline() As String
                Dim arrTemp() As String
                Dim bTrovato As Boolean = False
                FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Input, )
                While Not EOF(1)
                    strReadline = LineInput(1)
                End While
                FileClose(1)
                arrReadline = Split(strReadline, "|")
                ' Only the name part is compared, so the stored type does not matter here; the
                ' empty piece after the last "|" never matches a non-empty name. Example:
                ' "A§0|B§2|" with text box "B" finds a match and the button offers removal.
                For i = 0 To UBound(arrReadline)
                    arrTemp = Split(arrReadline(i), "§")
                    If arrTemp(0) = Replace(txtWebRadio.Text, "&&", "&") Then
                        bTrovato = True
                    End If
                Next
                If bTrovato Then
                    ttpPreferite.SetToolTip(btnPreferite, "Rimuovi dalle preferite")
                    btnPreferite.Image = pctPreferitiRem.Image
                    mbPreferiteAdd = False
                Else
                    ttpPreferite.SetToolTip(btnPreferite, "Aggiungi alle preferite")
                    btnPreferite.Image = pctPreferitiAdd.Image
                    mbPreferiteAdd = True
                End If
            Else
                ttpPreferite.SetToolTip(btnPreferite, "Aggiungi alle preferite")
                btnPreferite.Image = pctPreferitiAdd.Image
                mbPreferiteAdd = True
            End If
        Catch ex As Exception
            ScriviFileLog("CaricaImmaginePreferite", Err.Number, Err.Description)
        End Try
    End Sub

    'Carica le impostazioni. Le informazioni sono salvate sul file Impostazioni.irt
    Private Sub CaricaImpostazioni()
        Try
            ' Lists the installed SAPI voices; the saved setting is the SelectedIndex in this
            ' list, not the voice Id.
            Dim voice As New SpVoice
            Dim voices As ISpeechObjectTokens = voice.GetVoices("", "")

            'Add each voice to the combobox list
            Dim RowData(1) As String
            Dim ds As New DataSet
            ds.Tables.Add("SintesiVocali")
            ds.Tables("SintesiVocali").Columns.Add("Id")
            ds.Tables("SintesiVocali").Columns.Add("Descrizione")
            For i = 0 To voices.Count - 1
                ' Voices with a blank description are left out, so list positions count only the
                ' described ones.
                If Trim(voices.Item(i).GetDescription(0)) <> "" Then
                    RowData(0) = voices.Item(i).Id
                    RowData(1) = voices.Item(i).GetDescription(0)
                    'Aggiumgo i dati a DataSet
                    ds.Tables("SintesiVocali").Rows.Add(RowData)
                End If
            Next
            'Aggiungo il DataSet al ComboBox
            cmbSintesiVocali.DataSource = ds.Tables("SintesiVocali")
            cmbSintesiVocali.DisplayMember = "Descrizione"
            cmbSintesiVocali.ValueMember = "Id"
            'Carico le impostazioni salvate
            If IO.File.Exists(Application.StartupPath & "\Impostazioni.irt") Then
                ' Fields in order: 0 voice index, 1 background colour, 2 chkNascondiNomeSaggio, 3
                ' web radio name, 4 chkNascondiImmagineFaseLunare, 5 chkSaluto, 6 greeting letter,
                ' 7 txtIlTuoNome, 8 chkEkadashi, 9 chkPurnimaAmavasia, 10 web radio type, 11
                ' username, 12 text colour, 13 chkRipetiSoloOrario.
                Dim strReadline As String = ""
                FileOpen(1, Application.StartupPath & "\Impostazioni.irt", OpenMode.Input, )
                While Not EOF(1)
                    ' Input stops at commas, which is why saving turns commas into "#virg#"; the
                    ' loop keeps the last field read, the whole line when no raw comma is present.
                    Input(1, strReadline)
                End While
                strReadline = Replace(strReadline, "#virg#", ",")
                FileClose(1)
                Dim arrLine(1) As String
                arrLine = Split(strReadline, "|")
                'Sintesi vocale
                cmbSintesiVocali.SelectedIndex = CInt(arrLine(0))
                'Colore sfondo
                Dim arrColor(2) As String
                ' Colours are stored as "R.G.B" decimal components, e.g. "0.0.128", and rebuilt
                ' with Color.FromArgb.
                arrColor = Split(arrLine(1), ".")
                btnSfondo.BackColor = Color.FromArgb(CInt(arrColor(0)), CInt(arrColor(1)), CInt(arrColor(2)))
                'Nascondi nome saggio
                If UBound(arrLine) = 1 Then
                    ' Later fields may be missing from shorter lines, so each block checks UBound
                    ' and falls back to a default; e.g. a 5-field line has UBound 4, so chkSaluto
                    ' is checked and rdbNamaskar selected.
                    chkNascondiNomeSaggio.Checked = False
                Else
                    chkNascondiNomeSaggio.Checked = CBool(arrLine(2))
                End If
                'Carico l'elenco delle web radio preferite
                CaricaComboWebRadioPreferite()
                'Web radio
                If UBound(arrLine) <= 2 Then
                Else
                    ' The combo is loaded just before this, so its rebinding cannot overwrite the
                    ' stored name written here.
                    txtWebRadio.Text = arrLine(3)
                    txtWebRadio.Text = Replace(txtWebRadio.Text, "&", "&&")
                    cmbWebRadio.Text = arrLine(3)
                End If
                'Nascondi immagine fase lunare
                If UBound(arrLine) <= 3 Then
                    chkNascondiImmagineFaseLunare.Checked = False
                Else
                    chkNascondiImmagineFaseLunare.Checked = CBool(arrLine(4))
                End If
                'Saluto
                If UBound(arrLine) <= 4 Then
                    chkSaluto.Checked = True
                Else
                    chkSaluto.Checked = CBool(arrLine(5))
                End If
                'Tipologia Saluto
                If UBound(arrLine) <= 5 Then
                    rdbNamaskar.Checked = True
                Else
                    ' A letter other than n, g or f, including the empty one saved when no option
                    ' is checked, leaves the radio buttons unchanged.
                    If arrLine(6) = "n" Then
                        rdbNamaskar.Checked = True
                    ElseIf arrLine(6) = "g" Then
                        rdbGiapponese.Checked = True
                    ElseIf arrLine(6) = "f" Then
                        rdbFormale.Checked = True
                    End If
                End If
                'Testo nome saluto
                If UBound(arrLine) <= 6 Then
                    txtIlTuoNome.Text = ""
                Else
                    txtIlTuoNome.Text = arrLine(7)
                End If
                'Ekadashi
                If UBound(arrLine) <= 7 Then
                    chkEkadashi.Checked = True
                Else
                    chkEkadashi.Checked = CBool(arrLine(8))
                End If
                'Purnima/Amavasia
                If UBound(arrLine) <= 8 Then
                    chkPurnimaAmavasia.Checked = True
                Else
                    chkPurnimaAmavasia.Checked = CBool(arrLine(9))
                End If
                'Web radio tipologia
                If UBound(arrLine) <= 9 Then
                    ' The type goes into txtWebRadio.Tag, which saving and btnPreferite_Click
                    ' write back, and into frmWebRadio.Tipologia; an empty field becomes 0 only
                    ' for the latter.
                    txtWebRadio.Tag = 0
                    frmWebRadio.Tipologia = 0
                Else
                    txtWebRadio.Tag = arrLine(10)
                    If arrLine(10) = "" Then
                        frmWebRadio.Tipologia = 0
                    Else
                        frmWebRadio.Tipologia = arrLine(10)
                    End If
                End If
                'Username
                If UBound(arrLine) <= 10 Then
                    txtUsername.Text = ""
                Else
                    txtUsername.Text = arrLine(11)
                End If
                'Colore testo
                If UBound(arrLine) <= 11 Then
                    btnTestoTimer.BackColor = Color.White
                Else
                    Dim arrColorTesto(2) As String
                    arrColorTesto = Split(arrLine(12), ".")
                    btnTestoTimer.BackColor = Color.FromArgb(CInt(arrColorTesto(0)), CInt(arrColorTesto(1)), CInt(arrColorTesto(2)))
                End If
                'Ripeti solo l'orario
                If UBound(arrLine) <= 12 Then
                    chkRipetiSoloOrario.Checked = False
                Else
                    chkRipetiSoloOrario.Checked = CBool(arrLine(13))
                End If
            Else
                ' With no settings file, only these two boxes are set; the other controls keep
                ' their designer values.
                chkEkadashi.Checked = True
                chkPurnimaAmavasia.Checked = True
            End If
            ' Disabled last because the control updates above fire change handlers that enable it;
            ' Save stays off until the user edits something.
            btnSalva.Enabled = False
        Catch ex As Exception
            ScriviFileLog("CaricaImpostazioni", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmImpostazioni_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Stops any sound played through My.Computer.Audio before the form is disposed.
            My.Computer.Audio.Stop()
            Me.Dispose()
        Catch ex As Exception
            ScriviFileLog("frmImpostazioni_FormClosed", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmImpostazioni_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        Try
            ' The cursor timer of frmSfondo is paused while this dialog exists and resumed in
            ' HandleDestroyed.
            If gbFrmSfondoOpen Then
                frmSfondo.tmrShowCursor.Enabled = False
            End If
        Catch ex As Exception
            ScriviFileLog("frmImpostazioni_HandleCreated", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmImpostazioni_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        Try
            ' Restores the mouse-click timer only if Load switched it off.
            If mbAbilitaTimerClickMouse Then
                frmSfondo.tmrClickMouse.Enabled = True
            End If
            If gbFrmSfondoOpen Then
                frmSfondo.tmrShowCursor.Enabled = True
            End If
        Catch ex As Exception
            ScriviFileLog("frmImpostazioni_HandleDestroyed", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmImpostazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Pauses frmSfondo's mouse-click timer for the life of the dialog and records that in
            ' mbAbilitaTimerClickMouse.
            If frmSfondo.tmrClickMouse.Enabled Then
                ' Disabilito il timer del click del mouse
                frmSfondo.tmrClickMouse.Enabled = False
                mbAbilitaTimerClickMouse = True
            End If
            lblNomeWebRadio.Visible = frmMain.VerificaAccesso
            txtWebRadio.Visible = frmMain.VerificaAccesso
            cmbWebRadio.Visible = frmMain.VerificaAccesso
            btnPreferite.Visible = frmMain.VerificaAccesso
            btnWebRadio.Visible = frmMain.VerificaAccesso
            ' Username controls appear exactly when the web radio controls are hidden.
            If Not frmMain.VerificaAccesso Then
                lblUsername.Visible = True
                txtUsername.Visible = True
            Else
                lblUsername.Visible = False
                txtUsername.Visible = False
            End If
            ' Default name, kept only when the settings line has no field 3; the TextChanged it
            ' raises is undone by the Shown handler.
            txtWebRadio.Text = "Awakening Spirit Radio"
            CaricaImpostazioni()
            CaricaImmaginePreferite()
        Catch ex As Exception
            ScriviFileLog("frmImpostazioni_Load", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Try
            ' Set before Close so the combo handler ignores selection events raised while the form
            ' goes away.
            mbClose = True
            Me.Close()
        Catch ex As Exception
            ScriviFileLog("btnAnnulla_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        Try
            Dim sDati As String
            Dim sTipologiaSaluto As String = ""
            ' The last checked option wins; with none checked the field is saved empty.
            If rdbNamaskar.Checked Then
                sTipologiaSaluto = "n"
            End If
            If rdbGiapponese.Checked Then
                sTipologiaSaluto = "g"
            End If
            If rdbFormale.Checked Then
                sTipologiaSaluto = "f"
            End If
            ' OpenMode.Output replaces the whole file with the single line built below.
            FileOpen(1, Application.StartupPath & "\Impostazioni.irt", OpenMode.Output, )
            ' Field order must match the indexes read by CaricaImpostazioni; booleans are written
            ' as "True" or "False", which CBool reads back, and the web radio name with single
            ' ampersands.
            sDati = cmbSintesiVocali.SelectedIndex & "|" & btnSfondo.BackColor.R & "." & btnSfondo.BackColor.G & "." & btnSfondo.BackColor.B & "|" & chkNascondiNomeSaggio.Checked & "|" & Replace(txtWebRadio.Text, "&&", "&") & "|" & chkNascondiImmagineFaseLunare.Checked & "|" & chkSaluto.Checked & "|" & sTipologiaSaluto & "|" & Trim(txtIlTuoNome.Text) & "|" & chkEkadashi.Checked & "|" & chkPurnimaAmavasia.Checked & "|" & txtWebRadio.Tag & "|" & txtUsername.Text & "|" & btnTestoTimer.BackColor.R & "." & btnTestoTimer.BackColor.G & "." & btnTestoTimer.BackColor.B & "|" & chkRipetiSoloOrario.Checked
            ' Commas are encoded so the Input call in CaricaImpostazioni reads the line as one
            ' field.
            sDati = Replace(sDati, ",", "#virg#")
            Print(1, sDati)
            FileClose(1)

            ' frmMain is told to reload its settings only after the file has been written and
            ' closed.
            frmMain.CaricaImpostazioni(True)
            frmMain.DataDigiuno(False, True)
            ' Background and screens are refreshed only while frmSfondo is open and its
            ' IndiceSfondo is negative.
            If gbFrmSfondoOpen And frmSfondo.IndiceSfondo < 0 Then
                frmSfondo.CambiaSfondo()
                frmSfondo.GestisciSchermi()
            End If
            btnSalva.Enabled = False

            ' The player URL is changed only when the web radio text was edited and frmMain
            ' reports a radio playing.
            If mbWebRadioChange Then
                If frmMain.PlayWebRadio Then
                    ' Tag selects how the name becomes a URL: 0 through frmMain.CaricaWebRadio, 1
                    ' through frmMain.CaricaKiirtan, 2 used as the URL itself; other values leave
                    ' the player unchanged.
                    Select Case txtWebRadio.Tag
                        Case 0
                            frmPlayer.wmpPlayer.URL = frmMain.CaricaWebRadio(Replace(txtWebRadio.Text, "&&", "&"))
                        Case 1
                            frmPlayer.wmpPlayer.URL = frmMain.CaricaKiirtan(Replace(txtWebRadio.Text, "&&", "&"))
                        Case 2
                            frmPlayer.wmpPlayer.URL = Replace(txtWebRadio.Text, "&&", "&")
                    End Select
                    ' Names of 64 characters or more are cut to 62 plus an ellipsis, so the tray
                    ' text is at most 63 characters.
                    If Len(Replace(txtWebRadio.Text, "&&", "&")) >= 64 Then
                        frmMain.ntfTrayIcon.Text = Mid(Replace(txtWebRadio.Text, "&&", "&"), 1, 62) & "…"
                    Else
                        frmMain.ntfTrayIcon.Text = Replace(txtWebRadio.Text, "&&", "&")
                    End If
                End If
            End If
            'Carico le informazioni dell'utente
            frmMain.CaricaHTML("http://www.portale.example/accessi.aspx?a=True&s=MivaDor.org TIME&u=" & txtUsername.Text & "&i=" & System.Net.Dns.GetHostEntry(System.Windows.Forms.SystemInformation.ComputerName).AddressList(0).ToString)
            frmMain.mnuPlayWebRadio.Visible = frmMain.VerificaAccesso
            frmMain.mnuStopWebRadio.Visible = False
            ' Passes the type of the favourite selected in the combo to frmWebRadio.
            frmWebRadio.Tipologia = cmbWebRadio.SelectedValue
            Me.Close()
        Catch ex As Exception
            ScriviFileLog("btnSalva_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub cmbSintesiVocali_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSintesiVocali.SelectedIndexChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("cmbSintesiVocali_SelectedIndexChanged", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared colour dialog on the current colour; Cancel leaves the button and btnSalva
    ''' as they were.
    ''' </summary>
    Private Sub btnSfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSfondo.Click
        Try
            clrTesto.Color = btnSfondo.BackColor
            If clrTesto.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                btnSfondo.BackColor = clrTesto.Color
                btnSalva.Enabled = True
            End If
        Catch ex As Exception
            ScriviFileLog("btnSfondo_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkNascondiNomeSaggio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNascondiNomeSaggio.CheckedChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkNascondiNomeSaggio_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmImpostazioni_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Load changes txtWebRadio, which sets this flag, so it is cleared once the form is
            ' shown and only later edits count.
            mbWebRadioChange = False
        Catch ex As Exception
            ScriviFileLog("frmImpostazioni_Shown", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnWebRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWebRadio.Click
        Try
            Dim sWebRadio As String
            ' Tag may be Nothing, empty or a DataRowView copied from SelectedValue by
            ' cmbWebRadio_SelectedIndexChanged; each of these is passed as type 0.
            If IsNothing(txtWebRadio.Tag) Then
                frmWebRadio.Tipologia = 0
            ElseIf txtWebRadio.Tag.ToString = "System.Data.DataRowView" Then
                frmWebRadio.Tipologia = 0
            ElseIf txtWebRadio.Tag.ToString = "" Then
                frmWebRadio.Tipologia = 0
            Else
                frmWebRadio.Tipologia = txtWebRadio.Tag
            End If

            sWebRadio = Replace(txtWebRadio.Text, "&&", "&")
            frmWebRadio.WebRadio = Replace(txtWebRadio.Text, "&&", "&")
            frmWebRadio.ShowDialog()

            ' The text box changes only when the dialog returns a non-empty name different from
            ' the one passed in, doubling its ampersands again.
            If frmWebRadio.WebRadio <> "" And frmWebRadio.WebRadio <> sWebRadio Then
                txtWebRadio.Text = Replace(frmWebRadio.WebRadio, "&", "&&")
            End If

            ' The name may have changed, so the favourite button is recomputed.
            CaricaImmaginePreferite()
        Catch ex As Exception
            ScriviFileLog("btnWebRadio_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkNascondiImmagineFaseLunare_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNascondiImmagineFaseLunare.CheckedChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkNascondiImmagineFaseLunare", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnPreferite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreferite.Click
        Try
            Dim bTmp As Boolean
            Dim sTmpWebRadio As String
            ' Adding appends "name§type|" to the existing line, or creates the file with that
            ' single entry.
            If mbPreferiteAdd Then
                If IO.File.Exists(Application.StartupPath & "\Preferite.irt") Then
                    Dim strReadline As String = ""
                    FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Input, )
                    While Not EOF(1)
                        strReadline = LineInput(1)
                    End While
                    FileClose(1)
                    FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Output, )
                    ' The new entry is appended to the line read, commas included.
                    Print(1, strReadline & Replace(txtWebRadio.Text, "&&", "&") & "§" & txtWebRadio.Tag & "|")
                    FileClose(1)
                    btnPreferite.Image = pctPreferitiRem.Image
                    mbPreferiteAdd = False
                Else
                    FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Output, )
                    Print(1, Replace(txtWebRadio.Text, "&&", "&") & "§" & txtWebRadio.Tag & "|")
                    FileClose(1)
                    btnPreferite.Image = pctPreferitiRem.Image
                    mbPreferiteAdd = False
                End If
            Else
                Dim strReadline As String = ""
                FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Input, )
                While Not EOF(1)
                    strReadline = LineInput(1)
                End While
                FileClose(1)
                ' This removes only entries whose name and type both match exactly, from the "|"
                ' before them to the one after. If the same name is stored with a different type,
                ' that entry stays in the file.
                strReadline = Mid(Replace("|" & strReadline, "|" & Replace(txtWebRadio.Text, "&&", "&") & "§" & txtWebRadio.Tag & "|", "|"), 2)
                FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Output, )
                Print(1, strReadline)
                FileClose(1)
                btnPreferite.Image = pctPreferitiAdd.Image
                mbPreferiteAdd = True
            End If
            ' Rebinding the combo can raise cmbWebRadio_SelectedIndexChanged, which rewrites
            ' txtWebRadio and mbPreferiteAdd, so both are saved here and put back, and the image
            ' is set from the restored flag.
            bTmp = mbPreferiteAdd
            sTmpWebRadio = txtWebRadio.Text
            CaricaComboWebRadioPreferite()
            txtWebRadio.Text = sTmpWebRadio
            mbPreferiteAdd = bTmp
            If mbPreferiteAdd Then
                btnPreferite.Image = pctPreferitiAdd.Image
            Else
                btnPreferite.Image = pctPreferitiRem.Image
            End If
        Catch ex As Exception
            ScriviFileLog("btnPreferite_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub cmbWebRadio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWebRadio.Click
        Try
            ' Replaces the selected part of the combo's edit text with the text box content.
            cmbWebRadio.SelectedText = txtWebRadio.Text
        Catch ex As Exception
            ScriviFileLog("cmbWebRadio_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub cmbWebRadio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWebRadio.SelectedIndexChanged
        Try
            ' Copies the chosen favourite's type into Tag and its name, with ampersands doubled,
            ' into the text box, then updates the favourite button.
            If Not mbClose Then
                txtWebRadio.Tag = cmbWebRadio.SelectedValue
                txtWebRadio.Text = Replace(cmbWebRadio.Text, "&", "&&")
                CaricaImmaginePreferite()
            End If
        Catch ex As Exception
            ScriviFileLog("cmbWebRadio_SelectedIndexChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub txtWebRadio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebRadio.TextChanged
        Try
            ' Any name change enables Save and marks the web radio as changed for btnSalva_Click.
            btnSalva.Enabled = True
            mbWebRadioChange = True
        Catch ex As Exception
            ScriviFileLog("txtWebRadio_TextChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub txtWebRadio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebRadio.Click
        Try
            ' The text box acts as the face of the combo, opening or closing its list when
            ' favourites exist.
            If cmbWebRadio.Enabled Then
                cmbWebRadio.DroppedDown = Not cmbWebRadio.DroppedDown
            End If
        Catch ex As Exception
            ScriviFileLog("txtWebRadio_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub rdbNamaskar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbNamaskar.CheckedChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("rdbNamaskar_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub rdbFormale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFormale.CheckedChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("rdbFormale_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub txtIlTuoNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIlTuoNome.TextChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("txtIlTuoNome_TextChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkSaluto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaluto.CheckedChanged
        Try
            ' The greeting options and name box can be edited only while chkSaluto is checked.
            rdbNamaskar.Enabled = chkSaluto.Checked
            rdbGiapponese.Enabled = chkSaluto.Checked
            rdbFormale.Enabled = chkSaluto.Checked
            txtIlTuoNome.Enabled = chkSaluto.Checked
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkSaluto_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkEkadashi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEkadashi.CheckedChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkEkadashi_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkPurnimaAmavasia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPurnimaAmavasia.CheckedChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkPurnimaAmavasia_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub txtUsername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("txtUsername_TextChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnSveglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSveglia.Click
        ' The alarm timer of frmMain is off while frmSveglia is shown modally and is switched on
        ' when it returns.
        frmMain.tmrSveglia.Enabled = False
        frmSveglia.ShowDialog()
        frmMain.tmrSveglia.Enabled = True
    End Sub

    Private Sub btnTestoTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestoTimer.Click
        Try
            ' Same colour dialog as btnSfondo, here for the colour saved as field 12.
            clrTesto.Color = btnTestoTimer.BackColor
            If clrTesto.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                btnTestoTimer.BackColor = clrTesto.Color
                btnSalva.Enabled = True
            End If
        Catch ex As Exception
            ScriviFileLog("btnTestoTimer_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkRipetiSoloOrario_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRipetiSoloOrario.CheckedChanged
        Try
            btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkRipetiSoloOrario_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

End Class
