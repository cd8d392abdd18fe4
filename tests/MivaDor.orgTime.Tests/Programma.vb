Imports System.Runtime.ExceptionServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms in the test host as the program runs them: on one STA thread, with
''' the default instances of My.Forms, and with the program folder (Application.StartupPath,
''' here the test host's) cleared of the program's data files before and after.
''' </summary>
Friend Module Programma

    Private ReadOnly masFileProgramma() As String = {"Impostazioni.irt", "Setup.irt", "Preferite.irt", "Sveglia.irt", "Avvisi.irt", "bhava_devatati.irt", "bhava_devatati.wpl", "Log.txt"}

    Friend Function Percorso(ByVal psNome As String) As String
        Return IO.Path.Combine(Application.StartupPath, psNome)
    End Function

    ''' <summary>
    ''' Runs poProva on a new STA thread and returns what the stand-ins wrote to standard output;
    ''' the default forms are disposed at the end.
    ''' </summary>
    Friend Function Esegui(ByVal poProva As Action) As String
        Dim loErrore As ExceptionDispatchInfo = Nothing
        Dim loUscita As New IO.StringWriter
        Dim loConsole As IO.TextWriter = Console.Out
        PulisciCartella()
        Console.SetOut(loUscita)
        Dim loThread As New Threading.Thread(Sub()
                                                 Try
                                                     poProva()
                                                 Catch ex As Exception
                                                     loErrore = ExceptionDispatchInfo.Capture(ex)
                                                 Finally
                                                     ChiudiForm()
                                                 End Try
                                             End Sub)
        loThread.SetApartmentState(Threading.ApartmentState.STA)
        loThread.Start()
        loThread.Join()
        Console.SetOut(loConsole)
        PulisciCartella()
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
