' Stand-in for the Windows Media Player ActiveX control (AxInterop.WMPLib.dll), which does not
' exist outside Windows. Nothing is heard: setting URL plays it by writing one line to standard
' output, and "" stops it.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class AxWindowsMediaPlayer
    Inherits Control
    Implements ISupportInitialize

    Private msURL As String = ""

    Public ReadOnly Property settings As New WMPLib.WMPSettings

    Public Property playState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsStopped

    ' The designer sets it from the form's resources; the stand-in has no state to restore.
    Public Property OcxState As AxHost.State

    Public Property URL As String
        Get
            Return msURL
        End Get
        Set(ByVal value As String)
            msURL = value
            If value = "" Then
                playState = WMPLib.WMPPlayState.wmppsStopped
                Console.WriteLine("Player: stop")
            Else
                playState = WMPLib.WMPPlayState.wmppsPlaying
                Console.WriteLine("Player: play " & value)
            End If
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

End Class
