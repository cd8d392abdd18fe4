''' <summary>
''' Polls the Windows Media Player control on each tmrState tick. Once playback is stopped or ready,
''' it runs frmMain's stop-radio handler and re-enables the repeat menu item.
''' </summary>
Public Class frmPlayer
    Private Sub tmrState_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrState.Tick

        Try

            If wmpPlayer.playState = WMPLib.WMPPlayState.wmppsStopped Or wmpPlayer.playState = WMPLib.WMPPlayState.wmppsReady Then
                frmMain.mnuStopWebRadio_Click(sender, e)

                frmMain.mnuRipetiUltimoAforsima.Enabled = True
            End If


            ' Unless the radio named is Dharma Cakra, frmMain is kept hidden with its title timer
            ' off.
            If frmMain.Visible And frmMain.msNomeWebRadio <> "Dharma Cakra" Then
                frmMain.tmrPrabhatSamgiita.Enabled = False
                frmMain.Visible = False
                frmMain.lblSaggio.Visible = False
                frmMain.tmrPrabhatSamgiita.Enabled = False
            End If
        Catch ex As Exception
            ScriviFileLog("tmrState_Tick", Err.Number, Err.Description)
        End Try
    End Sub
End Class
