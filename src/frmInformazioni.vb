' Dialog that opens one fixed web address from either a picture or a link label, closes on OK, and
' suspends frmSfondo's cursor timer for as long as its own window handle exists. Each handler logs
' failures to ScriviFileLog under its own name.
Imports System.Diagnostics

Public Class frmInformazioni

    Const MS_LINK = ("http://www.softwarehouse.example")

    Private Sub pctRenladexServiceSoftware_Click(sender As Object, e As EventArgs) Handles pctRenladexServiceSoftware.Click
        Try
            ' Process.Start passes the address to the system's default handler, and a failure here
            ' is only logged.
            Process.Start(MS_LINK)
        Catch ex As Exception
            ScriviFileLog("pctRenladexServiceSoftware_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub lblSitoWeb_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblSitoWeb.LinkClicked
        Try
            Process.Start(MS_LINK)
        Catch ex As Exception
            ScriviFileLog("lblSitoWeb_LinkClicked", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Try
            Me.Close()
        Catch ex As Exception
            ScriviFileLog("btnOk_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmInformazioni_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        Try
            ' The disable here and the enable on HandleDestroyed must stay paired under the same
            ' gbFrmSfondoOpen check, or the timer could stay off after this dialog closes.
            If gbFrmSfondoOpen Then
                frmSfondo.tmrShowCursor.Enabled = False
            End If
        Catch ex As Exception
            ScriviFileLog("frmInformazioni_HandleCreated", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmInformazioni_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        Try
            If gbFrmSfondoOpen Then
                frmSfondo.tmrShowCursor.Enabled = True
            End If
        Catch ex As Exception
            ScriviFileLog("frmInformazioni_HandleDestroyed", Err.Number, Err.Description)
        End Try
    End Sub

End Class
