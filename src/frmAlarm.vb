''' <summary>
''' The alarm that tmrSveglia_Tick opens with ShowDialog over frmAlarmSfondo: it shows the
''' description and the time and, when Sveglia is set, rings Sveglia.wav until it is closed.
''' </summary>
Public Class frmAlarm

    Public Descrizione As String
    Public Sveglia As Boolean

    Private Sub frmAlarm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblDescrizione.Text = Descrizione
            lblOrario.Text = Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00")
            If Sveglia Then
                My.Computer.Audio.Play(Application.StartupPath & "\Sveglia.wav", AudioPlayMode.BackgroundLoop)
            End If
        Catch ex As Exception
            ScriviFileLog("frmAlarm_Load", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Me.Close()
        Catch ex As Exception
            ScriviFileLog("btnOk_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the sound and closes the background; the form is disposed, so the next alarm gets a
    ''' new default instance.
    ''' </summary>
    Private Sub frmAlarm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            My.Computer.Audio.Stop()
            frmAlarmSfondo.Dispose()
            Me.Dispose()
        Catch ex As Exception
            ScriviFileLog("frmAlarm_FormClosed", Err.Number, Err.Description)
        End Try
    End Sub

End Class
