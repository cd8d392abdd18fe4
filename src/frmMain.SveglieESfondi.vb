' Switches the background form frmSfondo to a chosen picture from menu items, pauses its cursor
' timer while the tray menu is open, and rings alarms read from Sveglia.irt in the startup folder.
' Each background item stops the slideshow, sets IndiceSfondo and shows frmSfondo; if
' gbFrmSfondoOpen is set, it also runs frmSfondo_Load again and brings back the title while this
' form is visible. On each tick tmrSveglia scans the alarm file for rows due this minute and uses
' msUltimaSveglia so each row rings at most once per minute. A due row shows frmAlarm modally,
' with frmAlarmSfondo forms maximized behind it.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept between ticks because tmrSveglia can tick more than once in the same minute; this
    ''' record stops a row that already rang from ringing again.
    ''' </summary>
    Private msUltimaSveglia As String

    ''' <summary>
    ''' Puts frmSfondo on background index -2 with the slideshow stopped. When gbFrmSfondoOpen is
    ''' set, frmSfondo_Load is called directly, so the form's loading steps run again with the new
    ''' index.
    ''' </summary>
    Private Sub mnuTimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTimer.Click

        Try

            frmSfondo.tmrSlideShow.Enabled = False
            frmSfondo.IndiceSfondo = -2



            frmSfondo.Show()
            If gbFrmSfondoOpen Then

                frmSfondo.frmSfondo_Load(sender, e)

                If Me.Visible Then

                    ShowTitoloPrabhatSamgiita()

                End If

            End If

        Catch ex As Exception
            ' Inside a Catch block Err holds the caught exception, so its number and description
            ' are what gets logged, and the click then does nothing more.
            ScriviFileLog("mnuTimer_Click", Err.Number, Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as mnuTimer_Click, with background index 5.
    ''' </summary>
    Private Sub mnuShantiMantra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShantiMantra.Click

        Try

            frmSfondo.tmrSlideShow.Enabled = False
            frmSfondo.IndiceSfondo = 5
            frmSfondo.Show()
            If gbFrmSfondoOpen Then

                frmSfondo.frmSfondo_Load(sender, e)

                If Me.Visible Then

                    ShowTitoloPrabhatSamgiita()

                End If
            End If


        Catch ex As Exception
            ScriviFileLog("mnuShantiMantra_Click", Err.Number, Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Closing the tray menu turns frmSfondo's cursor timer back on, and Opened below turns it off,
    ''' so the timer stays still while the menu shows. Both do nothing while frmSfondo is not open.
    ''' </summary>
    Private Sub mnuPlayKiirtan_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles mnuTrayIcon.Closed
        Try
            If gbFrmSfondoOpen Then frmSfondo.tmrShowCursor.Enabled = True
        Catch ex As Exception
            ScriviFileLog("mnuPlayKiirtan_Closed", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub mnuPlayKiirtan_Opened(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTrayIcon.Opened
        Try
            If gbFrmSfondoOpen Then frmSfondo.tmrShowCursor.Enabled = False
        Catch ex As Exception
            ScriviFileLog("mnuPlayKiirtan_Opened", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Row fields as read here: 0 date, 1 hour, 2 minute, 3 description, 4 to 10 the flags Monday
    ''' to Sunday, 11 passed to frmAlarm.Sveglia, 12 whether to start the web radio. For example, on
    ''' a Tuesday at 07:05, a row with 07 and 05 in fields 1 and 2 and True in field 5 rings through
    ''' the weekday branch whatever its date.
    ''' </summary>
    Private Sub tmrSveglia_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrSveglia.Tick

        Dim Chiavi() As String
        Dim Riga As String
        Dim schermo As Screen
        Dim indiceArray As Integer

        Try
            ' With no Sveglia.irt in the startup folder, the tick does nothing.
            If File.Exists(Application.StartupPath & "\" & "Sveglia.irt") Then

                Riga = ""
                Dim Schermi() As Screen
                ' Read once per tick. The placement loop and the dispose loop below walk this same
                ' array, so their indices line up.
                Schermi = Screen.AllScreens

                ' Each row is read whole, commas in the description included. Number 3 stays open
                ' while an alarm shows, so what the alarm starts (the web radio) can open number 1.
                FileOpen(3, Application.StartupPath & "\" & "Sveglia.irt", OpenMode.Input)
                While Not EOF(3)

                    Riga = LineInput(3)
                    ' A row needs at least 13 fields. A shorter or empty row is passed over.
                    Chiavi = Split(Riga, "|")
                    If UBound(Chiavi) < 12 Then Continue While

                    ' Hour and minute must be two digits, such as "07" and "05". This check wraps
                    ' both the one-off branch and the weekday branch.
                    If Format(Now.Hour, "00") = Chiavi(1) And
                    Format(Now.Minute, "00") = Chiavi(2) Then

                        ' msUltimaSveglia holds this minute, then the key of each row rung in it, one
                        ' a line: a new minute starts it again.
                        If Mid(msUltimaSveglia, 1, 16) <> Format(Now, "yyyy-MM-dd HH:mm") Then msUltimaSveglia = Format(Now, "yyyy-MM-dd HH:mm") & vbLf

                        ' A row with all seven weekday flags False is a one-off alarm: field 0 must
                        ' match today's date as frmSveglia writes it, the date alone in the current
                        ' culture.
                        If CStr(Now.Date) = Chiavi(0) And Not CBool(Chiavi(4)) And Not CBool(Chiavi(5)) And Not CBool(Chiavi(6)) And Not CBool(Chiavi(7)) And Not CBool(Chiavi(8)) And Not CBool(Chiavi(9)) And Not CBool(Chiavi(10)) Then

                            ' The key is fields 0 to 12 joined with no separator. Wrapping it in
                            ' line feeds makes it match only a whole line of msUltimaSveglia,
                            ' never the minute stamp or part of a longer key. Two identical rows
                            ' share one key, so they ring once.
                            If InStr(msUltimaSveglia, vbLf & Chiavi(0) & Chiavi(1) & Chiavi(2) & Chiavi(3) & Chiavi(4) & Chiavi(5) & Chiavi(6) & Chiavi(7) & Chiavi(8) & Chiavi(9) & Chiavi(10) & Chiavi(11) & Chiavi(12) & vbLf) = 0 Then

                                ' The radio is started before the dialog opens, so it plays while
                                ' the alarm is on screen.
                                If CBool(Chiavi(12)) Then

                                    mnuPlayWebRadio_Click(sender, e)

                                End If

                                ' Recorded before the dialog, so the row still counts as rung this
                                ' minute even if a later step throws.
                                Me.msUltimaSveglia &= Chiavi(0) & Chiavi(1) & Chiavi(2) & Chiavi(3) & Chiavi(4) & Chiavi(5) & Chiavi(6) & Chiavi(7) & Chiavi(8) & Chiavi(9) & Chiavi(10) & Chiavi(11) & Chiavi(12) & vbLf

                                ' ShowDialog keeps pumping messages. Without this, the timer would
                                ' tick inside the dialog and re-enter this handler while file
                                ' number 3 is still open.
                                tmrSveglia.Enabled = False
                                frmAlarm.Descrizione = Chiavi(3)
                                frmAlarm.Sveglia = CBool(Chiavi(11))


                                frmAlarmSfondo.WindowState = FormWindowState.Maximized
                                frmAlarmSfondo.Show()

                                indiceArray = 0
                                ' indiceArray counts every screen, DISPLAY1 included, so the slot
                                ' matching DISPLAY1 is left as it was, and moSchermi needs one
                                ' slot per screen. With three screens and DISPLAY1 second, slots 0
                                ' and 2 get forms. Each form is shown, moved 10 pixels inside its
                                ' screen, then maximized, so it fills the screen it now sits on.
                                For Each schermo In Schermi

                                    If schermo.DeviceName <> "\\.\DISPLAY1" Then

                                        moSchermi(indiceArray) = New frmAlarmSfondo
                                        moSchermi(indiceArray).Show()
                                        moSchermi(indiceArray).Left = schermo.Bounds.Left + 10
                                        moSchermi(indiceArray).Top = schermo.Bounds.Top + 10
                                        moSchermi(indiceArray).WindowState = FormWindowState.Maximized

                                    Else

                                        ' For DISPLAY1 no cover form is made; only the alarm's
                                        ' position is set to 0,0.
                                        frmAlarm.Left = 0
                                        frmAlarm.Top = 0

                                    End If

                                    indiceArray += 1


                                Next

                                ' Blocks here until the alarm is closed; the cover forms stay up
                                ' the whole time.
                                frmAlarm.ShowDialog()


                                ' Disposes only the slots filled above, walking the same Schermi
                                ' array with the same counting.
                                indiceArray = 0
                                For Each schermo In Schermi
                                    If schermo.DeviceName <> "\\.\DISPLAY1" Then moSchermi(indiceArray).Dispose()
                                    indiceArray += 1
                                Next
                                tmrSveglia.Enabled = True


                            End If
                        End If


                        ' This is a separate If, not an ElseIf. A one-off row has every flag
                        ' False, so it can never pass here, and a weekday row ignores field 0.
                        ' Both branches use the same key and record, so the steps below mirror the
                        ' one-off branch.
                        If ((Now.DayOfWeek = DayOfWeek.Monday And CBool(Chiavi(4))) Or (Now.DayOfWeek = DayOfWeek.Tuesday And CBool(Chiavi(5))) Or (Now.DayOfWeek = DayOfWeek.Wednesday And CBool(Chiavi(6))) Or (Now.DayOfWeek = DayOfWeek.Thursday And CBool(Chiavi(7))) Or (Now.DayOfWeek = DayOfWeek.Friday And CBool(Chiavi(8))) Or (Now.DayOfWeek = DayOfWeek.Saturday And CBool(Chiavi(9))) Or (Now.DayOfWeek = DayOfWeek.Sunday And CBool(Chiavi(10)))) Then

                            If InStr(msUltimaSveglia, vbLf & Chiavi(0) & Chiavi(1) & Chiavi(2) & Chiavi(3) & Chiavi(4) & Chiavi(5) & Chiavi(6) & Chiavi(7) & Chiavi(8) & Chiavi(9) & Chiavi(10) & Chiavi(11) & Chiavi(12) & vbLf) = 0 Then
                                If CBool(Chiavi(12)) Then

                                    mnuPlayWebRadio_Click(sender, e)

                                End If

                                Me.msUltimaSveglia &= Chiavi(0) & Chiavi(1) & Chiavi(2) & Chiavi(3) & Chiavi(4) & Chiavi(5) & Chiavi(6) & Chiavi(7) & Chiavi(8) & Chiavi(9) & Chiavi(10) & Chiavi(11) & Chiavi(12) & vbLf
                                tmrSveglia.Enabled = False
                                frmAlarm.Descrizione = Chiavi(3)
                                frmAlarm.Sveglia = CBool(Chiavi(11))


                                frmAlarmSfondo.WindowState = FormWindowState.Maximized
                                frmAlarmSfondo.Show()

                                indiceArray = 0
                                For Each schermo In Schermi
                                    If schermo.DeviceName <> "\\.\DISPLAY1" Then

                                        moSchermi(indiceArray) = New frmAlarmSfondo
                                        moSchermi(indiceArray).Show()
                                        moSchermi(indiceArray).Left = schermo.Bounds.Left + 10
                                        moSchermi(indiceArray).Top = schermo.Bounds.Top + 10
                                        moSchermi(indiceArray).WindowState = FormWindowState.Maximized

                                    Else

                                        frmAlarm.Left = 0
                                        frmAlarm.Top = 0

                                    End If

                                    indiceArray += 1
                                Next

                                frmAlarm.ShowDialog()


                                indiceArray = 0
                                For Each schermo In Schermi
                                    If schermo.DeviceName <> "\\.\DISPLAY1" Then moSchermi(indiceArray).Dispose()
                                    indiceArray += 1
                                Next
                                tmrSveglia.Enabled = True


                            End If
                        End If
                    End If

                End While

                ' Reached only when the loop ends normally; otherwise the Catch closes the file.
                FileClose(3)


            End If

        Catch ex As Exception
            ' The timer is turned back on here because an error while an alarm was showing would
            ' otherwise leave it off and stop all later alarms.
            FileClose(3)
            tmrSveglia.Enabled = True
            ScriviFileLog("tmrSveglia_Tick", Err.Number, Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as mnuTimer_Click, with background index 5.
    ''' </summary>
    Private Sub mnuMovimentoSadvipra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMovimentoSadvipra.Click

        Try

            frmSfondo.tmrSlideShow.Enabled = False
            frmSfondo.IndiceSfondo = 5
            frmSfondo.Show()
            If gbFrmSfondoOpen Then

                frmSfondo.frmSfondo_Load(sender, e)

                If Me.Visible Then

                    ShowTitoloPrabhatSamgiita()

                End If
            End If


        Catch ex As Exception
            ScriviFileLog("mnuMovimentoSadvipra_Click", Err.Number, Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Works as a one-shot timer: the first tick hides this form and lblSaggio, then disables the
    ''' timer, so nothing more happens until something enables it again.
    ''' </summary>
    Private Sub tmrPrabhatSamgiita_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPrabhatSamgiita.Tick

        Try

            Me.Visible = False
            lblSaggio.Visible = False
            tmrPrabhatSamgiita.Enabled = False


        Catch ex As Exception
            ScriviFileLog("tmrPrabhatSamgiita_Tick", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as mnuTimer_Click, with background index 3.
    ''' </summary>
    Private Sub mnuTandava_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTandava.Click

        Try
            frmSfondo.tmrSlideShow.Enabled = False
            frmSfondo.IndiceSfondo = 3

            frmSfondo.Show()
            If gbFrmSfondoOpen Then

                frmSfondo.frmSfondo_Load(sender, e)

                If Me.Visible Then

                    ShowTitoloPrabhatSamgiita()

                End If
            End If
        Catch ex As Exception
            ScriviFileLog("mnuTandava_Click", Err.Number, Err.Description)
        End Try
    End Sub


    ''' <summary>
    ''' Same steps as mnuTimer_Click, with background index 2.
    ''' </summary>
    Private Sub mnuGaiaDay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGaiaDay.Click
        Try
            frmSfondo.tmrSlideShow.Enabled = False
            frmSfondo.IndiceSfondo = 2
            frmSfondo.Show()

            If gbFrmSfondoOpen Then

                frmSfondo.frmSfondo_Load(sender, e)

                If Me.Visible Then

                    ShowTitoloPrabhatSamgiita()

                End If
            End If
        Catch ex As Exception
            ScriviFileLog("mnuGaiaDay_Click", Err.Number, Err.Description)
        End Try
    End Sub
End Class
