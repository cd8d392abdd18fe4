Imports System.Timers.Timer
Imports System.Runtime.InteropServices

Imports System.Threading
Imports System.Net
Imports MivaDor.orgTime.clsUtility

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private mbCambiaIcoDomaniLuna As Boolean = False
    Private mbCambiaIcoEkadashi1 As Boolean = False
    Private mbCambiaIcoEkadashi2 As Boolean = False
    Private mbCambiaIcoPurnima As Boolean = False
    Private mbCambiaIcoAmavasya As Boolean = False

    Private msTrayIconText As String = ""

    Private mbSaluto As Boolean = True
    Private msTipoSaluto As String = ""
    Private msIlTuoNome As String = ""

    Private msWebRadio As String = ""

    Private mbEkadashi As Boolean = False
    Private mbPurnimaAmavasya As Boolean = False

    ''' <summary>
    ''' The bound is the last index, so one slot exists per monitor present when the form is
    ''' created. With two screens this is New frmAlarmSfondo(1) {}, giving slots 0 and 1. Screens
    ''' attached later get no slot.
    ''' </summary>
    Private moSchermi() As frmAlarmSfondo = _
        New frmAlarmSfondo(System.Windows.Forms.Screen.AllScreens.Length - 1) {}


    ' variabile per il riavvio del player
    ' nel caso in cui perda la connessione 
    ' in MP3
    Public Property PlayWebRadio() As Boolean
        Get
            Return pbPlayWebRadio
        End Get
        Set(ByVal value As Boolean)
            pbPlayWebRadio = value
        End Set
    End Property

    Private pbPlayWebRadio As Boolean = False

    ''' <summary>
    ''' Starts at -1 so that no value has been remembered yet.
    ''' </summary>
    Private miMemRnd As Integer = -1
    Private msMemFasciaOraria As String = ""
    Private msMemFasciaOrariaAvviso As String = ""

    Private WithEvents moWebClient As New WebClient()

    ' Fire up the Windows Scripting Host that allows us to manipulate icons 
    Private WithEvents WshShell As Object

    Private WithEvents oMyShortcut As Object
    Public Sub New()
        MyBase.New()
        InitializeComponent()  ' This call is required by the Windows Form Designer.
        ' PowerModeChanged is a shared event of SystemEvents, so it is subscribed once per frmMain
        ' instance in the constructor, and that subscription keeps a reference to this form for as
        ' long as it stays attached.
        AddHandler Microsoft.Win32.SystemEvents.PowerModeChanged, AddressOf SystemEvents_PowerModeChanged

    End Sub

    Private Sub SystemEvents_PowerModeChanged(ByVal sender As Object, _
   ByVal e As Microsoft.Win32.PowerModeChangedEventArgs)
        Try
            Select Case e.Mode
                Case Microsoft.Win32.PowerModes.Resume
                    ' Just resumed from a Suspend state.
                    If mbSaluto = True Then
                        ' Only a resume restarts the greeting, and only while mbSaluto is True.
                        ' Suspend and other power changes are deliberately left without action.
                        tmrSaluto.Enabled = True
                    End If

                Case Microsoft.Win32.PowerModes.Suspend
                    ' About to enter a suspended state.

                Case Microsoft.Win32.PowerModes.StatusChange
                    ' The power mode changed for some other reason.

            End Select
        Catch ex As System.Exception
            ' Inside a Catch block the VB Err object carries the caught exception, so Err.Number
            ' and Err.Description describe ex. The error is logged and not rethrown, which keeps a
            ' failure here from leaving the system event handler.
            ScriviFileLog("SystemEvents_PowerModeChanged", _
                          Err.Number, _
                          Err.Description)
        End Try
    End Sub

End Class
