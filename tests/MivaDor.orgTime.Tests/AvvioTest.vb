Public Class AvvioTest

    ''' <summary>
    ''' frmMain loads as the program starts it: the settings are read, the tray icon shows its
    ''' menu and nothing is logged.
    ''' </summary>
    <Fact>
    Public Sub FrmMainSiCaricaConIconaEMenu()
        Esegui(Sub()
                   frmMain.Show()
                   Assert.True(frmMain.ntfTrayIcon.Visible)
                   Assert.Same(frmMain.mnuPlayKiirtan, frmMain.ntfTrayIcon.ContextMenuStrip)
                   Assert.Equal("MyRadio - New Age", frmMain.mnuWebRadio1.Text)
                   Assert.True(frmMain.mnuFerma.Available)
                   Assert.Equal("", LeggiLog())
               End Sub)
    End Sub

End Class
