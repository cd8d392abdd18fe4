' Keeps a list of alarms in the pipe-delimited file Sveglia.irt beside the executable, shows them
' in grdSveglia and edits one at a time in the form's controls. CaricaGriglia turns each file line
' into a grid row, CaricaDati copies the current row into the controls, and Salva rewrites the
' whole file from the grid, adding the form values when a new alarm is saved. The string
' msStatoForm selects between new, edit and delete behaviour. mbLoad is raised around programmatic
' changes so that change handlers leave Save alone and grid events do not reload the controls.
' Save starts disabled in each state, and a later change to a control enables it.
Imports System.IO

Public Class frmSveglia
    ''' <summary>
    ''' Current mode. "Nuovo" appends the form as a new line on save, "Modifica" writes the form
    ''' into the selected row, and "Elimina", set only by btnElimina_Click, saves the grid as it
    ''' stands.
    ''' </summary>
    Dim msStatoForm As String
    ''' <summary>
    ''' Raised while code fills the grid or the controls, so the change handlers leave btnSalva
    ''' alone and CellEnter does not reload the form. It starts True so the handlers stay quiet
    ''' until the form load lowers it.
    ''' </summary>
    Dim mbLoad As Boolean = True

    ''' <summary>
    ''' Resets the editor to a blank alarm for the current moment, with the alarm flag on and every
    ''' weekday off. Errors are logged instead of raised.
    ''' </summary>
    Private Sub PulisciControlli()
        Try
            dttSveglia.Value = Now()
            txtOra.Text = "00"
            txtMinuti.Text = "00"
            txtDescrizione.Text = ""
            chkLun.Checked = False
            chkMar.Checked = False
            chkMer.Checked = False
            chkGio.Checked = False
            chkVen.Checked = False
            chkSab.Checked = False
            chkDom.Checked = False
            chkSveglia.Checked = True
            chkWebRadio.Checked = False
        Catch ex As Exception
            ScriviFileLog("PulisciControlli", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Both states leave btnSalva disabled, so Save waits for the next user change. In "Nuovo" the
    ''' controls are cleared before Save is disabled, because clearing fires the change handlers,
    ''' which would otherwise leave Save enabled. Any other state string changes nothing.
    ''' </summary>
    Private Sub SetStatoForm(ByVal psStato As String)
        Try
            Select Case psStato
                Case "Nuovo"
                    Call PulisciControlli()
                    btnSalva.Enabled = False
                    btnElimina.Enabled = False
                    msStatoForm = "Nuovo"
                    dttSveglia.Focus()
                Case "Modifica"
                    btnSalva.Enabled = False
                    btnElimina.Enabled = True
                    msStatoForm = "Modifica"
                    dttSveglia.Focus()
            End Select

        Catch ex As Exception
            ScriviFileLog("SetStatoForm(" & psStato & ")", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid with mbLoad raised so that adding rows does not load a row into the form,
    ''' then opens in new-alarm mode.
    ''' </summary>
    Private Sub frmSveglia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mbLoad = True
        Call CaricaGriglia()
        mbLoad = False
        Call SetStatoForm("Nuovo")
    End Sub

    Private Sub btnNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovo.Click
        Call SetStatoForm("Nuovo")
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the file, and the grid stays empty if the file is absent. Each line
    ''' holds date, hour, minute, description, seven day flags, the alarm flag and the radio flag.
    ''' Column 0 joins date, a space, hour, a colon and minute, so hour "07" and minute "30" end the
    ''' cell with " 07:30".
    ''' </summary>
    Private Sub CaricaGriglia()
        grdSveglia.Rows.Clear()
        If File.Exists(Application.StartupPath & "\Sveglia.irt") Then
            Dim lsLinea As String = ""
            Dim i As Integer
            Dim lsCampi() As String
            ' File number 1 is also used by Salva, and the error handlers of btnSalva_Click and
            ' btnElimina_Click close it.
            FileOpen(1, Application.StartupPath & "\Sveglia.irt", OpenMode.Input)
            i = 0
            While Not EOF(1)
                lsLinea = LineInput(1)
                lsCampi = Split(lsLinea, "|")
                ' A line with fewer than 13 fields, such as an empty last line, is passed over.
                If UBound(lsCampi) < 12 Then Continue While
                ' Rows.Add appends, and i counts only the rows added, so i always indexes the row
                ' just created, even when short lines are skipped.
                grdSveglia.Rows.Add()
                grdSveglia.Rows(i).Cells(0).Value = lsCampi(0) & " " & lsCampi(1) & ":" & lsCampi(2)
                grdSveglia.Rows(i).Cells(1).Value = lsCampi(3)
                ' IIf turns each "True"/"False" field into a Boolean. A set day gives its letter
                ' and a space, and a clear day gives a dash. Monday and Wednesday on with the rest
                ' off gives "L – M – – – –". Salva and CaricaDati split this text on spaces and
                ' read the seven tokens by position, which keeps the two "M" days apart.
                grdSveglia.Rows(i).Cells(2).Value = _
                                                    IIf(lsCampi(4), "L ", "– ") & _
                                                    IIf(lsCampi(5), "M ", "– ") & _
                                                    IIf(lsCampi(6), "M ", "– ") & _
                                                    IIf(lsCampi(7), "G ", "– ") & _
                                                    IIf(lsCampi(8), "V ", "– ") & _
                                                    IIf(lsCampi(9), "S ", "– ") & _
                                                    IIf(lsCampi(10), "D", "–")
                ' The two flags stay as their file text, "True" or "False".
                grdSveglia.Rows(i).Cells(3).Value = lsCampi(11)
                grdSveglia.Rows(i).Cells(4).Value = lsCampi(12)
                i += 1
            End While
            ' Column 0 holds text, so the descending sort follows the characters of the date and
            ' time text, not calendar order.
            grdSveglia.Sort(grdSveglia.Columns(0), System.ComponentModel.ListSortDirection.Descending)
            FileClose(1)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the description has non-blank text. Otherwise it warns, focuses the
    ''' box and returns False, and an exception is logged and also yields False.
    ''' </summary>
    Private Function CampiObbligatori() As Boolean
        Dim lbRitorno As Boolean = False
        Try
            If txtDescrizione.Text.Trim = "" Then
                MsgBox("ATTENZIONE! Descrizione è un campo obbligatorio.", MsgBoxStyle.Exclamation, "MivaDor.org Time")
                txtDescrizione.Focus()
                Return False
            End If
            lbRitorno = True
        Catch ex As Exception
            ScriviFileLog("CampiObbligatori", Err.Number, Err.Description)
        End Try
        Return lbRitorno
    End Function

    ''' <summary>
    ''' Output mode truncates the file, and the whole grid is then written back. In "Modifica" the
    ''' selected row is updated first, before the file is opened, so the edit is included. In "Nuovo" the form values are added
    ''' as one more line. In "Elimina" neither step runs, so only the remaining rows are saved.
    ''' </summary>
    Private Sub Salva()
        ' When validation fails, nothing is written and the mode is unchanged.
        If CampiObbligatori() Then
            ' Pads to two digits, for example "7" becomes "07", so the hour and minute stay at
            ' characters 12 and 15 of column 0. An emptied box counts as "00".
            txtOra.Text = Format(Val(txtOra.Text), "00")
            txtMinuti.Text = Format(Val(txtMinuti.Text), "00")
            Dim lsCampi() As String
            Dim i As Integer
            If msStatoForm = "Modifica" Then
                ' Writes the form back into the selected cells in the same layout CaricaGriglia
                ' builds, so the rewrite below includes the edit.
                grdSveglia.SelectedCells.Item(0).Value = dttSveglia.Value.Date & " " & txtOra.Text & ":" & txtMinuti.Text
                grdSveglia.SelectedCells.Item(1).Value = txtDescrizione.Text
                grdSveglia.SelectedCells.Item(2).Value = _
                                                    IIf(chkLun.Checked, "L ", "– ") & _
                                                    IIf(chkMar.Checked, "M ", "– ") & _
                                                    IIf(chkMer.Checked, "M ", "– ") & _
                                                    IIf(chkGio.Checked, "G ", "– ") & _
                                                    IIf(chkVen.Checked, "V ", "– ") & _
                                                    IIf(chkSab.Checked, "S ", "– ") & _
                                                    IIf(chkDom.Checked, "D ", "– ")
                grdSveglia.SelectedCells.Item(3).Value = chkSveglia.Checked
                grdSveglia.SelectedCells.Item(4).Value = chkWebRadio.Checked
            End If
            FileOpen(1, Application.StartupPath & "\Sveglia.irt", OpenMode.Output)
            If grdSveglia.Rows.Count > 0 Then
                For i = 0 To grdSveglia.Rows.Count - 1
                    ' Each row is turned back into a file line. The date is the first 10
                    ' characters of column 0, the hour is characters 12-13 and the minute is
                    ' 15-16, and each day token is compared with its letter. The line ends with an
                    ' extra "|" before CRLF, which adds one empty field that CaricaGriglia
                    ' ignores.
                    lsCampi = Split(grdSveglia.Rows(i).Cells(2).Value.ToString, " ")
                    Print(1, Mid(grdSveglia.Rows(i).Cells(0).Value.ToString, 1, 10) & _
                    "|" & Mid(grdSveglia.Rows(i).Cells(0).Value.ToString, 12, 2) & _
                    "|" & Mid(grdSveglia.Rows(i).Cells(0).Value.ToString, 15, 2) & _
                    "|" & grdSveglia.Rows(i).Cells(1).Value.ToString & _
                    "|" & IIf(lsCampi(0) = "L", True, False) & _
                    "|" & IIf(lsCampi(1) = "M", True, False) & _
                    "|" & IIf(lsCampi(2) = "M", True, False) & _
                    "|" & IIf(lsCampi(3) = "G", True, False) & _
                    "|" & IIf(lsCampi(4) = "V", True, False) & _
                    "|" & IIf(lsCampi(5) = "S", True, False) & _
                    "|" & IIf(lsCampi(6) = "D", True, False) & _
                    "|" & grdSveglia.Rows(i).Cells(3).Value.ToString & _
                    "|" & grdSveglia.Rows(i).Cells(4).Value.ToString & _
                    "|" & vbCrLf)
                Next
            End If
            If msStatoForm = "Nuovo" Then
                ' In new mode the form values follow as the last line with no line ending, and the
                ' next save rewrites that line from the grid with one.
                Print(1, dttSveglia.Value.Date & "|" & txtOra.Text & "|" & txtMinuti.Text & "|" & txtDescrizione.Text & "|" & _
                      chkLun.Checked & "|" & chkMar.Checked & "|" & chkMer.Checked & "|" & chkGio.Checked & "|" & _
                      chkVen.Checked & "|" & chkSab.Checked & "|" & chkDom.Checked & "|" & chkSveglia.Checked & "|" & chkWebRadio.Checked)
            End If
            FileClose(1)
            ' After a new or edited alarm is saved, the form stays in edit mode for that alarm,
            ' while "Elimina" is left as it is.
            Select Case msStatoForm
                Case "Nuovo", "Modifica"
                    msStatoForm = "Modifica"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds the form's values in the same layout Salva writes, trailing "|" included, and selects
    ''' each grid row whose rebuilt line matches. This reselects the alarm just saved. With
    ''' duplicate rows, every match is made current in turn, so the last one stays current.
    ''' </summary>
    Private Sub SelezionaRiga()
        Dim lsStr As String = dttSveglia.Value.Date & "|" & txtOra.Text & "|" & txtMinuti.Text & "|" & txtDescrizione.Text & "|" & _
                      chkLun.Checked & "|" & chkMar.Checked & "|" & chkMer.Checked & "|" & chkGio.Checked & "|" & _
                      chkVen.Checked & "|" & chkSab.Checked & "|" & chkDom.Checked & "|" & chkSveglia.Checked & "|" & chkWebRadio.Checked & "|"
        Dim lsCampi() As String
        Dim i As Integer
        Dim lsRiga As String
        For i = 0 To grdSveglia.Rows.Count - 1
            lsCampi = Split(grdSveglia.Rows(i).Cells(2).Value.ToString, " ")
            lsRiga = Mid(grdSveglia.Rows(i).Cells(0).Value.ToString, 1, 10) & _
            "|" & Mid(grdSveglia.Rows(i).Cells(0).Value.ToString, 12, 2) & _
            "|" & Mid(grdSveglia.Rows(i).Cells(0).Value.ToString, 15, 2) & _
            "|" & grdSveglia.Rows(i).Cells(1).Value.ToString & _
            "|" & IIf(lsCampi(0) = "L", True, False) & _
            "|" & IIf(lsCampi(1) = "M", True, False) & _
            "|" & IIf(lsCampi(2) = "M", True, False) & _
            "|" & IIf(lsCampi(3) = "G", True, False) & _
            "|" & IIf(lsCampi(4) = "V", True, False) & _
            "|" & IIf(lsCampi(5) = "S", True, False) & _
            "|" & IIf(lsCampi(6) = "D", True, False) & _
            "|" & grdSveglia.Rows(i).Cells(3).Value.ToString & _
            "|" & grdSveglia.Rows(i).Cells(4).Value.ToString & _
            "|"
            If lsStr = lsRiga Then
                grdSveglia.ClearSelection()
                grdSveglia.CurrentCell = grdSveglia.Item(0, i)
                grdSveglia.CurrentRow.Selected = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves, then reloads the grid from the file with mbLoad raised. In edit mode it then
    ''' reselects the saved alarm and disables Save again through SetStatoForm.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        Try
            Call Salva()
            mbLoad = True
            Call CaricaGriglia()
            mbLoad = False
            If msStatoForm = "Modifica" Then
                Call SelezionaRiga()

                Call SetStatoForm(msStatoForm)
            End If

        Catch ex As Exception
            ' Closes file number 1 in case the failure happened while Salva had it open.
            FileClose(1)
            ScriviFileLog("btnSalva_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while mbLoad is raised, so filling or trimming the grid does not overwrite the
    ''' controls.
    ''' </summary>
    Private Sub grdSveglia_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSveglia.CellEnter
        If Not mbLoad Then
            Call grdSvegliaCellEnter()
        End If
    End Sub

    ''' <summary>
    ''' Loads the current row into the controls with mbLoad raised, so the change handlers and
    ''' further CellEnter events stay quiet. It then switches to edit mode, which disables Save.
    ''' </summary>
    Private Sub grdSvegliaCellEnter()
        If Not mbLoad Then
            Me.Cursor = Cursors.WaitCursor
            mbLoad = True
            Call CaricaDati()
            mbLoad = False
            Call SetStatoForm("Modifica")
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CaricaDati()
        grdSveglia.CurrentRow.Selected = True
        ' Reads the date as the first 10 characters of column 0, the hour as characters 12-13 and
        ' the minute as 15-16, matching the layout CaricaGriglia builds.
        dttSveglia.Value = CDate(Mid(grdSveglia.SelectedCells.Item(0).Value.ToString, 1, 10))
        txtOra.Text = Mid(grdSveglia.SelectedCells.Item(0).Value.ToString, 12, 2)
        txtMinuti.Text = Mid(grdSveglia.SelectedCells.Item(0).Value.ToString, 15, 2)
        txtDescrizione.Text = grdSveglia.SelectedCells.Item(1).Value.ToString
        ' Splits the day text on spaces into seven tokens, and a day is checked only when its
        ' token equals its own letter.
        Dim lsCampi() As String = Split(grdSveglia.SelectedCells.Item(2).Value.ToString, " ")
        chkLun.Checked = IIf(lsCampi(0) = "L", True, False)
        chkMar.Checked = IIf(lsCampi(1) = "M", True, False)
        chkMer.Checked = IIf(lsCampi(2) = "M", True, False)
        chkGio.Checked = IIf(lsCampi(3) = "G", True, False)
        chkVen.Checked = IIf(lsCampi(4) = "V", True, False)
        chkSab.Checked = IIf(lsCampi(5) = "S", True, False)
        chkDom.Checked = IIf(lsCampi(6) = "D", True, False)
        ' The flag cells hold "True"/"False" text from the file, or a Boolean after an edit, and
        ' each converts to the check state on assignment.
        chkSveglia.Checked = grdSveglia.SelectedCells.Item(3).Value
        chkWebRadio.Checked = grdSveglia.SelectedCells.Item(4).Value
    End Sub

    ''' <summary>
    ''' Like the other change handlers below, a user change enables Save, while changes made under
    ''' mbLoad do not.
    ''' </summary>
    Private Sub dttSveglia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dttSveglia.ValueChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub txtOra_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOra.KeyPress
        Dim lnKeyAscii As Int16
        Dim lsPresente As String
        lnKeyAscii = Asc(e.KeyChar)
        ' Only digits, backspace (8) and code 24 pass, and every other key is replaced by
        ' character 0 in the final assignment.
        If lnKeyAscii < 48 And lnKeyAscii <> 24 And lnKeyAscii <> 8 Then
            lnKeyAscii = 0
        ElseIf lnKeyAscii > 57 Then
            lnKeyAscii = 0
        End If
        ' A leading zero is refused while the box is empty.
        If e.KeyChar = "0" And txtOra.TextLength = 0 Then
            lnKeyAscii = 0
        End If
        lsPresente = txtOra.Text
        ' With text selected, the typed key is taken to replace it, so only the key itself is
        ' checked.
        If txtOra.SelectionLength > 0 Then
            lsPresente = ""
        End If
        ' The candidate is the current text with the key appended at the end. "2" then "5" gives
        ' 25, which is over 23 and refused, while "1" then "9" gives 19 and passes. Backspace
        ' makes the candidate non-numeric, so it is never refused here.
        If IsNumeric(lsPresente & e.KeyChar) Then
            If CInt(lsPresente & e.KeyChar) > 23 Then
                lnKeyAscii = 0
            End If
        End If
        e.KeyChar = Chr(lnKeyAscii)
    End Sub

    Private Sub txtOra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOra.TextChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter as txtOra_KeyPress with a limit of 59. "5" then "9" passes, while "6"
    ''' then "0" gives 60 and is refused.
    ''' </summary>
    Private Sub txtMinuti_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinuti.KeyPress
        Dim lnKeyAscii As Int16
        Dim lsPresente As String
        lnKeyAscii = Asc(e.KeyChar)
        If lnKeyAscii < 48 And lnKeyAscii <> 24 And lnKeyAscii <> 8 Then
            lnKeyAscii = 0
        ElseIf lnKeyAscii > 57 Then
            lnKeyAscii = 0
        End If
        If e.KeyChar = "0" And txtMinuti.TextLength = 0 Then
            lnKeyAscii = 0
        End If
        lsPresente = txtMinuti.Text
        If txtMinuti.SelectionLength > 0 Then
            lsPresente = ""
        End If
        If IsNumeric(lsPresente & e.KeyChar) Then
            If CInt(lsPresente & e.KeyChar) > 59 Then
                lnKeyAscii = 0
            End If
        End If
        e.KeyChar = Chr(lnKeyAscii)
    End Sub

    Private Sub txtMinuti_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMinuti.TextChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub txtDescrizione_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescrizione.TextChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub chkLun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLun.CheckedChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub chkMar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMar.CheckedChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub chkMer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMer.CheckedChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub chkGio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGio.CheckedChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub chkVen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVen.CheckedChanged
        btnSalva.Enabled = True
    End Sub

    Private Sub chkSab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSab.CheckedChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub chkDom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDom.CheckedChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected row with mbLoad raised, so the grid events this causes do not reload
    ''' the form, then rewrites the file from the remaining rows in "Elimina" mode. Salva still runs
    ''' CampiObbligatori, so the file is rewritten only if the description box holds text. With no
    ''' selected row, SelectedRows(0) throws and the error is logged.
    ''' </summary>
    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimina.Click
        Try
            msStatoForm = "Elimina"
            mbLoad = True
            grdSveglia.Rows.RemoveAt(grdSveglia.SelectedRows(0).Index)
            mbLoad = False
            Call Salva()
            ' Clears the editor and the grid selection, so no row stays selected after the delete.
            Call SetStatoForm("Nuovo")
            grdSveglia.ClearSelection()
        Catch ex As Exception
            FileClose(1)
            ScriviFileLog("btnElimina_Click", Err.Number, Err.Description)
        End Try
    End Sub


    Private Sub chkSveglia_CheckedChanged(sender As Object, e As EventArgs) Handles chkSveglia.CheckedChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub

    Private Sub chkWebRadio_CheckedChanged(sender As Object, e As EventArgs) Handles chkWebRadio.CheckedChanged
        If Not mbLoad Then
            btnSalva.Enabled = True
        End If
    End Sub
End Class
