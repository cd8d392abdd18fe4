''' <summary>
''' Shows a full-window background that hides the mouse cursor once the mouse goes still and centers
''' a large clock label. It works alongside frmSfondo and the forms in goSchermi. Visibility is
''' recorded as "show" or "hide" in Cursor.Tag on each of those forms: index 0 means frmSfondo and
''' higher indexes mean goSchermi entries. Mouse movement resets a tick counter, and tmrShowCursor
''' hides the cursor once the counter reaches 10. Focus passes to frmSfondo, and the tray menu opens
''' only while the cursor is shown.
''' </summary>
Public Class frmSfondoPlus

    ''' <summary>
    ''' Counts timer ticks since the last mouse movement. The timer stops at 10, so this Byte never
    ''' nears overflow.
    ''' </summary>
    Private mbtContaMouseHide As Byte
    Private mbShowCursor As Boolean

    Public mbEnter As Boolean

#Region "Mouse Move"
    ''' <summary>
    ''' The first move only sets mbEnter on every form, so the cursor appears from a later move.
    ''' Moving while the cursor is already shown just restarts the count, which delays hiding.
    ''' </summary>
    Private Sub MyMouseMove()
        Try
            If mbEnter And Not mbShowCursor Then
                Call Cursor.Show()
                For t As Integer = 0 To goSchermi.Length - 1
                    If t > 0 Then
                        goSchermi(t).Cursor.Tag = "show"
                    Else
                        frmSfondo.Cursor.Tag = "show"
                    End If
                Next

                mbtContaMouseHide = 0
                ' Starting the timer here is what makes hiding possible; without it, a shown
                ' cursor would stay shown.
                tmrShowCursor.Enabled = True
                mbShowCursor = True
            Else
                mbtContaMouseHide = 0
                For t As Integer = 0 To goSchermi.Length - 1
                    If t > 0 Then
                        goSchermi(t).mbEnter = True
                    Else
                        frmSfondo.mbEnter = True
                    End If
                Next
            End If

        Catch ex As Exception
            Call ScriviFileLog("MyMouseMove", Err.Number, Err.Description)
        End Try
    End Sub
#End Region

    Public Sub CloseMe()
        Try
            Me.Dispose()
        Catch ex As Exception
            Call ScriviFileLog("CloseMe", Err.Number, Err.Description)
        End Try
    End Sub


    Private Sub frmSfondoPlus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Try
            frmSfondo.Focus()
        Catch ex As Exception
            Call ScriviFileLog("frmSfondoPlus_GotFocus", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub tmrShowCursor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowCursor.Tick
        Try
            ' Any mouse movement zeroes the counter, so hiding happens 10 ticks after the last
            ' movement, not after the first.
            mbtContaMouseHide += 1
            If mbtContaMouseHide = 10 Then
                tmrShowCursor.Enabled = False
                mbShowCursor = False
                Cursor.Hide()
                For t As Integer = 0 To goSchermi.Length - 1
                    If t > 0 Then
                        goSchermi(t).Cursor.Tag = "hide"
                    Else
                        frmSfondo.Cursor.Tag = "hide"
                    End If
                Next
            End If
        Catch ex As Exception
            Call ScriviFileLog("tmrShowCursor_Tick", Err.Number, Err.Description)
        End Try
    End Sub


    Private Sub frmSfondoPlus_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Try
            ' A right-click while the cursor is hidden does nothing, so the menu cannot open
            ' unseen.
            If e.Button = MouseButtons.Right And Me.Cursor.Tag = "show" Then
                Me.ContextMenuStrip = frmMain.mnuTrayIcon
                frmMain.mnuTrayIcon.Show()
            End If
        Catch ex As Exception
            Call ScriviFileLog("frmSfondoPlus_MouseClick", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmSfondoPlus_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        Try
            ' Every form starts marked "hide", even though the cursor has not been hidden yet.
            For t As Integer = 0 To goSchermi.Length - 1
                If t > 0 Then
                    goSchermi(t).Cursor.Tag = "hide"
                Else
                    frmSfondo.Cursor.Tag = "hide"
                End If
            Next
            gbFrmSfondoOpen = True
            Me.ContextMenuStrip = frmMain.mnuTrayIcon
        Catch ex As Exception
            Call ScriviFileLog("frmSfondoPlus_HandleCreated", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmSfondoPlus_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        Try
            ' If the form closes while the cursor is hidden, the cursor is shown again so it is
            ' not left invisible.
            If Me.Cursor.Tag = "hide" Then
                Call Cursor.Show()
                For t As Integer = 0 To goSchermi.Length - 1
                    If t > 0 Then
                        goSchermi(t).Cursor.Tag = "show"
                    Else
                        frmSfondo.Cursor.Tag = "show"
                    End If
                Next
            End If
            gbFrmSfondoOpen = False
            frmMain.ntfTrayIcon.ContextMenuStrip = frmMain.mnuTrayIcon

        Catch ex As Exception
            Call ScriviFileLog("frmSfondoPlus_HandleDestroyed", Err.Number, Err.Description)
        End Try
    End Sub


    Private Sub frmSfondoPlus_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            MyMouseMove()
        Catch ex As Exception
            Call ScriviFileLog("frmSfondoPlus_HandleDestroyed", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub frmSfondoPlus_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Pads hour and minute to two digits, so 9:05 reads "09:05".
            lblOrario.Text = Format$(Now.Hour, "00") & ":" & Format$(Now.Minute, "00")
            lblOrario.Font = New Font("Lucida Console", 200)
            ' The font is set first so the width reflects the new size. For a 1920-wide form and a
            ' 1000-wide label, Left is (1920-1000)/2 = 460.
            lblOrario.Left = (Me.Width - lblOrario.Width) / 2
            lblOrario.Top = (Me.Height - lblOrario.Height) / 2
        Catch ex As Exception
            Call ScriviFileLog("frmSfondoPlus_Resize", Err.Number, Err.Description)
        End Try
    End Sub

   
End Class
