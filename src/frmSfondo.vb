''' <summary>
''' Shows a full-screen backdrop on the primary screen. The mode in miIndiceSfondo selects a large
''' centered clock (-1), a seconds counter that runs while frmMain plays (-2), a slideshow (0) or a
''' fixed image (1 to 3, and 5 when set through IndiceSfondo). CambiaSfondo draws the mode, using
''' colors from Impostazioni.irt or fixed values, and also recolors frmMain. PosizionaOrario places
''' the clock for image modes, and GestisciSchermi mirrors the backdrop onto one frmSfondoPlus per
''' secondary screen in the shared goSchermi array, where slot 0 stands for this form. Load, the
''' arrow keys and the slideshow timer call those three in that order. The cursor starts hidden,
''' shows on mouse movement and hides again after a tick count; its state is kept in Cursor.Tag so
''' that right clicks open frmMain's tray menu only while the cursor is shown.
''' </summary>
Public Class frmSfondo

#Region "Variablili pubbliche"
    ''' <summary>
    ''' Copies frmMain.PlayWebRadio after each Enter toggle, so it holds the last play state set
    ''' from this form.
    ''' </summary>
    Public mbPlay As Boolean
    ''' <summary>
    ''' Seconds shown by the counter in mode -2. tmrOrario_Tick advances it, and it is reset to 0 on
    ''' Load, when Enter starts playback in mode -2, and on every tick while frmMain is not playing.
    ''' </summary>
    Private miConta As Integer
#End Region

#Region "Variabili private"
    ''' <summary>
    ''' Highest image mode reached by the arrow keys and the slideshow. CambiaSfondo also draws mode
    ''' 5, but only a value set through IndiceSfondo can reach it.
    ''' </summary>
    Private Const MBT_MAX_INDICE_SFONDO As Integer = 3
    ''' <summary>
    ''' Counts tmrShowCursor ticks since the last mouse move. MyMouseMove resets it to 0, and the
    ''' cursor hides when it reaches 10.
    ''' </summary>
    Private mbtContaMouseHide As Byte
    ''' <summary>
    ''' True while the cursor is shown by MyMouseMove. It stops a second Cursor.Show from stacking
    ''' on the first, and tmrShowCursor_Tick clears it when it hides the cursor.
    ''' </summary>
    Private mbShowCursor As Boolean
    ''' <summary>
    ''' Set by the first mouse move on any of the forms. MyMouseMove sets it on every form in
    ''' goSchermi, so the first move on one screen arms every screen, and the cursor appears only
    ''' from the next move on.
    ''' </summary>
    Public mbEnter As Boolean
    ''' <summary>
    ''' Current mode. -3 marks closing after Escape, -2 and -1 are clock modes, 0 starts the
    ''' slideshow, and 1 to 3 or 5 show an image. Negative modes take their text color from the
    ''' settings file, and the arrow keys ignore them.
    ''' </summary>
    Private miIndiceSfondo As Integer
#End Region

#Region "Windows Api"
    'http://msdn.microsoft.com/en-us/library/windows/desktop/ms646260(v=vs.85).aspx
    Declare Auto Sub mouse_event Lib "user32.dll" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, _
    ByVal cButtons As Integer, ByVal dwExtraInfo As IntPtr)
#End Region

#Region "Proprieta"
    ''' <summary>
    ''' Lets other code set the mode before the form loads. Load passes it to CambiaSfondo; setting
    ''' it later changes nothing on screen until something redraws.
    ''' </summary>
    Public Property IndiceSfondo As Integer
        Get
            Return miIndiceSfondo
        End Get
        Set(ByVal value As Integer)
            ' Stored as given, with no range check. A value with no case in CambiaSfondo leaves
            ' the form's current look unchanged.
            miIndiceSfondo = value
        End Set
    End Property
#End Region

#Region "Eventi"
    ''' <summary>
    ''' Closes the secondary screen forms and restores frmMain's colors from frmMain.msColoreTesto,
    ''' because CambiaSfondo recolored frmMain to match the backdrop.
    ''' </summary>
    Private Sub frmSfondo_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Slot 0 is skipped because it stands for this form, which is already closing.
            For i As Integer = 0 To goSchermi.Length - 1
                If i > 0 Then
                    goSchermi(i).CloseMe()
                End If
            Next

            Dim lsColore() As String = New String(2) {}
            ' msColoreTesto is expected as "R.G.B", for example "255.255.255". Fewer than three
            ' parts, or a part that is not a number from 0 to 255, throws here and the error is
            ' logged.
            lsColore = Split(frmMain.msColoreTesto, ".")
            frmMain.lblSaggio.ForeColor = System.Drawing.Color.FromArgb(CInt(lsColore(0)), CInt(lsColore(1)), CInt(lsColore(2)))
            frmMain.BackColor = System.Drawing.Color.FromArgb(CInt(lsColore(0)), CInt(lsColore(1)), CInt(IIf(CInt(lsColore(1)) = 255, 245, CInt(lsColore(1))) + 10))
            ' Setting TransparencyKey to BackColor makes frmMain's background see-through, so only
            ' its controls appear over the backdrop.
            frmMain.TransparencyKey = frmMain.BackColor
        Catch ex As Exception
            ScriviFileLog("frmSfondo_FormClosed", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the window handle exists, before Load. From this point the cursor is hidden,
    ''' tmrClickMouse runs, and the tray icon's menu also serves as this form's context menu.
    ''' </summary>
    Private Sub frmSfondo_HandleCreated(sender As Object, e As System.EventArgs) Handles Me.HandleCreated
        Try
            tmrClickMouse.Enabled = True
            ' Cursor.Hide and Cursor.Show are counted by Windows, so each Hide must be matched by
            ' a Show. The Tag records which state is current so that the handlers never repeat the
            ' same call.
            Cursor.Hide()

            Me.Cursor.Tag = "hide"

            ' gbFrmSfondoOpen is a shared flag. It stays True from handle creation until
            ' HandleDestroyed clears it.
            gbFrmSfondoOpen = True

            Me.ContextMenuStrip = frmMain.mnuTrayIcon
        Catch ex As Exception
            ScriviFileLog("frmSfondo_HandleCreated", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes HandleCreated: stops the keystroke timer, gives the cursor back if this form hid it,
    ''' and hands the tray menu back to the tray icon.
    ''' </summary>
    Private Sub frmSfondo_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        Try
            tmrClickMouse.Enabled = False

            ' The Show runs only when the Tag says "hide", so a cursor already shown by
            ' MyMouseMove is not shown a second time.
            If (Me.Cursor.Tag = "hide") Then
                Cursor.Show()

                ' Marks the cursor as shown on every form, so their right-click checks see the
                ' same state as this form.
                For i As Integer = 0 To goSchermi.Length - 1
                    If i > 0 Then
                        goSchermi(i).Cursor.Tag = "show"
                    Else
                        Me.Cursor.Tag = "show"
                    End If
                Next
            End If

            gbFrmSfondoOpen = False

            ' HandleCreated attached the same menu to this form; here it is set back on the tray
            ' icon once the backdrop is gone.
            frmMain.ntfTrayIcon.ContextMenuStrip = frmMain.mnuTrayIcon

        Catch ex As Exception
            ScriviFileLog("frmSfondo_HandleDestroyed", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmSfondo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.D1
                    ' The digit is passed as the quick-choice slot number, which CaricaTraccia
                    ' reduces by one to index the file's entries.
                    CaricaTraccia(1, sender, e)
                Case Keys.D2
                    CaricaTraccia(2, sender, e)
                Case Keys.D3
                    CaricaTraccia(3, sender, e)
                Case Keys.D4
                    CaricaTraccia(4, sender, e)
                Case Keys.D5
                    CaricaTraccia(5, sender, e)
                Case Keys.Enter
                    ' Playback is toggled only after frmMain.VerificaAccesso returns True;
                    ' otherwise the key is ignored.
                    If frmMain.VerificaAccesso = False Then
                        Exit Sub
                    End If
                    ' The flag is flipped first, and the menu handler matching its new value is
                    ' called, so the handler sees the state it is meant to apply.
                    frmMain.PlayWebRadio = Not frmMain.PlayWebRadio
                    Me.mbPlay = frmMain.PlayWebRadio
                    If Me.mbPlay Then
                        frmMain.mnuPlayWebRadio_Click(sender, e)
                    Else
                        frmMain.mnuStopWebRadio_Click(sender, e)
                    End If

                    ' In counter mode, starting playback restarts the counter from 00:00:00.
                    ' Stopping needs no reset here because tmrOrario_Tick clears miConta while
                    ' nothing plays.
                    If miIndiceSfondo = -2 Then
                        If frmMain.PlayWebRadio Then
                            miConta = 0
                        End If
                    End If
                ' Space is caught by an empty branch, so it does nothing.
                Case Keys.Space
                Case Keys.A
                    ' Shell runs the command without waiting (False) and returns at once; the -1
                    ' timeout applies only when waiting.
                    Shell("shutdown -s", AppWinStyle.MinimizedFocus, False, -1)
                Case Keys.I
                    Shell("shutdown -h", AppWinStyle.MinimizedFocus, False, -1)
                ' Cycles 1 → 3 → 2 → 1. Negative modes ignore the arrows.
                Case Keys.Left
                    If miIndiceSfondo < 0 Then
                        Exit Sub
                    End If
                    ' Wraps below 1: from 1, or from 0 after the slideshow has shown image 3, the
                    ' index goes to 4 and the decrement below brings it to 3.
                    If miIndiceSfondo <= 1 Then
                        miIndiceSfondo = MBT_MAX_INDICE_SFONDO + 1
                    End If
                    ' The arrows leave tmrSlideShow as it is, so a running slideshow keeps
                    ' advancing from the image chosen here.
                    miIndiceSfondo -= 1
                    CambiaSfondo()
                    PosizionaOrario()
                    GestisciSchermi()
                Case Keys.Right
                    If miIndiceSfondo < 0 Then
                        Exit Sub
                    End If
                    ' Wraps above the last image: from 3 the index drops to 0, and the increment
                    ' below brings it to 1.
                    If miIndiceSfondo >= MBT_MAX_INDICE_SFONDO Then
                        miIndiceSfondo = 0
                    End If
                    miIndiceSfondo += 1
                    CambiaSfondo()
                    PosizionaOrario()
                    GestisciSchermi()
                Case Keys.Escape
                    ' Mode -3 matches no branch in CambiaSfondo or tmrOrario_Tick, so no timer
                    ' tick can redraw the form while it closes.
                    miIndiceSfondo = -3
                    Me.Close()

            End Select
        Catch ex As Exception
            ScriviFileLog("frmSfondo_KeyDown", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the first clock text, centers the message label, then draws the mode. CambiaSfondo must
    ''' come before PosizionaOrario because placement depends on the mode and picture size it sets.
    ''' GestisciSchermi comes last so that the secondary forms take the final BackColor.
    ''' </summary>
    Public Sub frmSfondo_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            miConta = 0

            ' Now.Date carries no time part, so only the date text comes before the HH:mm clock.
            lblOrario.Text = Now.Date & " " & _
                Format(Now.Hour, "00") & ":" & _
                Format(Now.Minute, "00")

            ' Centers the label on the form. For example, a 1080-pixel-high form and a 40-pixel
            ' label give Top = 540 - 20 = 520.
            lblMessaggio.Top = CInt((Me.Height / 2) - (lblMessaggio.Height / 2))
            lblMessaggio.Left = CInt((Me.Width / 2) - (lblMessaggio.Width / 2))

            CambiaSfondo()

            PosizionaOrario()

            ' In slideshow mode, CambiaSfondo has already made the first GestisciSchermi call, so
            ' this call only copies BackColor. In other modes, this is the call that creates the
            ' secondary forms.
            GestisciSchermi()
        Catch ex As Exception
            ScriviFileLog("frmSfondo_Load", Err.Number, Err.Description)
        End Try
    End Sub
#End Region


#Region "Procedure Pubbliche"
    ''' <summary>
    ''' Static lbPrimaVolta belongs to this form instance. The first call creates one frmSfondoPlus
    ''' for each screen other than the primary one (where this form stands), and every later call
    ''' only copies BackColor to them.
    ''' </summary>
    Public Sub GestisciSchermi()
        Static lbPrimaVolta As Boolean
        Dim lSchermi() As Screen = Screen.AllScreens
        ' Counts every screen, the primary included, so a form's slot in goSchermi matches its
        ' screen's place in Screen.AllScreens. Other loops skip slot 0 as this form, which holds
        ' only while the primary screen comes first. goSchermi needs a slot for each screen; a short array
        ' throws here and the error is logged.
        Dim liFrmSfondoPlus As Integer

        Try
            If lbPrimaVolta = False Then
                lbPrimaVolta = True
            Else
                For Each item In lSchermi
                    If Not item.Primary Then
                        ' The counter advances for the primary screen too, so each secondary form
                        ' is found at its screen's index.
                        goSchermi(liFrmSfondoPlus).BackColor = Me.BackColor
                    End If

                    liFrmSfondoPlus += 1
                Next
                ' Later calls end here; only the first call builds forms.
                Exit Sub
            End If

            For Each item In lSchermi
                If Not item.Primary Then
                    goSchermi(liFrmSfondoPlus) = New frmSfondoPlus
                    goSchermi(liFrmSfondoPlus).FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    goSchermi(liFrmSfondoPlus).MaximizeBox = False
                    goSchermi(liFrmSfondoPlus).MinimizeBox = False
                    goSchermi(liFrmSfondoPlus).ShowIcon = False
                    goSchermi(liFrmSfondoPlus).ShowInTaskbar = False
                    goSchermi(liFrmSfondoPlus).Text = Me.Text
                    goSchermi(liFrmSfondoPlus).BackColor = Me.BackColor
                    ' The form is shown, moved onto the target screen and only then maximized. A
                    ' window maximizes on the monitor that holds it, and the +10 offset keeps its
                    ' corner inside that screen's bounds.
                    goSchermi(liFrmSfondoPlus).Show()
                    goSchermi(liFrmSfondoPlus).Left = item.Bounds.Left + 10
                    goSchermi(liFrmSfondoPlus).Top = item.Bounds.Top + 10
                    goSchermi(liFrmSfondoPlus).WindowState = Windows.Forms.FormWindowState.Maximized
                End If

                liFrmSfondoPlus += 1
            Next

        Catch ex As Exception
            ScriviFileLog("GestisciSchermi", Err.Number, Err.Description)
        End Try
    End Sub
#End Region

#Region "Procedure Private"
    ''' <summary>
    ''' Each tick sends a "-" keystroke to the window that has focus, for as long as the window
    ''' handle exists.
    ''' </summary>
    Private Sub tmrClickMouse_Tick(sender As Object, e As System.EventArgs) Handles tmrClickMouse.Tick
        Try
            SendKeys.Send("-")

        Catch ex As Exception
            ScriviFileLog("tmrClickMouse_Tick", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the message label on the first tick after it is enabled and switches itself off, so
    ''' each message shows for one timer interval.
    ''' </summary>
    Private Sub tmrMessaggio_Tick(sender As System.Object, e As System.EventArgs) Handles tmrMessaggio.Tick
        Try
            lblMessaggio.Visible = False
            tmrMessaggio.Enabled = False
        Catch ex As Exception
            ScriviFileLog("tmrMessaggio_Tick", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes every clock on each tick and makes the separator blink by alternating ":" and " "
    ''' between ticks. Static locals keep the blink phase and the counter phase across ticks for
    ''' this form.
    ''' </summary>
    Private Sub tmrOrario_Tick(sender As Object, e As EventArgs) Handles tmrOrario.Tick
        Static lbSecondi As Boolean
        Dim lsSeparatore As String
        Static lContaSecondi As Boolean = True
        Dim loTs As TimeSpan

        Try
            If lbSecondi Then
                lsSeparatore = ":"
            Else
                lsSeparatore = " "
            End If

            lbSecondi = Not lbSecondi

            ' Secondary screens get HH:mm only, with no date and without the counter used in mode
            ' -2.
            For i As Integer = 0 To goSchermi.Length - 1
                If i > 0 Then
                    If Not IsNothing(goSchermi(i)) Then
                        goSchermi(i).lblOrario.Text = Format(Now.Hour, "00") & lsSeparatore & _
                                                       Format(Now.Minute, "00")
                    End If
                End If
            Next

            ' Image and slideshow modes show the date and time at the position PosizionaOrario
            ' gives. In mode 0, between slideshow images, PosizionaOrario has no case, so the
            ' clock stays where image 3 put it.
            If miIndiceSfondo >= 0 Then
                PosizionaOrario()

                lblOrario.Text = Now.Date & " " & _
                Format(Now.Hour, "00") & lsSeparatore & _
                Format(Now.Minute, "00")
            ElseIf miIndiceSfondo = -1 Then
                ' Recentered each tick because the label's width can change with its text.
                lblOrario.Left = CInt((Me.Width - lblOrario.Width) / 2)
                lblOrario.Text = Format(Now.Hour, "00") & lsSeparatore & _
                Format(Now.Minute, "00")
            ElseIf miIndiceSfondo = -2 Then
                If frmMain.PlayWebRadio Then
                    ' The counter advances every second tick; the tick in between only blanks the
                    ' colons. For example, miConta = 65 shows "00:01:05", and on the next tick "00
                    ' 01 05".
                    lContaSecondi = Not lContaSecondi

                    If lContaSecondi Then
                        loTs = New TimeSpan(0, 0, miConta)
                        lblOrario.Left = CInt((Me.Width - lblOrario.Width) / 2)
                        lblOrario.Text = loTs.ToString
                        miConta += 1
                    Else
                        lblOrario.Text = Replace(lblOrario.Text, ":", " ")
                    End If
                Else
                    ' While nothing plays, the counter is held at zero and shows "00:00:00".
                    miConta = 0
                    loTs = New TimeSpan(0, 0, miConta)
                    lblOrario.Left = CInt((Me.Width - lblOrario.Width) / 2)
                    lblOrario.Text = loTs.ToString
                End If
            End If
        Catch ex As Exception
            ScriviFileLog("tmrOrario_Tick", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Cycles the images as 1, 2, 3, 1 and so on. After drawing 3, it stores 0 so that the next
    ''' tick's increment gives 1. Arrow keys and the KeyDown wrap rules also treat 0 as the position
    ''' after 3.
    ''' </summary>
    Private Sub tmrSlideShow_Tick(sender As Object, e As System.EventArgs) Handles tmrSlideShow.Tick
        Try
            miIndiceSfondo += 1
            If miIndiceSfondo > MBT_MAX_INDICE_SFONDO Then
                miIndiceSfondo = 1
            End If
            CambiaSfondo()
            PosizionaOrario()
            GestisciSchermi()
            If miIndiceSfondo = MBT_MAX_INDICE_SFONDO Then
                miIndiceSfondo = 0
            End If
        Catch ex As Exception
            ScriviFileLog("tmrSlideShow_Tick", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the current mode on this form, recolors the clocks on the secondary forms, and
    ''' recolors frmMain with TransparencyKey kept equal to its BackColor. Mode 0 switches on the
    ''' slideshow and draws image 1 instead. The picture is centered at the end, whatever the mode.
    ''' </summary>
    Public Sub CambiaSfondo()
        Try
            Dim lsImpostazioni As String
            Dim lsColoreSfondo As String
            Dim lsColoreTestoSfondo As String

            If System.IO.File.Exists(Application.StartupPath & "\Impostazioni.irt") Then
                'Caricamento impostazioni
                lsImpostazioni = ""
                ' Input reads one comma-delimited field at a time, and only the last one read is
                ' kept in lsImpostazioni, which is then split on "|".
                FileOpen(1, Application.StartupPath & "\Impostazioni.irt", OpenMode.Input)
                While Not EOF(1)
                    Input(1, lsImpostazioni)
                End While
                FileClose(1)

                Dim lasImpostazioni() As String = Split(lsImpostazioni, "|")
                ' Field 1 holds the background color as "R.G.B". A file with fewer than two "|"
                ' fields throws here, and the error is logged.
                lsColoreSfondo = lasImpostazioni(1)
                ' UBound of 11 or less means at most 12 fields, so field 12, the text color, is
                ' missing and white is used.
                If UBound(lasImpostazioni) <= 11 Then
                    lsColoreTestoSfondo = "255.255.255"
                Else
                    lsColoreTestoSfondo = lasImpostazioni(12)
                End If
            Else
                lsColoreSfondo = "0.110.180"
                lsColoreTestoSfondo = "255.255.255"
            End If

            Dim lsColoreSfondo_RGB() As String = New String(2) {}
            lsColoreSfondo_RGB = Split(lsColoreSfondo, ".")
            Dim lsColoreTestoSfondo_RGB() As String = New String(2) {}
            ' Only the clock modes -1 and -2 read the text color; the image modes use fixed
            ' colors.
            If miIndiceSfondo < 0 Then
                lsColoreTestoSfondo_RGB = Split(lsColoreTestoSfondo, ".")
            End If

            Select Case miIndiceSfondo
                Case -1
                    ' Puts the clock directly on the form, not inside another container.
                    lblOrario.Parent = Me

                    'Serve per non far scomparire l'Orario quando un immagine Copre l'orario
                    lblOrario.BringToFront()
                    Me.lblMessaggio.BringToFront()

                    Me.BackColor = System.Drawing.Color.FromArgb(CInt(lsColoreSfondo_RGB(0)), CInt(lsColoreSfondo_RGB(1)), CInt(lsColoreSfondo_RGB(2)))
                    pctSfondo.Visible = False
                    lblOrario.Text = Format(Now.Hour, "00") & ":" & _
                                     Format(Now.Minute, "00")

                    ' With the default settings, the clock is white (255.255.255) on a background
                    ' of 0.110.180.
                    lblOrario.ForeColor = System.Drawing.Color.FromArgb(CInt(lsColoreTestoSfondo_RGB(0)), CInt(lsColoreTestoSfondo_RGB(1)), CInt(lsColoreTestoSfondo_RGB(2)))
                    lblOrario.Font = New System.Drawing.Font("Lucida Console", 200.0!)

                    ' Secondary clocks copy this form's color, so every screen shows the same
                    ' colors.
                    For i As Integer = 0 To goSchermi.Length - 1
                        If i > 0 Then
                            If Not IsNothing(goSchermi(i)) Then
                                goSchermi(i).lblOrario.ForeColor = lblOrario.ForeColor
                            End If
                        End If
                    Next

                    lblOrario.Left = CInt((Me.Width - lblOrario.Width) / 2)
                    lblOrario.Top = CInt((Me.Height - lblOrario.Height) / 2)
                    ' frmMain's text takes the inverse of the background on each channel:
                    ' 0.110.180 gives 255.145.75.
                    frmMain.lblSaggio.ForeColor = System.Drawing.Color.FromArgb(255 - CInt(lsColoreSfondo_RGB(0)), 255 - CInt(lsColoreSfondo_RGB(1)), 255 - CInt(lsColoreSfondo_RGB(2)))
                    frmMain.BackColor = System.Drawing.Color.FromArgb(255 - CInt(lsColoreSfondo_RGB(0)), 255 - CInt(lsColoreSfondo_RGB(1)), 255 - CInt(lsColoreSfondo_RGB(1)) + 10)
                    frmMain.TransparencyKey = frmMain.BackColor

                Case -2
                    lblOrario.Parent = Me

                    'Serve per non far scomparire l'Orario quando un immagine Copre l'orario
                    lblOrario.BringToFront()
                    Me.lblMessaggio.BringToFront()

                    Me.BackColor = System.Drawing.Color.FromArgb(CInt(lsColoreSfondo_RGB(0)), CInt(lsColoreSfondo_RGB(1)), CInt(lsColoreSfondo_RGB(2)))
                    pctSfondo.Visible = False
                    ' The counter starts at zero; tmrOrario_Tick replaces this text with the
                    ' running count.
                    lblOrario.Text = "00:00:00"
                    lblOrario.ForeColor = System.Drawing.Color.FromArgb(CInt(lsColoreTestoSfondo_RGB(0)), CInt(lsColoreTestoSfondo_RGB(1)), CInt(lsColoreTestoSfondo_RGB(2)))
                    lblOrario.Font = New System.Drawing.Font("Lucida Console", 150.0!)

                    For i As Integer = 0 To goSchermi.Length - 1
                        If i > 0 Then
                            If Not IsNothing(goSchermi(i)) Then
                                goSchermi(i).lblOrario.ForeColor = lblOrario.ForeColor
                            End If
                        End If
                    Next

                    lblOrario.Left = CInt((Me.Width - lblOrario.Width) / 2)
                    lblOrario.Top = CInt((Me.Height - lblOrario.Height) / 2)
                    frmMain.lblSaggio.ForeColor = System.Drawing.Color.FromArgb(255 - CInt(lsColoreSfondo_RGB(0)), 255 - CInt(lsColoreSfondo_RGB(1)), 255 - CInt(lsColoreSfondo_RGB(2)))
                    frmMain.BackColor = System.Drawing.Color.FromArgb(255 - CInt(lsColoreSfondo_RGB(0)), 255 - CInt(lsColoreSfondo_RGB(1)), 255 - CInt(lsColoreSfondo_RGB(1)) + 10)
                    frmMain.TransparencyKey = frmMain.BackColor

                Case 0
                    ' The slideshow timer is started and image 1 is drawn through a recursive
                    ' call. Mode 1 has no case 0, so the recursion ends after one step.
                    tmrSlideShow.Enabled = True
                    miIndiceSfondo = 1
                    CambiaSfondo()
                    ' Drawing image 1 changed BackColor, so the secondary forms are created or
                    ' updated here.
                    GestisciSchermi()
                Case 1
                    'Logo dell'associazione
                    lblOrario.Parent = Me

                    'Serve per non far scomparire l'Orario quando un immagine Copre l'orario
                    lblOrario.BringToFront()

                    ' Hiding the picture during the swap and showing it again afterwards means the
                    ' new image appears only once it is in place.
                    Me.BackColor = System.Drawing.Color.FromArgb(0, 156, 255)

                    pctSfondo.Visible = False
                    pctSfondo.Image = pctAssociazioneMivaDorDellAtman.Image

                    pctSfondo.Visible = True
                    ' Fixed at 1024x768 and centered at the end of this method. On a 1920x1080
                    ' form this gives Left 448 and Top 156.
                    pctSfondo.Width = 1024
                    pctSfondo.Height = 768

                    lblOrario.ForeColor = Color.White
                    ' Resets the font size, because modes -1 and -2 enlarge the clock to 200 and
                    ' 150 points.
                    lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)

                    For i As Integer = 0 To goSchermi.Length - 1
                        If i > 0 Then
                            If Not IsNothing(goSchermi(i)) Then
                                goSchermi(i).lblOrario.ForeColor = lblOrario.ForeColor
                            End If
                        End If
                    Next

                    ' frmMain's text takes the clock's color, and its BackColor then becomes the
                    ' transparent key.
                    frmMain.lblSaggio.ForeColor = Color.FromArgb(255, 255, 255)
                    frmMain.BackColor = Color.FromArgb(0, 156, 255)
                    frmMain.TransparencyKey = frmMain.BackColor
                Case 2
                    'Gaia Day
                    lblOrario.Parent = Me

                    'Serve per non far scomparire l'Orario quando un immagine Copre l'orario
                    lblOrario.BringToFront()

                    Me.BackColor = System.Drawing.Color.White

                    pctSfondo.Visible = False
                    pctSfondo.Image = pctGaiaDay.Image

                    pctSfondo.Visible = True
                    pctSfondo.Width = 1024
                    pctSfondo.Height = 768

                    lblOrario.ForeColor = Color.FromArgb(255, 102, 0)
                    lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)

                    For i As Integer = 0 To goSchermi.Length - 1
                        If i > 0 Then
                            If Not IsNothing(goSchermi(i)) Then
                                goSchermi(i).lblOrario.ForeColor = lblOrario.ForeColor
                            End If
                        End If
                    Next

                    frmMain.lblSaggio.ForeColor = Color.FromArgb(255, 102, 0)
                    frmMain.BackColor = Color.FromArgb(255, 255, 235)
                    frmMain.TransparencyKey = frmMain.BackColor
                Case 3
                    'Sacro Tandava
                    lblOrario.Parent = Me

                    'Serve per non far scomparire l'Orario quando un immagine Copre l'orario
                    lblOrario.BringToFront()

                    Me.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)

                    pctSfondo.Visible = False
                    pctSfondo.Image = pctTandava.Image

                    pctSfondo.Visible = True
                    pctSfondo.Width = 1024
                    pctSfondo.Height = 768

                    lblOrario.ForeColor = Color.FromArgb(185, 0, 0)
                    lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)

                    For i As Integer = 0 To goSchermi.Length - 1
                        If i > 0 Then
                            If Not IsNothing(goSchermi(i)) Then
                                goSchermi(i).lblOrario.ForeColor = lblOrario.ForeColor
                            End If
                        End If
                    Next

                    frmMain.lblSaggio.ForeColor = Color.FromArgb(185, 0, 0)
                    frmMain.BackColor = Color.FromArgb(221, 221, 231)
                    frmMain.TransparencyKey = frmMain.BackColor
                Case 5
                    'Movimento Awareness Culturale e Spirituale in Sadvipra 
                    lblOrario.Parent = Me

                    'Serve per non far scomparire l'Orario quando un immagine Copre l'orario
                    lblOrario.BringToFront()

                    Me.BackColor = System.Drawing.Color.FromArgb(0, 156, 255)

                    pctSfondo.Visible = False
                    pctSfondo.Image = pctMovimentoSadvipra.Image

                    pctSfondo.Visible = True
                    pctSfondo.Width = 1024
                    pctSfondo.Height = 768

                    lblOrario.ForeColor = Color.FromArgb(170, 221, 255)
                    lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)

                    For i As Integer = 0 To goSchermi.Length - 1
                        If i > 0 Then
                            If Not IsNothing(goSchermi(i)) Then
                                goSchermi(i).lblOrario.ForeColor = lblOrario.ForeColor
                            End If
                        End If
                    Next

                    frmMain.lblSaggio.ForeColor = Color.FromArgb(170, 221, 255)
                    frmMain.BackColor = Color.FromArgb(170, 221, 245)
                    frmMain.TransparencyKey = frmMain.BackColor
            End Select

            ' Centering runs after any case, including modes that hid the picture, so the picture
            ' keeps its place for later use.
            pctSfondo.Left = CInt((Me.Width / 2) - (pctSfondo.Width / 2))
            pctSfondo.Top = CInt((Me.Height / 2) - (pctSfondo.Height / 2))

        Catch ex As Exception
            ScriviFileLog("CambiaSfondo", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Places the clock in the top-right corner, 48 pixels from the top and right edges, for image
    ''' modes. Case 6 instead measures from the picture's size. Any other mode, including 0 and the
    ''' negative ones, leaves the clock where it is.
    ''' </summary>
    Private Sub PosizionaOrario()
        Try
            Select Case miIndiceSfondo
                Case 1, 2, 3, 4, 5, 7
                    lblOrario.Top = 48
                    ' For example, a 1920-wide form and a 200-wide label give Left = 1920 - 200 -
                    ' 48 = 1672.
                    lblOrario.Left = Me.Width - lblOrario.Width - 48
                Case 6
                    lblOrario.Top = CInt((pctSfondo.Height - Me.Height) / 2 + 48)
                    lblOrario.Left = CInt(pctSfondo.Width - (pctSfondo.Width - Me.Width) / 2 - lblOrario.Width - 46)
            End Select
        Catch ex As Exception
            ScriviFileLog("PosizionaOrario", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub pctSfondo_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pctSfondo.MouseClick
        Try
            ' The tray menu opens only while the cursor is shown, so a right click while it is
            ' hidden does nothing.
            If e.Button = Windows.Forms.MouseButtons.Right And Me.Cursor.Tag = "show" Then
                Me.pctSfondo.ContextMenuStrip = frmMain.mnuTrayIcon
                frmMain.mnuTrayIcon.Show()
            End If
        Catch ex As Exception
            ScriviFileLog("pctSfondo_MouseClick", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub pctSfondo_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pctSfondo.MouseMove
        Try
            MyMouseMove()
        Catch ex As Exception
            ScriviFileLog("pctSfondo_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick counts toward hiding the cursor. On the tenth tick with no mouse move, it hides
    ''' the cursor, stops the timer and marks every form "hide", so the next move shows the cursor
    ''' again.
    ''' </summary>
    Private Sub tmrShowCursor_Tick(sender As System.Object, e As System.EventArgs) Handles tmrShowCursor.Tick
        Try
            mbtContaMouseHide += 1
            ' Only the exact value 10 is checked. The timer stops at that point, so the Byte never
            ' passes it.
            If mbtContaMouseHide = 10 Then
                tmrShowCursor.Enabled = False
                mbShowCursor = False
                Cursor.Hide()

                For i As Integer = 0 To goSchermi.Length - 1
                    If i > 0 Then
                        goSchermi(i).Cursor.Tag = "hide"
                    Else
                        Me.Cursor.Tag = "hide"
                    End If
                Next
            End If
        Catch ex As Exception
            ScriviFileLog("tmrShowCursor_Tick", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmSfondo_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        Try
            ' Attaching the menu each time keeps it on whichever control was clicked; the same
            ' check is repeated on the picture and on both labels.
            If e.Button = Windows.Forms.MouseButtons.Right And Me.Cursor.Tag = "show" Then
                Me.ContextMenuStrip = frmMain.mnuTrayIcon
                frmMain.mnuTrayIcon.Show()
            End If
        Catch ex As Exception
            ScriviFileLog("frmSfondo_MouseClick", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lblMessaggio_MouseClick(sender As Object, e As MouseEventArgs) Handles lblMessaggio.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right And Me.Cursor.Tag = "show" Then
                Me.lblMessaggio.ContextMenuStrip = frmMain.mnuTrayIcon
                frmMain.mnuTrayIcon.Show()
            End If
        Catch ex As Exception
            ScriviFileLog("lblMessaggio_MouseClick", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lblMessaggio_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblMessaggio.MouseMove
        Try
            MyMouseMove()
        Catch ex As Exception
            ScriviFileLog("lblMessaggio_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' The first mouse move after opening only sets mbEnter on this form and on every secondary
    ''' form; the cursor is shown from the next move on. While the cursor is shown, further moves
    ''' fall into the Else branch and reset mbtContaMouseHide, so the cursor hides again ten ticks
    ''' after the last move.
    ''' </summary>
    Private Sub MyMouseMove()
        Try
            'Gestisci il mouse mbEnter è il primo movimento che mostra il mouse       
            If mbEnter And Not mbShowCursor Then
                ' Pairs with the Hide in HandleCreated or tmrShowCursor_Tick. mbShowCursor stops a
                ' second Show until the next Hide.
                Cursor.Show()

                For i As Integer = 0 To goSchermi.Length - 1
                    If i > 0 Then
                        goSchermi(i).Cursor.Tag = "show"
                    Else
                        Me.Cursor.Tag = "show"
                    End If
                Next

                ' Restarts the count that tmrShowCursor_Tick compares with 10.
                mbtContaMouseHide = 0
                tmrShowCursor.Enabled = True
                mbShowCursor = True
            Else
                ' Each move while the cursor shows lands here, resetting the count and so delaying
                ' the hide.
                mbtContaMouseHide = 0
                For i As Integer = 0 To goSchermi.Length - 1
                    If i > 0 Then
                        goSchermi(i).mbEnter = True
                    Else
                        Me.mbEnter = True
                    End If

                Next
            End If

        Catch ex As Exception
            ScriviFileLog("MyMouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Same right-click rule as on the form, applied to the clock label.
    ''' </summary>
    Private Sub lblOrario_MouseClick(sender As Object, e As MouseEventArgs) Handles lblOrario.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right And Me.Cursor.Tag = "show" Then
                Me.lblOrario.ContextMenuStrip = frmMain.mnuTrayIcon
                frmMain.mnuTrayIcon.Show()
            End If
        Catch ex As Exception
            ScriviFileLog("lblOrario_MouseClick", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lblOrario_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblOrario.MouseMove
        Try
            MyMouseMove()
        Catch ex As Exception
            ScriviFileLog("lblOrario_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Moves over the form, the picture and both labels all go through MyMouseMove, so the cursor
    ''' logic does not depend on which control is under the mouse.
    ''' </summary>
    Private Sub frmSfondo_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Try
            MyMouseMove()
        Catch ex As Exception
            ScriviFileLog("frmSfondo_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Key N plays slot N-1 of SceltaRapida.irt. Its line, read whole, holds up to five
    ''' "|"-separated "name§type" entries: "Radio A§1|Radio B§2" makes key 2 set name "Radio
    ''' B" and type 2. A missing slot, a missing "§" or a type that is not a number from 0 to 255
    ''' throws and is logged. An empty name is still stored but starts nothing, and a missing file
    ''' does nothing.
    ''' </summary>
    Private Sub CaricaTraccia(ByVal pbtNum As Byte, sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Try
            Dim lsMemoria As String
            Dim lsImpostazioni() As String
            Dim lsImpostazioniSceltaRapida() As String

            ' If the file is missing, the key does nothing and frmMain keeps its current station.
            If System.IO.File.Exists(Application.StartupPath & "\SceltaRapida.irt") Then
                'Carico impostazioni
                lsMemoria = ""
                lsImpostazioniSceltaRapida = Split("", "")

                FileOpen(1, Application.StartupPath & "\SceltaRapida.irt", OpenMode.Input)

                While Not EOF(1)
                    ' LineInput reads whole lines. Only the last line of the file is kept.
                    lsMemoria = LineInput(1)
                End While
                FileClose(1)

                lsImpostazioni = Split(lsMemoria, "|")

                Select Case pbtNum
                    Case 1
                        lsImpostazioniSceltaRapida = Split(lsImpostazioni(0), "§")
                    Case 2
                        lsImpostazioniSceltaRapida = Split(lsImpostazioni(1), "§")
                    Case 3
                        lsImpostazioniSceltaRapida = Split(lsImpostazioni(2), "§")
                    Case 4
                        lsImpostazioniSceltaRapida = Split(lsImpostazioni(3), "§")
                    Case 5
                        lsImpostazioniSceltaRapida = Split(lsImpostazioni(4), "§")
                End Select

                ' Both values are stored before the empty-name check, so an empty entry still
                ' overwrites frmMain's name and type.
                frmMain.msNomeWebRadio = lsImpostazioniSceltaRapida(0)
                frmMain.mbtTipologia = CByte(lsImpostazioniSceltaRapida(1))

                If lsImpostazioniSceltaRapida(0) <> "" Then
                    ' The key's sender and arguments are passed on as if the menu item had been
                    ' clicked.
                    frmMain.mnuPlayWebRadio_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            ' The slot number is included in the logged source name, so the failing key can be
            ' told apart.
            ScriviFileLog("CaricaTraccia(" & pbtNum & ")", Err.Number, Err.Description)
        End Try
    End Sub


#End Region

End Class
