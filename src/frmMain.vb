' Holds the designer-side half of the main form: the disposal override, the WithEvents fields for
' its menu items, timers, label and picture boxes, two shared constants, and the fields that carry
' the form's state between event handlers. The controls declared here are created and wired in the
' form's initialization code, and the other partial half reaches them through these fields.
' Dispose is the single teardown path for the component container.
Imports System.Threading  'Permette l'utilizzo dei Thread
Imports System.Media
Imports System.Net

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base disposal run even if releasing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components
            ' must not be touched. The container is Nothing when no component needed one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the window handle and child controls, so it runs
            ' last, after the container is gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these fields. Assigning a new
    ''' object to a field moves its handlers to that object. Friend scope lets other code in the
    ''' same assembly reach the controls.
    ''' </summary>
    Friend WithEvents mnuFerma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinea1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEsci As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can update controls
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents tmrAllarme As System.Windows.Forms.Timer
    Friend WithEvents lblSaggio As System.Windows.Forms.Label
    Friend WithEvents pctLunaNuova As System.Windows.Forms.PictureBox
    Friend WithEvents pctLunaPiena As System.Windows.Forms.PictureBox
    Friend WithEvents pctFaseLunare As System.Windows.Forms.PictureBox
    Friend WithEvents pctEkadashi1 As System.Windows.Forms.PictureBox
    Friend WithEvents pctEkadashi2 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuProssimoDigiuno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pct16x16Purnima As System.Windows.Forms.PictureBox
    Friend WithEvents pct16x16Amavasya As System.Windows.Forms.PictureBox
    Friend WithEvents pct16x16Ekadashi1 As System.Windows.Forms.PictureBox
    Friend WithEvents pct16x16Ekadashi2 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuInformazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRipetiUltimoAforsima As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUltimoAvviso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlayWebRadio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrPlayWebRadio As System.Windows.Forms.Timer
    Friend WithEvents mnuStopWebRadio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrSaluto As System.Windows.Forms.Timer
    Friend WithEvents mnuPreferita1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreferita2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWebRadio1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWebRadio2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSegnalaWebRadio1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSegnalaWebRadio2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTester As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinea2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLinea3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSchermoIntero As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssociazioneMivaDorDellAtman As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSlideShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinea1SchermoIntero As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOrario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShantiMantra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrSveglia As System.Windows.Forms.Timer
    Friend WithEvents mnuTandava As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMovimentoSadvipra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrPrabhatSamgiita As System.Windows.Forms.Timer
    Friend WithEvents mnuGaiaDay As System.Windows.Forms.ToolStripMenuItem

#Region "costanti"

    ''' <summary>
    ''' As a Public Const, the value is copied into every caller at compile time, so changing it
    ''' means recompiling any assembly that references it.
    ''' </summary>
    Public Const MI_BOUND_ARR_AFORISMI As Integer = 96 'Numero massimo di aforismi

    ''' <summary>
    ''' Being a Const, it is substituted at each use at compile time rather than read at run time.
    ''' </summary>
    Public Const PG As Double = 3.14159265358979 'Valore PI Greco

#End Region

#Region "Property"


    ''' <summary>
    ''' A Byte holds only 0 to 255, and assigning a value outside that range raises an overflow
    ''' exception.
    ''' </summary>
    Public mbtTipologia As Byte


    Public msUsername As String

    ''' <summary>
    ''' A Boolean field starts as False until code assigns it.
    ''' </summary>
    Private mbRiavvia As Boolean

    Public miIndexSpeech As Integer 'Indica l'indice dell'aforisma

    Public msColoreTesto As String 'Indica il colore del testo che se verde vuol dire che ha parlato bene

    ''' <summary>
    ''' Starts as False, so the flag is off until code sets it.
    ''' </summary>
    Private mbNascondiSaggio As Boolean 'Indica se nascondere o meno il saggio

    Public msNomeWebRadio As String ' Indica il nome associato al file che contiene la struttura per ascoltare la WebRadio

    Private mbNascondiFaseLunare As Boolean 'Se deve nascondere o meno la fase lunare

#End Region


#Region "Download"


    ''' <summary>
    ''' Both Byte fields start at 0 and accept only 0 to 255.
    ''' </summary>
    Private mbtMemShowHour As Byte
    Private mbtMemShowHourAvviso As Byte
    Private mbRipetiSoloOrario As Boolean


    ''' <summary>
    ''' Starts as False, meaning no download is marked as running until code sets it.
    ''' </summary>
    Private mbDownloadInCorso As Boolean 'Indica se è in corso il download


#End Region

#Region "Property per Shortcut nel menu Start"

    'SHORTCUT

#End Region

End Class
