' Stand-in for the maker's updater (Update.exe), which cannot be had. frmMain starts it from its
' own folder when it closes with a new version downloaded as _<name>.exe, the program's name as
' the argument: it waits until that program has ended, puts _<name>.exe in the place of
' <name>.exe in its own folder, and starts <name>.exe again.
Imports System.IO

Module Update

    Sub Main(ByVal args As String())
        ' The name comes as one unquoted argument, so its spaces split it.
        Dim lsNome As String = String.Join(" ", args)
        ' frmMain names this file with a "\" path, which Mono (MONO_IOMAP) runs but reads as a name.
        Dim lsCartella As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        Dim lsEseguibile As String = Path.Combine(lsCartella, lsNome & ".exe")
        Do While Process.GetProcesses().Any(Function(p) Esegue(p, lsNome & ".exe"))
            Threading.Thread.Sleep(200)
        Loop
        File.Delete(lsEseguibile)
        File.Move(Path.Combine(lsCartella, "_" & lsNome & ".exe"), lsEseguibile)
        Process.Start(lsEseguibile)
    End Sub

    ''' <summary>
    ''' Whether poProcesso runs the program psEseguibile. Mono names every process of its own by
    ''' the runtime (mono-sgen), so the program is found among the modules the process has loaded.
    ''' </summary>
    Private Function Esegue(ByVal poProcesso As Process, ByVal psEseguibile As String) As Boolean
        Try
            Return poProcesso.Modules.Cast(Of ProcessModule)().Any(Function(m) m.ModuleName = psEseguibile)
        Catch
            Return False
        End Try
    End Function

End Module
