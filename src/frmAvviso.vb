' Shows a small notice popup in the bottom-right corner of the screen, filled from a web page
' fetched over HTTP. ApriForm calls CaricaAvviso, which downloads the page through
' estraiCodiceHTML and cuts out the text between two markers; ApriForm then splits that text into
' a title, a description, a link and a numeric ID. A notice is skipped when its ID equals the last
' line of Avvisi.irt in the startup folder, and the HandleDestroyed handler writes that file when
' the "no show" box is ticked. Every link click goes through ApriLink, and the MouseMove handlers
' swap the close picture between its normal and hover images. Each method catches its own errors
' and passes them to ScriviFileLog.
Imports System.Net
Imports System.IO

Public Class frmAvviso
    ''' <summary>
    ''' Target address opened by ApriLink, taken from the third "|" field of the loaded notice.
    ''' </summary>
    Private msLink As String
    ''' <summary>
    ''' Notice ID from the fourth field, compared with Avvisi.irt on opening and written there on
    ''' close when chkNoShow is checked.
    ''' </summary>
    Private miIDAvviso As Integer
    ''' <summary>
    ''' Set True just before Show, and set back to False in this class only by the pctEsci and
    ''' btnEsci handlers.
    ''' </summary>
    Private pbFormAperta As Boolean = False

    Public Property FormAperta() As Boolean
        Get
            Return pbFormAperta
        End Get
        Set(ByVal value As Boolean)
            pbFormAperta = value
        End Set
    End Property
    ''' <summary>
    ''' With pbNascondiCheck True, the checkbox is hidden, the "?u=True" page is requested and the
    ''' Avvisi.irt test is skipped, so the notice appears even if it was dismissed before.
    ''' </summary>
    Public Sub ApriForm(Optional ByVal pbNascondiCheck As Boolean = False)
        Try

            Dim vsCarica As String
            Dim lsCampi() As String


            If pbNascondiCheck = True Then
                chkNoShow.Visible = False
            Else
                chkNoShow.Visible = True
            End If


            vsCarica = CaricaAvviso(pbNascondiCheck)


            ' The form shows only if lnkTitolo already holds non-blank text and the download
            ' returned something; otherwise ApriForm ends without showing.
            If Len(Trim(lnkTitolo.Text)) > 0 And Len(vsCarica) > 0 Then
                ' Expected shape is title|description|link|ID, e.g. "T|D|L|42" gives ID 42. Fewer
                ' than four fields raise an index error, and a non-numeric ID raises a conversion
                ' error; both are logged and the form stays hidden.
                lsCampi = Split(vsCarica, "|")

                lnkTitolo.Text = lsCampi(0)
                lnkDescrizione.Text = lsCampi(1)
                msLink = lsCampi(2)
                miIDAvviso = CInt(lsCampi(3))

                ' Avvisi.irt sits beside the executable and holds the ID of the last dismissed
                ' notice.
                If System.IO.File.Exists(Application.StartupPath & "\Avvisi.irt") And pbNascondiCheck = False Then

                    Dim vsLetto As String = ""


                    ' File number 1 is also used by frmAvviso_HandleDestroyed, so each use closes
                    ' it before returning.
                    FileOpen(1, Application.StartupPath & "\Avvisi.irt", OpenMode.Input)

                    ' Each loop overwrites vsLetto, so only the last line of the file is compared.
                    While Not EOF(1)
                        vsLetto = LineInput(1)
                    End While

                    FileClose(1)

                    If Trim(vsLetto) <> "" Then
                        ' A stored ID equal to the current one means the user already dismissed
                        ' this notice, so the form is not shown.
                        If CInt(vsLetto) = miIDAvviso Then
                            Exit Sub
                        End If
                    End If
                End If

                ' The link area spans the full text so a click anywhere on either label triggers
                ' LinkClicked and opens msLink.
                lnkTitolo.LinkArea = New LinkArea(0, Len(lnkTitolo.Text))
                lnkDescrizione.LinkArea = New LinkArea(0, Len(lnkDescrizione.Text))

                Me.FormAperta = True

                Me.Show()
            End If
        Catch ex As Exception
            ScriviFileLog("ApriForm(" & pbNascondiCheck & ")", Err.Number, Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the whole response body as text, or an empty string when the request, response or
    ''' read throws, so callers only need to test for "".
    ''' </summary>
    Public Function estraiCodiceHTML(ByVal url As String) As String
        Try
            Dim myWebRequest As WebRequest
            Dim myWebResponse As WebResponse
            Dim myWebStream As Stream
            Dim myStreamReader As StreamReader

            myWebRequest = WebRequest.Create(url)
            myWebResponse = myWebRequest.GetResponse()

            myWebStream = myWebResponse.GetResponseStream()
            myStreamReader = New StreamReader(myWebStream)

            estraiCodiceHTML = myStreamReader.ReadToEnd
            myWebResponse.Close()

        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Gives the notice text cut from the page, the whole page when a marker is missing, or "" when
    ''' no network is available or an error occurs.
    ''' </summary>
    Private Function CaricaAvviso(Optional ByVal pbUltimoAvviso As Boolean = False) As String
        Dim vsCodiceHTML As String = ""
        Try

            If My.Computer.Network.IsAvailable Then
                vsCodiceHTML = estraiCodiceHTML("http://www.mivador.example/avviso.aspx" & IIf(pbUltimoAvviso = True, "?u=True", ""))

                If Trim(vsCodiceHTML) <> "" Then
                    Dim lnStart As Integer = InStr(vsCodiceHTML, "###START###")
                    If lnStart > 0 Then
                        Dim lnEnd As Integer = InStr(vsCodiceHTML, "###END###")
                        If lnEnd > 0 Then
                            ' "###START###" is 11 characters, so the text starts 11 past its
                            ' position and is lnEnd - lnStart - 11 long. Example: START at 1 and
                            ' END at 15 give Mid(s, 12, 3), the 3 characters between the markers.
                            ' If START or END is missing, the whole page is kept.
                            vsCodiceHTML = Mid(vsCodiceHTML, lnStart + 11, lnEnd - lnStart - 11)
                        End If
                    End If
                End If
            Else
                vsCodiceHTML = ""
            End If

            Return vsCodiceHTML

        Catch ex As Exception
            ScriviFileLog("CaricaAvviso(" & pbUltimoAvviso & ")", Err.Number, Err.Description)
            Return ""
        End Try
    End Function

    Private Sub frmAvviso_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        Try

            pctEsci.Image = pctChiudi.Image

            ' Places the form at the bottom-right of the primary working area, e.g. height 1040,
            ' form height 200 and caption 23 give Top 827; width 1920 and form width 300 give Left
            ' 1610.
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height - SystemInformation.CaptionHeight + 10
            Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 10
        Catch ex As Exception
            ScriviFileLog("frmAvviso_HandleCreated", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub pctEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctEsci.Click
        Try
            Me.FormAperta = False
            Me.Close()
        Catch ex As Exception
            ScriviFileLog("pctEsci_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub pctEsci_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctEsci.MouseMove
        Try
            ' Hover image while the pointer is over the close picture; the other MouseMove
            ' handlers restore pctChiudi.Image when the pointer moves elsewhere.
            pctEsci.Image = pctChiudiUp.Image
        Catch ex As Exception
            ScriviFileLog("pctEsci_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmAvviso_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        Try
            ' Storing the ID here makes the next ApriForm call without pbNascondiCheck skip this
            ' same notice; Output mode replaces the file, so only one ID is kept.
            If chkNoShow.Checked Then
                FileOpen(1, Application.StartupPath & "\Avvisi.irt", OpenMode.Output)
                Print(1, miIDAvviso)
                FileClose(1)
            End If
        Catch ex As Exception
            ScriviFileLog("frmAvviso_HandleDestroyed", Err.Number, Err.Description)
        End Try

    End Sub

    Private Sub frmAvviso_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            ' Restores the normal close image once the pointer leaves pctEsci for the form
            ' surface.
            pctEsci.Image = pctChiudi.Image
        Catch ex As Exception
            ScriviFileLog("frmAvviso_MouseMove", Err.Number, Err.Description)
        End Try

    End Sub

    Private Sub pctLogo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctLogo.MouseMove
        Try
            pctEsci.Image = pctChiudi.Image
        Catch ex As Exception
            ScriviFileLog("pctLogo_MouseMove", Err.Number, Err.Description)
        End Try

    End Sub

    Private Sub lblAvviso_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            pctEsci.Image = pctChiudi.Image
        Catch ex As Exception
            ScriviFileLog("lblAvviso_MouseMove", Err.Number, Err.Description)
        End Try

    End Sub

    Private Sub pctSupSx_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctSupSx.MouseMove
        Try
            pctEsci.Image = pctChiudi.Image
        Catch ex As Exception
            ScriviFileLog("pctSupSx_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub pctInfSx_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctInfSx.MouseMove
        Try
            pctEsci.Image = pctChiudi.Image
        Catch ex As Exception
            ScriviFileLog("pctInfSx_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub pctInfDx_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctInfDx.MouseMove
        Try
            pctEsci.Image = pctChiudi.Image
        Catch ex As Exception
            ScriviFileLog("pctInfDx_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lnkSitoWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSitoWeb.LinkClicked
        Try
            ApriLink()
        Catch ex As Exception
            ScriviFileLog("lnkSitoWeb_LinkClicked", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lnkSitoWeb_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnkSitoWeb.MouseMove
        Try
            pctEsci.Image = pctChiudi.Image
        Catch ex As Exception
            ScriviFileLog("lnkSitoWeb_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkNoShow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkNoShow.MouseMove
        Try
            pctEsci.Image = pctChiudi.Image
        Catch ex As Exception
            ScriviFileLog("chkNoShow_MouseMove", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lnkDa_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDa.LinkClicked
        Try
            ApriLink()
        Catch ex As Exception
            ScriviFileLog("lnkDa_LinkClicked", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lnkTitolo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTitolo.LinkClicked
        Try
            ApriLink()
        Catch ex As Exception
            ScriviFileLog("lnkTitolo_LinkClicked", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub pctLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctLogo.Click
        Try

            ApriLink()
        Catch ex As Exception
            ScriviFileLog("pctLogo_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lnkDescrizione_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDescrizione.LinkClicked
        Try

            ApriLink()
        Catch ex As Exception
            ScriviFileLog("lnkDescrizione_LinkClicked", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by every clickable label and the logo, so all of them open the same msLink.
    ''' </summary>
    Private Sub ApriLink()
        Dim voUri As Uri = Nothing
        ' Only an absolute http or https address is started; any other scheme or text that does
        ' not parse is ignored without a message.
        If Uri.TryCreate(msLink, UriKind.Absolute, voUri) AndAlso (voUri.Scheme = Uri.UriSchemeHttp OrElse voUri.Scheme = Uri.UriSchemeHttps) Then
            System.Diagnostics.Process.Start(voUri.AbsoluteUri)
        End If
    End Sub

    ''' <summary>
    ''' Does the same as pctEsci_Click, clearing FormAperta before closing so callers can tell the
    ''' popup is gone.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Me.FormAperta = False
        Me.Close()
    End Sub
End Class
