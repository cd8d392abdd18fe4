''' <summary>
''' A settings dialog that stores seven values in a pipe-delimited text file in the application's
''' start folder. On load, CaricaImpostazioni reads the file back into the checkboxes, the radio
''' pair and the folder path. Every CheckedChanged handler re-enables the save button, and some also
''' enable or disable dependent controls. btnSalva_Click writes the fields in the same order the
''' loader reads them, escaping commas as "#virg#". Every handler catches its own errors and passes
''' them to ScriviFileLog instead of showing them.
''' </summary>
Public Class frmBhAvaDevatAti

    Private Sub CaricaImpostazioni()
        Try
            If System.IO.File.Exists(Application.StartupPath & "\bhava_devatati.irt") Then
                Dim sLeggiFile As String
                ' Split replaces this array, so its declared size doesn't matter. At least seven
                ' fields are needed, because index 6 is read. With fewer fields the indexing
                ' throws, the exception is logged, and any controls set before the failure keep
                ' their new values.
                Dim arrImpostazioni(1) As String
                sLeggiFile = ""
                FileOpen(1, Application.StartupPath & "\bhava_devatati.irt", OpenMode.Input)
                ' Input reads comma-delimited fields, and the loop keeps only the last one read.
                ' The whole record must therefore be a single field, which is why commas are
                ' escaped on save.
                Do While Not EOF(1)
                    Input(1, sLeggiFile)
                Loop
                ' This restores real commas, for example in a folder path, after they were escaped
                ' as "#virg#" on save.
                sLeggiFile = Replace(sLeggiFile, "#virg#", ",")
                FileClose(1)
                arrImpostazioni = Split(sLeggiFile, "|")

                ' CBool parses the "True"/"False" text that CStr produced in btnSalva_Click.
                chkOffLine.Checked = CBool(arrImpostazioni(0))
                txtFile.Text = arrImpostazioni(1)
                chkKiirtan.Checked = CBool(arrImpostazioni(2))
                ' Field 3 holds only rdbShanti's state, and rdbBhavantu is set to its opposite.
                If CBool(arrImpostazioni(3)) = True Then
                    rdbShanti.Checked = True
                    rdbBhavantu.Checked = False
                Else
                    rdbShanti.Checked = False
                    rdbBhavantu.Checked = True
                End If
                chkShantiMantra.Checked = CBool(arrImpostazioni(4))
                chkMeditazione.Checked = CBool(arrImpostazioni(5))
                chkOmLokahSamastahSukhinobhavantu.Checked = CBool(arrImpostazioni(6))
            End If
            ' Setting the controls above fires their CheckedChanged handlers, which enable save,
            ' so it is disabled again here.
            btnSalva.Enabled = False
        Catch ex As Exception
            ScriviFileLog("CaricaImpostazioni", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkMeditazione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMeditazione.CheckedChanged
        Try
            ' The Om checkbox can be edited only while meditation is on. When meditation is off,
            ' save stores False for it.
            Me.chkOmLokahSamastahSukhinobhavantu.Enabled = Me.chkMeditazione.Checked
            Me.btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkMeditazione_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            ScriviFileLog("btnAnnulla_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkKiirtan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKiirtan.CheckedChanged
        Try
            ' Both radio buttons become editable only while kiirtan is checked.
            Me.rdbShanti.Enabled = Me.chkKiirtan.Checked
            Me.rdbBhavantu.Enabled = Me.chkKiirtan.Checked
            Me.btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkKiirtan_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        Dim sScriviFile As String
        Try
            ' Offline mode needs a folder of mp3 files, so saving is refused without a path.
            If Me.txtFile.Text = "" And Me.chkOffLine.Checked Then
                MsgBox("Attenzione! Selezionare la cartella coi files mp3 da caricare.", MsgBoxStyle.Exclamation, "MivaDor.org Time")
                Exit Sub
            End If
            ' OpenMode.Output truncates the existing file.
            FileOpen(1, Application.StartupPath & "\bhava_devatati.irt", OpenMode.Output)
            ' The order must match CaricaImpostazioni. For example:
            ' "True|C:\mp3|False|True|False|True|False".
            sScriviFile = CStr(Me.chkOffLine.Checked) & "|" & Me.txtFile.Text & "|" & CStr(Me.chkKiirtan.Checked) & "|" & CStr(Me.rdbShanti.Checked) & "|" & CStr(Me.chkShantiMantra.Checked) & "|" & CStr(Me.chkMeditazione.Checked) & "|" & IIf(Me.chkMeditazione.Checked, Me.chkOmLokahSamastahSukhinobhavantu.Checked, False)
            ' A path like "a,b" is written as "a#virg#b", so Input reads it as one field.
            sScriviFile = Replace(sScriviFile, ",", "#virg#")
            Print(1, sScriviFile)
            FileClose(1)
            Me.btnSalva.Enabled = False
            Me.Close()
        Catch ex As Exception
            ScriviFileLog("btnSalva_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub rdbShanti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbShanti.CheckedChanged
        Try
            Me.btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("rdbShanti_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub rdbBhavantu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbBhavantu.CheckedChanged
        Try
            Me.btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("rdbBhavantu_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkShantiMantra_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShantiMantra.CheckedChanged
        Try
            Me.btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkShantiMantra_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkOmLokahSamastahSukhinobhavantu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOmLokahSamastahSukhinobhavantu.CheckedChanged, chkOmLokahSamastahSukhinobhavantu.CheckedChanged
        Try
            Me.btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkOmLokahSamastahSukhinobhavantu_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkOffLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOffLine.CheckedChanged
        Try
            Me.txtFile.Enabled = Me.chkOffLine.Checked
            Me.btnDirectory.Enabled = Me.chkOffLine.Checked
            If Me.chkOffLine.Checked Then
                ' The red background marks offline mode as active. Clearing it restores the save
                ' button's colour.
                Me.chkOffLine.BackColor = Color.Red
            Else
                Me.chkOffLine.BackColor = btnSalva.BackColor
            End If
            Me.btnSalva.Enabled = True
        Catch ex As Exception
            ScriviFileLog("chkOffLine_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirectory.Click
        Try
            Me.fbdCartellaMp3.ShowDialog()
            ' An empty selected path leaves the existing text unchanged.
            If Me.fbdCartellaMp3.SelectedPath <> "" Then Me.txtFile.Text = Me.fbdCartellaMp3.SelectedPath
        Catch ex As Exception
            ScriviFileLog("btnDirectory_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmBhAvaDevatAti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The offline controls are made visible only for this user name. For other users their
            ' visibility stays as set in the designer.
            If frmMain.msUsername = "utenteprova" Then
                Me.chkOffLine.Visible = True
                Me.txtFile.Visible = True
                Me.btnDirectory.Visible = True
            End If
            CaricaImpostazioni()
            ' If CaricaImpostazioni fails, it skips its own disable step, so save is disabled here
            ' as well.
            Me.btnSalva.Enabled = False
        Catch ex As Exception
            ScriviFileLog("frmBhAvaDevatAti_Load", Err.Number, Err.Description)
        End Try
    End Sub
End Class
