' Stand-in for the program's own web servers (www.mivador.example, www.programma.example,
' www.portale.example), which cannot be had here. The program reaches it through the proxy
' setting http_proxy=http://127.0.0.1:PORT, so each request names the whole address; it is
' answered by its path alone. It listens on 127.0.0.1 only: Mono's HttpListener refuses such
' requests unless it listens on every address, hence a plain TcpListener.
' Its data, read at each request from its folder (by default the one of this file):
'   Avvisi.txt  one notice a line, title|description|link|id: the last one is served
'   Pubblici\   the files served under /public/MivaDor.org Time/
'   Utenti.txt  the user names recorded by accessi.aspx?a=True, one a line
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module ServerWeb

    Private Const MS_PUBBLICI As String = "/public/MivaDor.org Time/"

    Private msCartella As String
    Private ReadOnly moBlocco As New Object

    ''' <summary>
    ''' ServerWeb.exe [port, 8080 by default] [data folder]
    ''' </summary>
    Sub Main(ByVal args As String())
        Dim liPorta As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        msCartella = Path.GetFullPath(If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..")))
        Directory.CreateDirectory(Path.Combine(msCartella, "Pubblici"))

        Dim loAscolto As New TcpListener(IPAddress.Loopback, liPorta)
        loAscolto.Start()
        Console.WriteLine("ServerWeb su 127.0.0.1:" & liPorta & ", dati in " & msCartella)
        Do
            Dim loClient As TcpClient = loAscolto.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub(s) Servi(loClient))
        Loop
    End Sub

    ''' <summary>
    ''' One request a connection: the request line and the headers, then the answer.
    ''' </summary>
    Private Sub Servi(ByVal poClient As TcpClient)
        Try
            Dim loFlusso As NetworkStream = poClient.GetStream()
            Dim loLettore As New StreamReader(loFlusso, New UTF8Encoding(False))
            Dim lsRichiesta As String = loLettore.ReadLine()
            Do Until String.IsNullOrEmpty(loLettore.ReadLine())
            Loop

            Dim loUri As New Uri(New Uri("http://localhost"), lsRichiesta.Split(" "c)(1))
            Dim lsPercorso As String = Uri.UnescapeDataString(loUri.AbsolutePath)

            If lsPercorso = "/avviso.aspx" Then
                Rispondi(loFlusso, lsRichiesta, 200, Encoding.UTF8.GetBytes(UltimoAvviso()))
            ElseIf lsPercorso = "/accessi.aspx" Then
                Dim lsUtente As String = Parametro(loUri.Query, "u")
                If Parametro(loUri.Query, "a") = "True" Then RegistraUtente(lsUtente)
                Rispondi(loFlusso, lsRichiesta, 200, Encoding.UTF8.GetBytes("###START###" & UtenteNoto(lsUtente) & "###END###"))
            ElseIf lsPercorso.StartsWith(MS_PUBBLICI) AndAlso File.Exists(Path.Combine(msCartella, "Pubblici", Path.GetFileName(lsPercorso))) Then
                Dim lsFile As String = Path.Combine(msCartella, "Pubblici", Path.GetFileName(lsPercorso))
                Rispondi(loFlusso, lsRichiesta, 200, File.ReadAllBytes(lsFile), File.GetLastWriteTimeUtc(lsFile).ToString("r"))
            Else
                Rispondi(loFlusso, lsRichiesta, 404, Encoding.ASCII.GetBytes("404 Not Found"))
            End If
        Catch ex As Exception
            Console.WriteLine("  errore: " & ex.Message)
        Finally
            poClient.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A file goes with its length and Last-Modified (the program shows the download's progress);
    ''' a page goes in one chunk, since Mono's client keeps its connection busy after reading a page
    ''' sent with its length when the program does not close it.
    ''' </summary>
    Private Sub Rispondi(ByVal poFlusso As Stream, ByVal psRichiesta As String, ByVal piStato As Integer, ByVal pabCorpo() As Byte, Optional ByVal psModificato As String = Nothing)
        Dim loRisposta As New MemoryStream()
        Dim lsTesta As String = "HTTP/1.1 " & piStato & If(piStato = 200, " OK", " Not Found") & vbCrLf & "Connection: close" & vbCrLf
        If psModificato Is Nothing Then
            lsTesta &= "Content-Type: text/html; charset=utf-8" & vbCrLf & "Transfer-Encoding: chunked" & vbCrLf & vbCrLf
            If pabCorpo.Length > 0 Then lsTesta &= pabCorpo.Length.ToString("x") & vbCrLf
        Else
            lsTesta &= "Content-Type: application/octet-stream" & vbCrLf & "Content-Length: " & pabCorpo.Length & vbCrLf & "Last-Modified: " & psModificato & vbCrLf & vbCrLf
        End If
        loRisposta.Write(Encoding.ASCII.GetBytes(lsTesta), 0, lsTesta.Length)
        loRisposta.Write(pabCorpo, 0, pabCorpo.Length)
        If psModificato Is Nothing Then
            Dim lsFine As String = If(pabCorpo.Length > 0, vbCrLf, "") & "0" & vbCrLf & vbCrLf
            loRisposta.Write(Encoding.ASCII.GetBytes(lsFine), 0, lsFine.Length)
        End If
        loRisposta.WriteTo(poFlusso)
        Console.WriteLine(psRichiesta & " -> " & piStato)
    End Sub

    ''' <summary>
    ''' The page of avviso.aspx: the last notice of Avvisi.txt between the markers, or nothing.
    ''' </summary>
    Private Function UltimoAvviso() As String
        Dim lsFile As String = Path.Combine(msCartella, "Avvisi.txt")
        If Not File.Exists(lsFile) Then Return ""
        Dim lsAvviso As String = File.ReadAllLines(lsFile, Encoding.UTF8).LastOrDefault(Function(r) r.Trim() <> "")
        Return If(lsAvviso Is Nothing, "", "<html><body>###START###" & lsAvviso.Trim() & "###END###</body></html>")
    End Function

    ''' <summary>
    ''' An empty name is no user and is not recorded.
    ''' </summary>
    Private Sub RegistraUtente(ByVal psUtente As String)
        SyncLock moBlocco
            If psUtente <> "" AndAlso Not UtenteNoto(psUtente) Then
                File.AppendAllText(Path.Combine(msCartella, "Utenti.txt"), psUtente & vbLf, New UTF8Encoding(False))
            End If
        End SyncLock
    End Sub

    Private Function UtenteNoto(ByVal psUtente As String) As Boolean
        Dim lsFile As String = Path.Combine(msCartella, "Utenti.txt")
        SyncLock moBlocco
            Return psUtente <> "" AndAlso File.Exists(lsFile) AndAlso File.ReadAllLines(lsFile, Encoding.UTF8).Contains(psUtente)
        End SyncLock
    End Function

    ''' <summary>
    ''' The value of one parameter of the query, "" when it is not there.
    ''' </summary>
    Private Function Parametro(ByVal psQuery As String, ByVal psNome As String) As String
        For Each lsCoppia As String In psQuery.TrimStart("?"c).Split("&"c)
            Dim lasCoppia() As String = lsCoppia.Split({"="c}, 2)
            If lasCoppia(0) = psNome Then Return If(lasCoppia.Length > 1, Uri.UnescapeDataString(lasCoppia(1).Replace("+", " ")), "")
        Next
        Return ""
    End Function

End Module
