Imports System.Security.Cryptography
Imports System.Resources
Imports AxWMPLib
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a station display name to its stream URL. The name must match a Case label exactly as
    ''' spelled, including spaces, leading digits and punctuation such as "0 N - " or ".113FM".
    ''' These labels therefore have to stay in step with the station names the caller passes in.
    ''' </summary>
    Function CaricaWebRadio(ByVal psNomeRadio As String) As String
        ' Url starts empty, and the Catch returns it as it stands, so a failure before any Case
        ' assigns it gives back an empty string instead of an address.
        Dim Url As String = ""
        ' The Try wraps both the lookup and the Return, so every exception raised inside it is
        ' caught by the Catch below. The caller therefore always receives a string and never has
        ' to handle an error from this function.
        Try
            ' Only the first Case whose label matches runs, so a name listed twice always gets the
            ' earlier entry's URL. The heading comments below only group entries for readers and
            ' have no effect on which Case is chosen.
            Select Case psNomeRadio

                ' Matching takes the whole string as passed, with no trimming. A trailing space
                ' falls through to Case Else instead of reaching this entry. Under Option Compare
                ' Binary, the Visual Basic default, a difference in letter case does too.
                Case "Radio Obozrevatel - Rock-n-Roll"
                    ' The literal is returned exactly as typed here. The function adds no scheme,
                    ' port or trailing slash and builds nothing from parts, so whatever form an
                    ' entry has is the form the caller receives.
                    Url = "http://radio-stream-1.obozrevatel.com/rock-n-roll128.mp3"

                Case "Calm Radio - Aura"
                    ' The entries from here down to the end of this run share one host and one
                    ' path shape and differ only in the number right after api. Swapping two of
                    ' those numbers sends a label to another stream, and nothing here reports it.
                    Url = "http://streams.calmradio.com/api/1064/128/stream"

                Case "Calm Radio - Balance"
                    Url = "http://streams.calmradio.com/api/423/128/stream"

                Case "Calm Radio - Dreamtime"
                    Url = "http://streams.calmradio.com/api/1052/128/stream"

                Case "Calm Radio - Feng Shui"
                    Url = "http://streams.calmradio.com/api/1044/128/stream"

                Case "Calm Radio - Healing"
                    Url = "http://streams.calmradio.com/api/73/128/stream"

                Case "Calm Radio - Lullaby"
                    Url = "http://streams.calmradio.com/api/1024/128/stream"

                Case "Calm Radio - Mantra"
                    Url = "http://streams.calmradio.com/api/1078/128/stream"

                Case "Calm Radio - Om"
                    Url = "http://streams.calmradio.com/api/115/128/stream"

                Case "Calm Radio - Positivity"
                    Url = "http://streams.calmradio.com/api/35/128/stream"

                Case "Calm Radio - Reiki"
                    Url = "http://streams.calmradio.com/api/375/128/stream"

                Case "Calm Radio - Shakuhachi"
                    Url = "http://streams.calmradio.com/api/1050/128/stream"

                Case "Calm Radio - Singing Bowls"
                    Url = "http://streams.calmradio.com/api/251/128/stream"

                Case "Calm Radio - Sleep"
                    Url = "http://streams.calmradio.com/api/39/128/stream"

                Case "Calm Radio - Spa"
                    Url = "http://streams.calmradio.com/api/31/128/stream"

                Case "Calm Radio - Spaced"
                    Url = "http://streams.calmradio.com/api/279/128/stream"

                Case "Calm Radio - Wisdom"
                    Url = "http://streams.calmradio.com/api/972/128/stream"

                Case "Calm Radio - Zen"
                    Url = "http://streams.calmradio.com/api/531/128/stream"

                Case "Radio Antenna Ovest"
                    ' Nothing links a label to its address except this pairing. The host name here
                    ' does not resemble the label, so each pair has to be checked by hand when
                    ' either side changes.
                    Url = "http://radio1.trancemission.fm:9000/"

                Case "RSI Lounge"
                    ' The query string is part of the returned literal. Renaming the label leaves
                    ' it untouched, and the function never builds, escapes or checks query parts.
                    Url = "http://streaming.radionomy.com/rsilounge?AppName=vTurner"

                Case "MyRadio - New Age"
                    Url = "http://relay.myradio.ua/new-age128.mp3"


                Case "Esoterica FM - Mantras"
                    ' This entry is a bare IP address with a port and no path. The Gregorian entry
                    ' further down uses the same address with a different port and a trailing
                    ' slash, so only the port tells the two streams apart.
                    Url = "http://148.72.150.53:8060"

                Case "Mantra Radio"
                    Url = "http://stream.mantraradio.eu:11068/stream"

                Case "Radio Art - Mantras"
                    Url = "http://live.radioart.com/fMantras.mp3"


                '-----------------------------------
                'PIANO
                '-----------------------------------

                Case "011FM - Pure Piano"
                    ' Entries under this heading are only roughly alphabetical, and non-piano
                    ' labels such as the two Gregorian ones at its end sit inside it. Search the
                    ' whole Select for a label's exact text before adding one, since the first
                    ' match wins.
                    Url = "http://listen.011fm.com:8042/stream22"

                Case "Aah Radio - Classical - Solo Piano"
                    Url = "http://classical.aahradio.com:10000/stream"

                Case "ABC Piano"
                    Url = "http://streamingv2.shoutcast.com/ABC-Piano"

                Case "Allzic Radio Classic Piano"
                    Url = "http://allzic47.ice.infomaniak.ch/allzic47.mp3"

                Case "Calm Radio - Classical Piano"
                    Url = "http://streams.calmradio.com/api/51/128/stream"

                Case "Calm Radio - Solo Piano"
                    Url = "http://streams.calmradio.com/api/67/128/stream"

                Case "Calm Radio - Solo Piano & Guitar"
                    Url = "http://streams.calmradio.com/api/29/128/stream"

                Case "Chroma Radio Piano"
                    Url = "http://chromaradio.com:8032/"

                Case "GotRadio Piano Perfect"
                    Url = "http://173.244.215.162:8050"

                Case "GotRadio Piano Perfect"
                    Url = "http://173.244.215.162:8050"

                Case "Radio Art - Ambient Piano"
                    Url = "http://live.radioart.com/fAmbient_piano.mp3"

                Case "Radio Art - Solo Piano"
                    Url = "http://live.radioart.com/fSolo_piano.mp3"

                Case "Radio Art - Piano & Guitar"
                    Url = "http://live.radioart.com/fPiano_and_guitar.mp3"

                Case "Radio Art - Piano Trios"
                    Url = "http://live.radioart.com/fPiano_trios.mp3"

                Case "Radio Caprice - Classical Piano"
                    Url = "http://79.120.39.202:9069/"

                Case "RauteMusik.FM Solo Piano"
                    ' This entry uses a raw IP address with a path in place of a host name. If the
                    ' server moves, this literal is the only place in the function that has to
                    ' change.
                    Url = "http://138.201.140.88/solopiano"

                Case "Solo Piano"
                    ' This short label also appears inside several longer ones. Only whole-string
                    ' equality selects a Case, so "Solo Piano" reaches this entry and never those,
                    ' and the longer labels never reach this one.
                    Url = "http://streaming.radionomy.com/SoloPiano"

                Case "Whisperings Solo Piano Radio"
                    Url = "http://pianosolo.streamguys.net:80/live"

                Case "Calm Radio - Gregorian Chant"
                    Url = "http://streams.calmradio.com/api/103/128/stream"

                Case "Esoterica FM - Gregorian"
                    Url = "http://148.72.150.53:8040/"

                'Chill
                Case "0 N - Chillout on Radio"
                    ' Labels that begin with digits, spaces or a dot are compared as ordinary
                    ' text. Select Case applies no numeric reading or sort order to them, so the
                    ' leading characters must be passed exactly as written.
                    Url = "http://0n-chillout.radionetz.de/0n-chillout.mp3"

                Case ".113FM Elevator"
                    Url = "http://113fm-edge1.cdnstream.com/1813_128"

                Case ".113FM The Lounge"
                    Url = "http://113fm-edge1.cdnstream.com/1731_128"

                Case "1.fm Chillout Lounge"
                    Url = "http://sc-tcl.1.fm:8010"

                Case "12Radio"
                    Url = "http://edge1-a.exa.live365.net/a09301"

                Case "NewMix Radio - Ambient & Lounge"
                    Url = "http://listen.shoutcast.com/a-aambient-lounge"

                Case "1A Chillout"
                    Url = "http://1a-chillout.radionetz.de/1a-chillout.mp3"

                Case "Airglo Radio"
                    Url = "http://streaming.live365.com/a40376"

                Case "Anima Amoris New Age"
                    Url = "http://amoris.sknt.ru/newage.mp3"

                Case "Athens Party +"
                    Url = "http://ilove.arionradio.com/athenspartyplus"

                Case "Aural Awakenings"
                    Url = "http://patmos.cdnstream.com:9690/stream"

                Case "Beautiful Music 101"
                    Url = "http://streaming.radionomy.com/BeautifulMusic101"

                Case "Chill-Out Radio Gaia"
                    Url = "http://streaming.radionomy.com/Chill-Out-Radio-Gaia"

                Case "Chroma Radio New Age"
                    Url = "http://chromaradio.com:8026/"

                Case "Cosmos Soft"
                    Url = "http://makrodigital.net:8215/CosmosSoft"

                Case "Dozhdlivoe laut.fm"
                    Url = "http://dozhdlivoe.stream.laut.fm/dozhdlivoe"

                Case "Dunkle Welten laut.fm"
                    Url = "http://dunklewelten.stream.laut.fm/dunkle_welten"

                Case "Eros Radio"
                    Url = "http://stream.webradio.bz:8000/erosradio"

                'Christmas
                Case "0 0 - Christmas NewMix Radio"
                    ' The Christmas heading starts the longest run of entries. Like the other
                    ' headings, it only groups lines for readers, so placing a label under a
                    ' heading does not change which Case is chosen.
                    Url = "http://listen.shoutcast.com/a-achristmas"

                Case "0 N - Christmas on Radio"
                    Url = "http://0n-christmas.radionetz.de/0n-christmas.mp3"

                Case "1.fm Always-Christmas"
                    Url = "http://sc-christmas.1.fm:8650"

                Case "1000 Christmas"
                    Url = "http://151.80.6.108:8000/radio.mp3"

                Case "1000 Christmashits"
                    Url = "http://1000christmashits.stream.laut.fm/1000christmashits"

                Case "181.fm - Christmas Blender"
                    ' The address slugs in this block cannot be derived from the labels. For
                    ' example, "Christmas Classics" maps to xtraditional, "Christmas R&B" to xtrue
                    ' and "Christmas Kountry" to xkkountry, so each address has to be copied
                    ' rather than built from the name.
                    Url = "http://listen.181fm.com/181-xblender_128k.mp3"

                Case "181.fm - Christmas Classics"
                    Url = "http://listen.181fm.com/181-xtraditional_128k.mp3"

                Case "181.fm - Christmas Country"
                    Url = "http://listen.181fm.com/181-xcountry_128k.mp3"

                Case "181.fm - Christmas Fun"
                    Url = "http://listen.181fm.com/181-xfun_128k.mp3"

                Case "181.fm - Christmas Gospel"
                    Url = "http://listen.181fm.com/181-xgospel_128k.mp3"

                Case "181.fm - Christmas Highway"
                    Url = "http://listen.181fm.com/181-xhighway_128k.mp3"

                Case "181.fm - Christmas Kids"
                    Url = "http://listen.181fm.com/181-xkids_128k.mp3"

                Case "181.fm - Christmas Kountry"
                    Url = "http://listen.181fm.com/181-xkkountry_128k.mp3"

                Case "181.fm - Christmas Mix"
                    Url = "http://listen.181fm.com/181-xmix_128k.mp3"

                Case "181.fm - Christmas Oldies"
                    Url = "http://listen.181fm.com/181-xoldies_128k.mp3"

                Case "181.fm - Christmas Power"
                    Url = "http://listen.181fm.com/181-xpower_128k.mp3"

                Case "181.fm - Christmas R&B"
                    ' The ampersand is an ordinary character inside a Visual Basic string literal.
                    ' A caller must pass this label with exactly one ampersand, as written here,
                    ' or it falls through to Case Else.
                    Url = "http://listen.181fm.com/181-xtrue_128k.mp3"

                Case "181.fm - Christmas Rock"
                    Url = "http://listen.181fm.com/181-xrock_128k.mp3"

                Case "181.fm - Christmas Smooth Jazz"
                    Url = "http://listen.181fm.com/181-xsmooth_128k.mp3"

                Case "181.fm - Christmas Soundtracks"
                    Url = "http://listen.181fm.com/181-xsoundtrax_128k.mp3"

                Case "181.fm - Christmas Spirit"
                    Url = "http://listen.181fm.com/181-xspirit_128k.mp3"

                Case "181.fm - Christmas Standards"
                    Url = "http://listen.181fm.com/181-xstandards_128k.mp3"

                Case "181.fm - Christmas Swing"
                    Url = "http://listen.181fm.com/181-xswing_128k.mp3"

                Case "1Faith FM - Christmas Classic"
                    ' These four entries share one host and differ only in the number before _128.
                    ' Reordering the Case blocks changes nothing, but editing a number quietly
                    ' redirects that label to another stream.
                    Url = "http://bigrradio.cdnstream1.com/5190_128"

                Case "1Faith FM - Christmas Country"
                    Url = "http://bigrradio.cdnstream1.com/5191_128"

                Case "1Faith FM - Christmas Rock"
                    Url = "http://bigrradio.cdnstream1.com/5192_128"

                Case "1Faith FM - Christmas Top 40"
                    Url = "http://bigrradio.cdnstream1.com/5193_128"

                Case "80s80s Christmas"
                    Url = "http://streams.80s80s.de/christmas/mp3-192"

                Case "A-1 Christmas Classical"
                    ' Unlike the block above, these addresses follow their labels. The text after
                    ' the dash is lowercased with spaces removed, and -mp3 is appended. For
                    ' example, "A-1 Christmas Classical" gives a-1christmasclassical-mp3 on the
                    ' shared host. The addresses are still stored whole rather than computed.
                    Url = "http://boom.a-1christmas.com/a-1christmasclassical-mp3"

                Case "A-1 Christmas Classics"
                    Url = "http://boom.a-1christmas.com/a-1christmasclassics-mp3"

                Case "A-1 Christmas Country"
                    Url = "http://boom.a-1christmas.com/a-1christmascountry-mp3"

                Case "A-1 Christmas Festival"
                    Url = "http://boom.a-1christmas.com/a-1christmasfestival-mp3"

                Case "A-1 Christmas Instrumental"
                    Url = "http://boom.a-1christmas.com/a-1christmasinstrumental-mp3"

                Case "A-1 Christmas Jazz"
                    Url = "http://boom.a-1christmas.com/a-1christmasjazz-mp3"

                Case "A-1 Christmas Oldies"
                    Url = "http://boom.a-1christmas.com/a-1christmasoldies-mp3"

                Case "A-1 Christmas Praise"
                    Url = "http://boom.a-1christmas.com/a-1christmaspraise-mp3"

                Case "ABC Christmas"
                    Url = "http://144.217.180.30:8149/stream"

                Case "Absolute Christmas"
                    Url = "http://janus.cdnstream.com:5379/live"

                Case "American Christmas"
                    Url = "http://streams.weihnachtsmusik.fm/broadway/mp3-192/"

                Case "Antenne Christmas Hits"
                    Url = "http://live.antenne.at/chr"

                Case "Antenne MV Cool Christmas"
                    Url = "http://streams.antennemv.de/amv-christmas/mp3-192/"

                Case "Arion Christmas"
                    Url = "http://ice.onestreaming.com/arionchristmas"

                Case "BDJ Christmas Channel"
                    Url = "http://streaming.radionomy.com/BDJChristmasChannel"

                Case "Awakening Spirit Radio"
                    ' This address ends in a .lst file name rather than a stream path. It is
                    ' returned like any other entry, and the function neither reads nor expands
                    ' that file.
                    Url = "http://awakeningspirit.sytes.net:8000/listen.lst"

                Case "Cinemix"
                    Url = "http://94.23.51.96:8001/"

                Case "Radio Obozrevatel New Age"
                    ' This is the only https address in the table, and every other entry uses
                    ' plain http. Whatever opens the result therefore receives both schemes from
                    ' this function.
                    Url = "https://radio-stream-0.obozrevatel.com/new-age128.mp3"

                ' Any name with no Case lands here, including an empty string and Nothing, since
                ' VB string comparison treats Nothing as empty. On a normal run the caller
                ' therefore always gets a non-empty URL, even for a misspelled or removed station.
                Case Else

                    ' This is the same address as the "Awakening Spirit Radio" entry above, but
                    ' the two are separate literals. Moving the default means editing this line,
                    ' and that leaves the named entry unchanged.
                    Url = "http://awakeningspirit.sytes.net:8000/listen.lst"
            End Select

            ' Exactly one assignment runs before this Return, because Select Case stops at the
            ' first matching label and Case Else covers every other input. Url is not written
            ' again after that, so the value built in the Select is the one returned.
            Return Url
        Catch ex As Exception
            ' Returns whatever Url held when the exception was raised, so callers cannot tell a
            ' failed lookup from a normal one by the returned value.
            Return Url
        End Try
    End Function

End Class
