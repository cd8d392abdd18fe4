Imports System.Runtime.ExceptionServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms in the test host as the program runs them: on one STA thread, with
''' the default instances of My.Forms, and with the program folder (Application.StartupPath,
''' here the test host's) cleared of the program's data files before and after.
''' </summary>
Friend Module Programma

    Private ReadOnly masFileProgramma() As String = {"Impostazioni.irt", "Setup.irt", "Preferite.irt", "SceltaRapida.irt", "Sveglia.irt", "Avvisi.irt", "bhava_devatati.irt", "bhava_devatati.wpl", "Log.txt", "Sveglia.wav", "Interop.WMPLib.dll", "AxInterop.WMPLib.dll", "MivaDor.org Time.exe", "_MivaDor.org Time.exe"}

    ''' <summary>
    ''' A failure inside a dialog's own loop, thrown again when the test ends.
    ''' </summary>
    Private moErroreNelDialogo As ExceptionDispatchInfo

    ''' <summary>
    ''' The timers of QuandoAperto and RispondiSi, stopped when the test ends.
    ''' </summary>
    Private ReadOnly moTimerDiProva As New List(Of Timer)

    Friend Function Percorso(ByVal psNome As String) As String
        Return IO.Path.Combine(Application.StartupPath, psNome)
    End Function

    ''' <summary>
    ''' The one UI thread of every test, as the program has one: Mono's synchronization context for
    ''' forms posts to the thread that first made it.
    ''' </summary>
    Private ReadOnly moLavori As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly moThreadUI As Threading.Thread = AvviaThreadUI()

    Private Function AvviaThreadUI() As Threading.Thread
        Dim loThread As New Threading.Thread(Sub()
                                                 For Each loLavoro As Action In moLavori.GetConsumingEnumerable()
                                                     loLavoro()
                                                 Next
                                             End Sub)
        loThread.SetApartmentState(Threading.ApartmentState.STA)
        loThread.IsBackground = True
        loThread.Start()
        Return loThread
    End Function

    ''' <summary>
    ''' Runs poProva on the UI thread and returns what the stand-ins wrote to standard output; the
    ''' default forms are disposed at the end.
    ''' </summary>
    Friend Function Esegui(ByVal poProva As Action) As String
        Dim loErrore As ExceptionDispatchInfo = Nothing
        Dim loUscita As New IO.StringWriter
        Dim loConsole As IO.TextWriter = Console.Out
        Dim loFatto As New Threading.ManualResetEventSlim
        PulisciCartella()
        Console.SetOut(loUscita)
        moLavori.Add(Sub()
                         Try
                             poProva()
                         Catch ex As Exception
                             loErrore = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             ChiudiForm()
                             loFatto.Set()
                         End Try
                     End Sub)
        Dim lbFinito As Boolean = loFatto.Wait(60000)
        Console.SetOut(loConsole)
        If Not lbFinito Then Throw New TimeoutException("The test did not end within a minute.")
        PulisciCartella()
        If loErrore Is Nothing Then loErrore = moErroreNelDialogo
        moErroreNelDialogo = Nothing
        If loErrore IsNot Nothing Then loErrore.Throw()
        Return loUscita.ToString
    End Function

    ''' <summary>
    ''' Lets the forms handle their messages and timers for piMillisecondi.
    ''' </summary>
    Friend Sub Attendi(ByVal piMillisecondi As Integer)
        Dim loFine As Date = Now.AddMilliseconds(piMillisecondi)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < loFine
    End Sub

    ''' <summary>
    ''' Raises poTimer's Tick, as its interval running out does.
    ''' </summary>
    Friend Sub Scatta(ByVal poTimer As Timer)
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(poTimer, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs poAzione on the first open form of type T once it shows, while a modal dialog keeps
    ''' the thread in its own loop.
    ''' </summary>
    Friend Sub QuandoAperto(Of T As Form)(ByVal poAzione As Action(Of T))
        Dim loTimer As New Timer With {.Interval = 50}
        moTimerDiProva.Add(loTimer)
        AddHandler loTimer.Tick, Sub()
                                     Dim loForm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                     If loForm IsNot Nothing AndAlso loForm.Visible Then
                                         loTimer.Dispose()
                                         Try
                                             poAzione(loForm)
                                         Catch ex As Exception
                                             moErroreNelDialogo = ExceptionDispatchInfo.Capture(ex)
                                             loForm.Close()
                                         End Try
                                     End If
                                 End Sub
        loTimer.Start()
    End Sub

    ''' <summary>
    ''' Answers Yes (or OK) to each message box the program shows from now on, and gathers their
    ''' texts.
    ''' </summary>
    Friend Function RispondiSi() As List(Of String)
        Dim lasTesti As New List(Of String)
        Dim loTimer As New Timer With {.Interval = 50}
        moTimerDiProva.Add(loTimer)
        AddHandler loTimer.Tick, Sub()
                                     For Each loForm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
                                         lasTesti.Add(CStr(loForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(loForm)))
                                         loForm.DialogResult = DialogResult.Yes
                                     Next
                                 End Sub
        loTimer.Start()
        Return lasTesti
    End Function

    Friend Function LeggiLog() As String
        If IO.File.Exists(Percorso("Log.txt")) Then Return IO.File.ReadAllText(Percorso("Log.txt"))
        Return ""
    End Function

    Private Sub PulisciCartella()
        For Each lsFile As String In masFileProgramma
            IO.File.Delete(Percorso(lsFile))
        Next
    End Sub

    Private Sub ChiudiForm()
        For Each loTimer As Timer In moTimerDiProva
            loTimer.Dispose()
        Next
        moTimerDiProva.Clear()
        For Each loCampo As Reflection.FieldInfo In My.Forms.GetType().GetFields()
            Dim loForm As Form = TryCast(loCampo.GetValue(My.Forms), Form)
            If loForm IsNot Nothing Then
                loForm.Dispose()
                loCampo.SetValue(My.Forms, Nothing)
            End If
        Next
        gbFrmSfondoOpen = False
    End Sub

End Module
