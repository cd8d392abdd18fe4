''' <summary>
''' Variabili e procedure comuni a tutti i form.
''' </summary>
Public Module clsUtility

    ''' <summary>
    ''' True while frmSfondo or one of its frmSfondoPlus is open (set by their HandleCreated and
    ''' HandleDestroyed).
    ''' </summary>
    Public gbFrmSfondoOpen As Boolean

    ''' <summary>
    ''' One frmSfondoPlus slot per screen, indexed as Screen.AllScreens; frmSfondo.GestisciSchermi
    ''' fills it.
    ''' </summary>
    Public goSchermi() As frmSfondoPlus = New frmSfondoPlus(Screen.AllScreens.Length - 1) {}

    ''' <summary>
    ''' Appends one line (date and time, procedure, error number, description) to Log.txt beside
    ''' the exe. It never throws, and it does not use the VB file numbers, since callers may fail
    ''' while #1 is still open.
    ''' </summary>
    Public Sub ScriviFileLog(ByVal procedura As String, ByVal numero As Integer, ByVal descrizione As String)
        Try
            IO.File.AppendAllText(Application.StartupPath & "\Log.txt", _
                                  Format(Now, "dd/MM/yyyy HH:mm:ss") & " | " & procedura & " | " & numero & " | " & descrizione & vbCrLf)
        Catch
        End Try
    End Sub

End Module
