' Turns a chant title into something a player can open. A single track gets a fixed streaming
' address built from a category folder and the title. The BhAva DevatAti entry instead gets a
' playlist file, written fresh beside the executable, and its path is returned. To build it, the
' code reads optional settings from bhava_devatati.irt, fills the web-radio grid on frmWebRadio,
' counts its Shanti and Bhavantu rows, draws distinct random titles from them and prints a SMIL
' sequence of media entries to bhava_devatati.wpl. Settings must be read before the grid is
' counted, and the grid counted before any title is drawn.
Imports System.IO.Ports
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the address for psKiirtan: a remote track address, a local playlist path or the
    ''' live-stream fallback. Errors never reach the caller, since every exception is caught below.
    ''' </summary>
    Function CaricaKiirtan(psKiirtan As String) As String
        Dim Url As String = ""
        ' On any error the value of Url at that moment is returned. In the playlist case Url is set
        ' only after the playlist file is written, so a failure there returns "".
        Try
            ' Titles must match a case label exactly as written; any other text falls through to
            ' Case Else.
            Select Case psKiirtan
                'aum
                Case "Om Shanti by Edo and Jo" : Url = "http://www.kiirtan-media.example/streaming/shanti_kiirtan/Om Shanti by Edo and Jo.mp3"
                Case "Om Shanti Om by Henry Marshall and the Playshop Family" : Url = "http://www.kiirtan-media.example/streaming/shanti_kiirtan/Om Shanti Om by Henry Marshall and the Playshop Family.mp3"
                Case "Om Shanti Om Kiirtan by Lieve Claeys" : Url = "http://www.kiirtan-media.example/streaming/shanti_kiirtan/Om Shanti Om Kiirtan by Lieve Claeys.mp3"
                Case "Om Shanti Om by Manohara" : Url = "http://www.kiirtan-media.example/streaming/shanti_kiirtan/Om Shanti Om by Manohara.mp3"
                Case "Om Shanti by KURMA" : Url = "http://www.kiirtan-media.example/streaming/shanti_kiirtan/Om Shanti by KURMA.mp3"
                Case "Om Shanti Mantra by Chitra Sukhu" : Url = "http://www.kiirtan-media.example/streaming/shanti_kiirtan/Om Shanti Mantra by Chitra Sukhu.mp3"
                Case "Om Shanti Om by Miten" : Url = "http://www.kiirtan-media.example/streaming/shanti_kiirtan/Om Shanti Om by Miten.mp3"
                'sukino
                Case "Lokah Samastah Sukhino Bhavantu by David Lurey" : Url = "http://www.kiirtan-media.example/streaming/bhavantu_kiirtan/Lokah Samastah Sukhino Bhavantu by David Lurey.mp3"
                Case "Lokah Samastah Sukhino Bhavantu by Gaia Meditation" : Url = "http://www.kiirtan-media.example/streaming/bhavantu_kiirtan/Lokah Samastah Sukhino Bhavantu by Gaia Meditation.mp3"
                Case "Lokah Samastah Sukhino Bhavantu by Mahadev OK" : Url = "http://www.kiirtan-media.example/streaming/bhavantu_kiirtan/Lokah Samastah Sukhino Bhavantu by Mahadev OK.mp3"
                Case "Lokah Samastah Sukhino Bhavantu by Marco Schultz" : Url = "http://www.kiirtan-media.example/streaming/bhavantu_kiirtan/Lokah Samastah Sukhino Bhavantu by Marco Schultz.mp3"
                Case "Lokah Samastah Sukhino Bhavantu by Renee Sunbird" : Url = "http://www.kiirtan-media.example/streaming/bhavantu_kiirtan/Lokah Samastah Sukhino Bhavantu by Renee Sunbird.mp3"
                Case "Lokah Samastah Sukhino Bhavantu by Sundaram" : Url = "http://www.kiirtan-media.example/streaming/bhavantu_kiirtan/Lokah Samastah Sukhino Bhavantu by Sundaram.mp3"
                'shanti mantra
                Case "Shanti Mantra Om Lokah by Krishnabai, Tara & Omkara" : Url = "http://www.kiirtan-media.example/streaming/mantra/Shanti Mantra Om Lokah by Krishnabai, Tara e Omkara.mp3"
                Case "Shanti Mantra by Pratyusha Ghosh" : Url = "http://www.kiirtan-media.example/streaming/mantra/Shanti Mantra by Pratyusha Ghosh.mp3"
                Case "Shanti Mantra by Sankhadeep Chaudhury" : Url = "http://www.kiirtan-media.example/streaming/mantra/Shanti Mantra by Sankhadeep Chaudhury.mp3"
                'bava devatati
                Case "BhAva DevatAti"
                    'fa switch setup fuori dal for
                    Dim sMode(1) As String, sReadData As String = "", bSetup As Boolean = False
                    ' This first read only fixes bSetup; the second read, at the next File.Exists
                    ' check, parses every field and builds the playlist.
                    If File.Exists(Application.StartupPath & "\bhava_devatati.irt") = True Then
                        FileOpen(1, Application.StartupPath & "\bhava_devatati.irt", OpenMode.Input)
                        While Not EOF(1)
                            ' Input returns one comma-separated field per call, and each call
                            ' overwrites sReadData, so only the last field read survives. That is
                            ' why commas inside the settings are stored as #virg# and restored on
                            ' the next line.
                            Input(1, sReadData)
                        End While
                        FileClose(1)
                        sReadData = Replace(sReadData, "#virg#", ",")
                        ' Fields separated by "|": 0 local-folder flag, 1 folder path, 2 kiirtan
                        ' block, 3 Shanti-or-Bhavantu choice, 4 Sankhadeep mantra, 5 30-minute
                        ' silence block, 6 Krishnabai mantra. A file with fewer fields throws and
                        ' ends in the Catch, the file already closed.
                        sMode = Split(sReadData, "|")
                        ' CBool accepts strings such as True or False; any other text throws, and
                        ' the Catch then returns an empty Url.
                        bSetup = CBool(sMode(0))
                    End If
                    ' These defaults are replaced by the file fields when the settings file
                    ' exists; the fallback branch does not read them and writes every section.
                    Dim bAum As Boolean = True
                    Dim bSilenzio As Boolean = True
                    Dim bMantraSS As Boolean = True
                    Dim bSilenzio30m As Boolean = True
                    Dim bMantraKLT As Boolean = True
                    ' Both counts start at zero and are filled from the grid just before the draws
                    ' that depend on them.
                    Dim nAum As Integer = 0
                    Dim nSukhino As Integer = 0
                    ' sPathBf holds the three Shanti titles and sPath the six Bhavantu titles
                    ' drawn for the playlist.
                    Dim sPathBf(2) As String
                    Dim sPath(5) As String
                    'carica setup
                    'fa lettura path
                    Dim sSetupLista As String = ""
                    If File.Exists(Application.StartupPath & "\bhava_devatati.irt") = True Then
                        FileOpen(1, Application.StartupPath & "\bhava_devatati.irt", OpenMode.Input)
                        While Not EOF(1)
                            Input(1, sReadData)
                        End While
                        FileClose(1)
                        sReadData = Replace(sReadData, "#virg#", ",")
                        sMode = Split(sReadData, "|")
                        bSetup = CBool(sMode(0))
                        ' sSetupLista is used as the source folder only when field 0 is True.
                        sSetupLista = sMode(1)
                        bAum = CBool(sMode(2))
                        ' bSilenzio picks the kiirtan kind: True gives three Shanti titles, False
                        ' gives six Bhavantu titles.
                        If CBool(sMode(3)) = True Then bSilenzio = True Else bSilenzio = False
                        bMantraSS = CBool(sMode(4))
                        bSilenzio30m = CBool(sMode(5))
                        bMantraKLT = CBool(sMode(6))
                        ' OpenMode.Output replaces any earlier playlist, so each call writes a new
                        ' random selection.
                        FileOpen(2, Application.StartupPath & "\bhava_devatati.wpl", OpenMode.Output)
                        Print(2, "<?wpl version=" & Chr(34) & "1.0" & Chr(34) & "?>" & Chr(13) & Chr(10))
                        Print(2, "<smil>" & Chr(13) & Chr(10))
                        Print(2, "    <head>" & Chr(13) & Chr(10))
                        Print(2, "        <meta name=" & Chr(34) & "Generator" & Chr(34) & " content=" & Chr(34) & "Microsoft Windows Media Player -- 12.0.18362.1110" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "        <meta name=" & Chr(34) & "ItemCount" & Chr(34) & " content=" & Chr(34) & "8" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "        <author/>" & Chr(13) & Chr(10))
                        Print(2, "        <title>BhAva DevatAti</title>" & Chr(13) & Chr(10))
                        Print(2, "    </head>" & Chr(13) & Chr(10))
                        Print(2, "    <body>" & Chr(13) & Chr(10))
                        Print(2, "        <seq>" & Chr(13) & Chr(10))
                        Dim sPercorso As String
                        ' With a local folder, sources are paths ending in a backslash. Otherwise
                        ' they start at the streaming base, and the backslashes in the relative
                        ' parts are turned into slashes before each entry is printed.
                        If bSetup = True Then sPercorso = sSetupLista & "\" Else sPercorso = "http://www.kiirtan-media.example/streaming/"
                        If bAum = True Then
                            ' The counts and draws below read frmWebRadio.grdWebRadio after this
                            ' call, taking column 1 as the category and column 0 as the title that
                            ' doubles as the file name.
                            Call frmWebRadio.CaricaKiirtan("Tutte")
                            For nJay = 0 To frmWebRadio.grdWebRadio.Rows.Count - 1
                                ' The draws index rows by position, so they assume each category
                                ' forms one contiguous block with the Bhavantu rows first.
                                If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Shanti Kiirtan" Then nAum += 1
                            Next
                            For nJay = 0 To frmWebRadio.grdWebRadio.Rows.Count - 1
                                If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Bhavantu Kiirtan" Then nSukhino += 1
                            Next
                            If bSilenzio = True Then
NuovoAumS:
                                ' Randomize reseeds from the system timer before every draw,
                                ' retries included.
                                Randomize()
                                ' Rnd returns a value in [0, 1), so nTemp ranges from 0 to nAum -
                                ' 1. With nAum = 7 and Rnd = 0.5, Int(3.5 + 1) = 4 and nTemp = 3.
                                Dim nTemp As Integer = CInt(Int((nAum * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp
                                    ' The loop overwrites sPathBf(0) on each Shanti row up to
                                    ' nTemp, so the pick is the title at row nSukhino + nTemp.
                                    ' With nSukhino = 6 and nTemp = 3, that is row 9.
                                    If frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(1).Value = "Shanti Kiirtan" Then sPathBf(0) = frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(0).Value
                                Next
                                ' An empty pick means no Shanti row lay in the scanned range, so
                                ' the draw is repeated with a new random number.
                                If sPathBf(0) = "" Then GoTo NuovoAumS
NuovoAum1:
                                Randomize()
                                Dim nTemp1 As Integer = CInt(Int((nAum * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp1
                                    If frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(1).Value = "Shanti Kiirtan" Then sPathBf(1) = frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(0).Value
                                Next
                                ' Each later draw repeats until it differs from the earlier picks,
                                ' so the three entries are distinct. The retries end only if the
                                ' grid holds at least three different Shanti titles.
                                If sPathBf(0) = sPathBf(1) Or sPathBf(1) = "" Then GoTo NuovoAum1
NuovoAum2:
                                Randomize()
                                Dim nTemp2 As Integer = CInt(Int((nAum * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp2
                                    If frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(1).Value = "Shanti Kiirtan" Then sPathBf(2) = frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(0).Value
                                Next
                                If sPathBf(0) = sPathBf(1) Or sPathBf(0) = sPathBf(2) Or sPathBf(1) = sPathBf(0) Or sPathBf(1) = sPathBf(2) Or sPathBf(2) = "" Then GoTo NuovoAum2
                                ' A source is built from the base, the shanti_kiirtan folder, the
                                ' title and .mp3. When streaming, a title Foo becomes the base
                                ' followed by shanti_kiirtan/Foo.mp3 once the slashes are
                                ' replaced.
                                Dim sPathTmp As String = "            <media src=" & Chr(34) & sPercorso & "shanti_kiirtan\" & sPathBf(0) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                                sPathTmp = "            <media src=" & Chr(34) & sPercorso & "shanti_kiirtan\" & sPathBf(1) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                                sPathTmp = "            <media src=" & Chr(34) & sPercorso & "shanti_kiirtan\" & sPathBf(2) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                            Else
NuovoSukhino1:
                                Randomize()
                                ' The Bhavantu draw uses the same formula over nSukhino but with
                                ' no row offset, because these rows start at index 0.
                                Dim nTemp As Integer = CInt(Int((nSukhino * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp
                                    If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Bhavantu Kiirtan" Then sPath(0) = frmWebRadio.grdWebRadio.Rows(nJay).Cells(0).Value
                                Next
                                If sPath(0) = "" Then GoTo NuovoSukhino1
NuovoSukhino2:
                                Randomize()
                                Dim nTemp1 As Integer = CInt(Int((nSukhino * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp1
                                    If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Bhavantu Kiirtan" Then sPath(1) = frmWebRadio.grdWebRadio.Rows(nJay).Cells(0).Value
                                Next
                                ' Six distinct Bhavantu titles are required in this branch, so the
                                ' grid needs at least six different ones for the retries to end.
                                If sPath(0) = sPath(1) Or sPath(1) = "" Then GoTo NuovoSukhino2
NuovoSukhino3:
                                Randomize()
                                Dim nTemp2 As Integer = CInt(Int((nSukhino * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp2
                                    If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Bhavantu Kiirtan" Then sPath(2) = frmWebRadio.grdWebRadio.Rows(nJay).Cells(0).Value
                                Next
                                If sPath(0) = sPath(1) Or sPath(0) = sPath(2) Or sPath(1) = sPath(0) Or sPath(1) = sPath(2) Or sPath(2) = "" Then GoTo NuovoSukhino3
NuovoSukhino4:
                                Randomize()
                                Dim nTemp3 As Integer = CInt(Int((nSukhino * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp3
                                    If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Bhavantu Kiirtan" Then sPath(3) = frmWebRadio.grdWebRadio.Rows(nJay).Cells(0).Value
                                Next
                                ' Every new pick is compared with all earlier ones, and the draw
                                ' repeats while any pair matches or the new pick is empty.
                                If sPath(0) = sPath(1) Or sPath(0) = sPath(2) Or sPath(0) = sPath(3) Or sPath(1) = sPath(0) Or sPath(1) = sPath(2) Or sPath(1) = sPath(3) Or sPath(2) = sPath(0) Or sPath(2) = sPath(1) Or sPath(2) = sPath(3) Or sPath(3) = "" Then GoTo NuovoSukhino4
NuovoSukhino5:
                                Randomize()
                                Dim nTemp4 As Integer = CInt(Int((nSukhino * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp4
                                    If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Bhavantu Kiirtan" Then sPath(4) = frmWebRadio.grdWebRadio.Rows(nJay).Cells(0).Value
                                Next
                                If sPath(0) = sPath(1) Or sPath(0) = sPath(2) Or sPath(0) = sPath(3) Or sPath(0) = sPath(4) Or sPath(1) = sPath(0) Or sPath(1) = sPath(2) Or sPath(1) = sPath(3) Or sPath(1) = sPath(4) Or sPath(2) = sPath(0) Or sPath(2) = sPath(1) Or sPath(2) = sPath(3) Or sPath(2) = sPath(4) Or sPath(3) = sPath(0) Or sPath(3) = sPath(1) Or sPath(3) = sPath(2) Or sPath(3) = sPath(4) Or sPath(4) = "" Then GoTo NuovoSukhino5
NuovoSukhino6:
                                Randomize()
                                Dim nTemp5 As Integer = CInt(Int((nSukhino * Rnd()) + 1)) - 1
                                For nJay = 0 To nTemp5
                                    If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Bhavantu Kiirtan" Then sPath(5) = frmWebRadio.grdWebRadio.Rows(nJay).Cells(0).Value
                                Next
                                If sPath(0) = sPath(1) Or sPath(0) = sPath(2) Or sPath(0) = sPath(3) Or sPath(0) = sPath(4) Or sPath(0) = sPath(5) Or sPath(1) = sPath(0) Or sPath(1) = sPath(2) Or sPath(1) = sPath(3) Or sPath(1) = sPath(4) Or sPath(1) = sPath(5) Or sPath(2) = sPath(0) Or sPath(2) = sPath(1) Or sPath(2) = sPath(3) Or sPath(2) = sPath(4) Or sPath(2) = sPath(5) Or sPath(3) = sPath(0) Or sPath(3) = sPath(1) Or sPath(3) = sPath(2) Or sPath(3) = sPath(4) Or sPath(3) = sPath(5) Or sPath(4) = sPath(0) Or sPath(4) = sPath(1) Or sPath(4) = sPath(2) Or sPath(4) = sPath(3) Or sPath(4) = sPath(5) Or sPath(5) = "" Then GoTo NuovoSukhino6
                                ' The six picks are written in draw order, each under the
                                ' bhavantu_kiirtan folder.
                                Dim sPathTmp As String = "            <media src=" & Chr(34) & sPercorso & "bhavantu_kiirtan\" & sPath(0) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                                sPathTmp = "            <media src=" & Chr(34) & sPercorso & "bhavantu_kiirtan\" & sPath(1) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                                sPathTmp = "            <media src=" & Chr(34) & sPercorso & "bhavantu_kiirtan\" & sPath(2) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                                sPathTmp = "            <media src=" & Chr(34) & sPercorso & "bhavantu_kiirtan\" & sPath(3) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                                sPathTmp = "            <media src=" & Chr(34) & sPercorso & "bhavantu_kiirtan\" & sPath(4) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                                sPathTmp = "            <media src=" & Chr(34) & sPercorso & "bhavantu_kiirtan\" & sPath(5) & ".mp3" & Chr(34) & "/>"
                                If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                                Print(2, sPathTmp & Chr(13) & Chr(10))
                            End If
                            ' No slash replacement is needed here: the appended name has no
                            ' backslash, and the streaming base has none either.
                            Print(2, "            <media src=" & Chr(34) & sPercorso & "5sSilenzio.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        End If
                        ' The mantra section writes the same mantra track three times in a row,
                        ' each entry built and converted like the kiirtan entries.
                        If bMantraSS = True Then
                            'shanti mantra
                            Dim sPathTmp As String = "            <media src=" & Chr(34) & sPercorso & "mantra\Shanti Mantra by Sankhadeep Chaudhury.mp3" & Chr(34) & "/>"
                            If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                            Print(2, sPathTmp & Chr(13) & Chr(10))
                            sPathTmp = "            <media src=" & Chr(34) & sPercorso & "mantra\Shanti Mantra by Sankhadeep Chaudhury.mp3" & Chr(34) & "/>"
                            If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                            Print(2, sPathTmp & Chr(13) & Chr(10))
                            sPathTmp = "            <media src=" & Chr(34) & sPercorso & "mantra\Shanti Mantra by Sankhadeep Chaudhury.mp3" & Chr(34) & "/>"
                            If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                            Print(2, sPathTmp & Chr(13) & Chr(10))
                        End If
                        ' The silence section is the 30mSilenzio track, then Cimbali, then the
                        ' 5sSilenzio track.
                        If bSilenzio30m = True Then
                            Dim sPathTmp As String = "            <media src=" & Chr(34) & sPercorso & "30mSilenzio.mp3" & Chr(34) & "/>"
                            If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                            Print(2, sPathTmp & Chr(13) & Chr(10))
                            sPathTmp = "            <media src=" & Chr(34) & sPercorso & "Cimbali.mp3" & Chr(34) & "/>"
                            If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                            Print(2, sPathTmp & Chr(13) & Chr(10))
                            Print(2, "            <media src=" & Chr(34) & sPercorso & "5sSilenzio.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        End If
                        ' The closing entry is the Om Lokah mantra track, written only when field
                        ' 6 of the settings is True.
                        If bMantraKLT = True Then
                            Dim sPathTmp As String = "            <media src=" & Chr(34) & sPercorso & "mantra\Shanti Mantra Om Lokah by Krishnabai, Tara e Omkara.mp3" & Chr(34) & "/>"
                            If bSetup = False Then sPathTmp = Replace(sPathTmp, "\", "/")
                            Print(2, sPathTmp & Chr(13) & Chr(10))
                        End If
                        ' The closing tags are written whichever sections were skipped, so the
                        ' sequence is closed even with every flag False.
                        Print(2, "        </seq>" & Chr(13) & Chr(10))
                        Print(2, "    </body>" & Chr(13) & Chr(10))
                        Print(2, "</smil>")
                        ' Closing file number 2 releases it, so a later call can open the playlist
                        ' for writing again.
                        FileClose(2)
                    Else
                        ' As in the configured branch, the Shanti rows follow the Bhavantu rows,
                        ' so their indexes are offset by the Bhavantu count.
                        Call frmWebRadio.CaricaKiirtan("Tutte")
                        For nJay = 0 To frmWebRadio.grdWebRadio.Rows.Count - 1
                            If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Shanti Kiirtan" Then nAum += 1
                        Next
                        For nJay = 0 To frmWebRadio.grdWebRadio.Rows.Count - 1
                            If frmWebRadio.grdWebRadio.Rows(nJay).Cells(1).Value = "Bhavantu Kiirtan" Then nSukhino += 1
                        Next
' Without a settings file, the three Shanti draws work as in the configured branch, and all of
' them finish before the playlist file is opened.
NuovoAum0:
                        Randomize()
                        Dim nTemp As Integer = CInt(Int((nAum * Rnd()) + 1)) - 1
                        For nJay = 0 To nTemp
                            If frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(1).Value = "Shanti Kiirtan" Then sPathBf(0) = frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(0).Value
                        Next
                        If sPathBf(0) = "" Then GoTo NuovoAum0
NuovoAum10:
                        Randomize()
                        Dim nTemp1 As Integer = CInt(Int((nAum * Rnd()) + 1)) - 1
                        For nJay = 0 To nTemp1
                            If frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(1).Value = "Shanti Kiirtan" Then sPathBf(1) = frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(0).Value
                        Next
                        If sPathBf(0) = sPathBf(1) Or sPathBf(1) = "" Then GoTo NuovoAum10
NuovoAum20:
                        Randomize()
                        Dim nTemp2 As Integer = CInt(Int((nAum * Rnd()) + 1)) - 1
                        For nJay = 0 To nTemp2
                            If frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(1).Value = "Shanti Kiirtan" Then sPathBf(2) = frmWebRadio.grdWebRadio.Rows(nJay + nSukhino).Cells(0).Value
                        Next
                        If sPathBf(0) = sPathBf(1) Or sPathBf(1) = sPathBf(2) Or sPathBf(0) = sPathBf(2) Or sPathBf(2) = "" Then GoTo NuovoAum20
                        ' Apart from its three Shanti titles, this fallback playlist is fixed: it
                        ' matches the configured output with every flag True, Shanti chosen and
                        ' streaming sources.
                        FileOpen(2, Application.StartupPath & "\bhava_devatati.wpl", OpenMode.Output)
                        Print(2, "<?wpl version=" & Chr(34) & "1.0" & Chr(34) & "?>" & Chr(13) & Chr(10))
                        Print(2, "<smil>" & Chr(13) & Chr(10))
                        Print(2, "    <head>" & Chr(13) & Chr(10))
                        Print(2, "        <meta name=" & Chr(34) & "Generator" & Chr(34) & " content=" & Chr(34) & "Microsoft Windows Media Player -- 12.0.18362.1110" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "        <meta name=" & Chr(34) & "ItemCount" & Chr(34) & " content=" & Chr(34) & "8" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "        <author/>" & Chr(13) & Chr(10))
                        Print(2, "        <title>BhAva DevatAti</title>" & Chr(13) & Chr(10))
                        Print(2, "    </head>" & Chr(13) & Chr(10))
                        Print(2, "    <body>" & Chr(13) & Chr(10))
                        Print(2, "        <seq>" & Chr(13) & Chr(10))
                        ' Sources here are written with forward slashes directly, so this branch
                        ' has no replacement step.
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/shanti_kiirtan/" & sPathBf(0) & ".mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/shanti_kiirtan/" & sPathBf(1) & ".mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/shanti_kiirtan/" & sPathBf(2) & ".mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/5sSilenzio.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/mantra/Shanti Mantra by Sankhadeep Chaudhury.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/mantra/Shanti Mantra by Sankhadeep Chaudhury.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/mantra/Shanti Mantra by Sankhadeep Chaudhury.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/30mSilenzio.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/Cimbali.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/5sSilenzio.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "            <media src=" & Chr(34) & "http://www.kiirtan-media.example/streaming/mantra/Shanti Mantra Om Lokah by Krishnabai, Tara e Omkara.mp3" & Chr(34) & "/>" & Chr(13) & Chr(10))
                        Print(2, "        </seq>" & Chr(13) & Chr(10))
                        Print(2, "    </body>" & Chr(13) & Chr(10))
                        Print(2, "</smil>")
                        FileClose(2)
                    End If
                    ' Url is assigned only after the playlist file is closed, so callers receive
                    ' the path of a complete file.
                    Url = Application.StartupPath & "\bhava_devatati.wpl"
                    ' Once a playlist is produced, the mnuRipetiUltimoAforsima menu entry is
                    ' disabled; the single-track cases leave it as it was.
                    mnuRipetiUltimoAforsima.Enabled = False
                ' Any title not matched above, an empty one included, yields the fixed live-stream
                ' listing address.
                Case Else : Url = "http://radio-live.example:8000/listen.lst"
            End Select
            ' On success, Url holds a track address, the playlist path or the fallback address,
            ' depending on the case taken.
            Return Url
        Catch ex As Exception
            ' What is returned here depends on how far the method got: a single-track address, or
            ' an empty string if the failure came before the playlist path was set.
            Return Url
        End Try
    End Function
End Class
