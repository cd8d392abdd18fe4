''' <summary>
''' Dialog for choosing one audio source of three kinds: a radio station from a built-in catalogue,
''' a kiirtan track from a second built-in list, or a local mp3/wpl file. The choice goes back
''' through WebRadio, and the kind is stored in frmImpostazioni.txtWebRadio.Tag. Load reads WebRadio
''' and Tipologia as the previous choice and clicks the matching radio button. That handler resizes
''' the form, fills grdWebRadio through CaricaWebRadio/AggiungiRiga or
''' CaricaKiirtan/AggiungiRigaKiirtan, and shows that page's controls through ShowHideOggetti. Each
''' fill clears and rebuilds every row, hides rows that fail the combo filters or the favourites in
''' Preferite.irt, sorts by name and puts the visible count in the title. The field pbtTipologia (0
''' radio, 1 kiirtan, 2 file) is the shared page state; btn1–btn5 save the current choice into slots
''' of SceltaRapida.irt, and most failures go to ScriviFileLog rather than to the user.
''' </summary>
Public Class frmWebRadio

    ''' <summary>
    ''' Used both as the MsgBox title and as the executable's file name when CaricaWebRadio and
    ''' CaricaKiirtan check the last write time of "&lt;StartupPath&gt;\MivaDor.org Time.exe", so
    ''' changing it changes that check too.
    ''' </summary>
    Private Const MS_NOME_APPLICAZIONE As String = "MivaDor.org Time"

    ' Proprietà che ritorna il path della web radio selezionata.
    Private psWebRadio As String
    ''' <summary>
    ''' Works both ways: on Load it holds the previous choice, which is used to reselect a grid row,
    ''' restore a file path or tick BhAva DevatAti. btnOk_Click overwrites it with the new choice
    ''' (row name, file path or "BhAva DevatAti"). Load clears it once the first fills are done.
    ''' </summary>
    Public Property WebRadio() As String
        Get
            Return psWebRadio
        End Get
        Set(ByVal value As String)
            psWebRadio = value
        End Set
    End Property
    ' Proprietà che ritorna la tipologia selezionata (Web Radio, Kiirtan, Files).
    Private pbtTipologia As Byte
    ''' <summary>
    ''' Exposed as String but stored as Byte: Get turns 0, 1 or 2 into "0", "1" or "2", and Set runs
    ''' CByte, so text that is not a whole number from 0 to 255 raises an exception in the caller.
    ''' Comparisons such as Tipologia &lt;&gt; 0 elsewhere convert the string back to a number.
    ''' </summary>
    Public Property Tipologia() As String
        Get
            Return pbtTipologia
        End Get
        Set(ByVal value As String)
            pbtTipologia = CByte(value)
        End Set
    End Property

    ''' <summary>
    ''' Each genre string must equal, character for character, the genre argument passed to
    ''' AggiungiRiga, because the filter there compares cmbGenere.Text with it by plain equality;
    ''' "Tutti" at the top is the wildcard value.
    ''' </summary>
    Private Sub CaricaGeneri()
        Try
            cmbGenere.Items.Clear()
            cmbGenere.Items.Add("Tutti")
            cmbGenere.Items.Add("Ambient")
            cmbGenere.Items.Add("Ambient/Elettronica/New Age")
            cmbGenere.Items.Add("Ambient/New Age")
            cmbGenere.Items.Add("Ambient/Religioso")
            cmbGenere.Items.Add("Ambient/New Age")
            cmbGenere.Items.Add("Ambient/World/Religioso")
            ' This demo-only genre sits under the same username test that adds the only "Classic
            ' Rock" row in CaricaWebRadio, so the genre appears exactly when a row can match it.
            If frmMain.msUsername = "utentedemo" Then
                cmbGenere.Items.Add("Classic Rock")
            End If
            cmbGenere.Items.Add("Classica")
            cmbGenere.Items.Add("Elettronica/New Age")
            cmbGenere.Items.Add("Elettronica/New Age/Dance")
            cmbGenere.Items.Add("Festa")
            cmbGenere.Items.Add("Festa/Country")
            cmbGenere.Items.Add("Festa/Cristiano Contemporaneo/Gospel")
            cmbGenere.Items.Add("Festa/Oldies")
            cmbGenere.Items.Add("Festa/Rock")
            cmbGenere.Items.Add("Festa/Top 40")
            cmbGenere.Items.Add("New Age")
            cmbGenere.Items.Add("New Age/Ambient")
            cmbGenere.Items.Add("New Age/Classica")
            cmbGenere.Items.Add("New Age/Folk")
            cmbGenere.Items.Add("New Age/Religioso")
            cmbGenere.Items.Add("New Age/Religioso/Ambient")
            cmbGenere.Items.Add("Pop/New Age")
            cmbGenere.Items.Add("Religioso")
            cmbGenere.Items.Add("Religioso/Classica")
            cmbGenere.Items.Add("Religioso/New Age")
            cmbGenere.Items.Add("Soundtrack/Classica/New Age")
        Catch ex As Exception
            ScriviFileLog("CaricaGeneri", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Values match the type column written by CaricaKiirtan; "Tutte" is the wildcard that
    ''' AggiungiRigaKiirtan tests for.
    ''' </summary>
    Private Sub CaricaTipologie()
        Try
            cmbTipologia.Items.Clear()
            cmbTipologia.Items.Add("Tutte")
            cmbTipologia.Items.Add("Mantra")
            cmbTipologia.Items.Add("Bhavantu Kiirtan")
            cmbTipologia.Items.Add("Shanti Kiirtan")
        Catch ex As Exception
            ScriviFileLog("CaricaTipologie", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Country names must match the third AggiungiRiga argument exactly; "Tutte" (not "Tutti" as in
    ''' the genre combo) is the country wildcard that AggiungiRiga tests for.
    ''' </summary>
    Private Sub CaricaComboNazioni()
        Try
            cmbNazione.Items.Clear()
            cmbNazione.Items.Add("Tutte")

            ' Austria and Spagna come only from seasonal rows, so they are listed under the same
            ' condition that guards those rows in CaricaWebRadio. Keep both conditions identical.
            If (Now >= DateSerial(Now.Year, 12, 8)) Or (Now < DateSerial(Now.Year, 1, 7)) Then
                cmbNazione.Items.Add("Austria")
            End If
            cmbNazione.Items.Add("Brasile")
            cmbNazione.Items.Add("Canada")
            cmbNazione.Items.Add("Ecuador")
            cmbNazione.Items.Add("Francia")
            cmbNazione.Items.Add("Germania")
            cmbNazione.Items.Add("Grecia")
            cmbNazione.Items.Add("Italia")
            cmbNazione.Items.Add("Lituania")
            cmbNazione.Items.Add("Lussemburgo")
            cmbNazione.Items.Add("Olanda")
            cmbNazione.Items.Add("Regno Unito")
            cmbNazione.Items.Add("Russia")
            ' Same season window as above: true from midnight of 8 December to the end of the
            ' year, and from 1 January through 6 January, since midnight of 7 January already
            ' fails Now < DateSerial(...). For example 20 December and 3 January qualify, 10
            ' January does not.
            If (Now >= DateSerial(Now.Year, 12, 8)) Or (Now < DateSerial(Now.Year, 1, 7)) Then
                cmbNazione.Items.Add("Spagna")
            End If
            cmbNazione.Items.Add("Stati Uniti")
            cmbNazione.Items.Add("Svizzera")
            cmbNazione.Items.Add("Ucraina")
        Catch ex As Exception
            ScriviFileLog("CaricaComboNazioni", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole radio list from scratch. Filtering does not use psGenere and psNazione:
    ''' AggiungiRiga reads cmbGenere.Text, cmbNazione.Text and chkPreferite itself, so the
    ''' parameters only appear in the log message. Indice is each row's grid position passed as
    ''' Byte, so it starts at 0 on an empty grid and rises by one per row; past 255 rows CByte would
    ''' overflow and the Try would log it.
    ''' </summary>
    Private Sub CaricaWebRadio(Optional ByVal psGenere As String = "Tutti", Optional ByVal psNazione As String = "Tutte")
        Try
            Dim Indice As Integer = 0
            ' Starts False, so every row added before the update check further down gets no Gold
            ' background; the flag can only turn True for rows added after that check.
            Dim AggiungiMivaDorOrgTime As Boolean = False

            Dim ldUltimaModifica As Date

            ' The grid must be empty because AggiungiRiga addresses each new row as
            ' Rows(pbtIndice), which assumes row numbers equal insertion order counted from 0.
            grdWebRadio.Rows.Clear()
            AggiungiRiga("Calm Radio - Aura", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Balance", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Dreamtime", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Feng Shui", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Healing", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Lullaby", "New Age", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Mantra", "New Age/Religioso", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Om", "New Age/Religioso/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Positivity", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Reiki", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Shakuhachi", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Singing Bowls", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Sleep", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Spa", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Spaced", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Wisdom", "New Age/Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Zen", "New Age", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Radio Antenna Ovest", "New Age", "Italia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("RSI Lounge", "Ambient/New Age", "Italia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("MyRadio - New Age", "New Age", "Ucraina", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Esoterica FM - Mantras", "Ambient/Religioso", "Brasile", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Mantra Radio", "Religioso", "Lituania", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Radio Art - Mantras", "Ambient/World/Religioso", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("011FM - Pure Piano", "Ambient", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Aah Radio - Classical - Solo Piano", "Classica", "Regno Unito", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("ABC Piano", "Classica", "Francia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Allzic Radio Classic Piano", "Classica", "Francia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Classical Piano", "Classica", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Solo Piano", "Classica", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Solo Piano & Guitar", "Classica", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Chroma Radio Piano", "Classica", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("GotRadio Piano Perfect", "Classica", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Radio Art - Ambient Piano", "Ambient/New Age", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Radio Art - Solo Piano", "Classica", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Radio Art - Piano & Guitar", "Classica", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Radio Art - Piano Trios", "Classica", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Radio Caprice - Classical Piano", "Classica", "Russia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("RauteMusik.FM Solo Piano", "Classica", "Germania", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Solo Piano", "Classica", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Whisperings Solo Piano Radio", "Classica", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Calm Radio - Gregorian Chant", "Religioso/Classica", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Esoterica FM - Gregorian", "Religioso/Classica", "Brasile", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("0 N - Chillout on Radio", "Ambient/Elettronica/New Age", "Germania", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga(".113FM Elevator", "Ambient/New Age", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga(".113FM The Lounge", "Ambient/New Age", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("1.fm Chillout Lounge", "Ambient/New Age", "Svizzera", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("NewMix Radio - Ambient & Lounge", "Ambient/New Age", "Francia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("1A Chillout", "Ambient/Elettronica/New Age", "Germania", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Airglo Radio", "Elettronica/New Age/Dance", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("12Radio", "New Age", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Anima Amoris New Age", "New Age", "Russia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Athens Party +", "Elettronica/New Age", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Aural Awakenings", "New Age", "Canada", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Beautiful Music 101", "Pop/New Age", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Chill-Out Radio Gaia", "New Age/Ambient", "Olanda", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Chroma Radio New Age", "New Age", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Cosmos Soft", "New Age/Classica", "Ecuador", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Dozhdlivoe laut.fm", "New Age", "Germania", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Dunkle Welten laut.fm", "New Age/Folk", "Germania", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Eros Radio", "Ambient/New Age", "Lussemburgo", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1

            ' Seasonal block: these rows exist only inside the window, and each passes pbNatale
            ' True so it is painted Red. Indice advances only on an actual add, so indices stay
            ' consecutive whether or not the block runs.
            If (Now >= DateSerial(Now.Year, 12, 8)) Or (Now < DateSerial(Now.Year, 1, 7)) Then
                AggiungiRiga("0 0 - Christmas NewMix Radio", "Festa/Cristiano Contemporaneo/Gospel", "Francia", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("0 N - Christmas on Radio", "Festa", "Germania", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("1.fm Always-Christmas", "Festa", "Svizzera", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                ' The only Spagna row, which is why the country combo lists Spagna only inside the
                ' same window.
                AggiungiRiga("1000 Christmas", "Festa", "Spagna", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("1000 Christmashits", "Festa", "Germania", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Blender", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Classics", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Country", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Fun", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Gospel", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Highway", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Kids", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Kountry", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Mix", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Oldies", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Power", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas R&B", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Rock", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Smooth Jazz", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Soundtracks", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Spirit", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Standards", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("181.fm - Christmas Swing", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("1Faith FM - Christmas Classic", "Festa/Oldies", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("1Faith FM - Christmas Country", "Festa/Country", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("1Faith FM - Christmas Rock", "Festa/Rock", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("1Faith FM - Christmas Top 40", "Festa/Top 40", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("80s80s Christmas", "Festa", "Germania", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("A-1 Christmas Classical", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("A-1 Christmas Classics", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("A-1 Christmas Country", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("A-1 Christmas Festival", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("A-1 Christmas Instrumental", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("A-1 Christmas Jazz", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("A-1 Christmas Oldies", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("A-1 Christmas Praise", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("ABC Christmas", "Festa", "Canada", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("Absolute Christmas", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("American Christmas", "Festa", "Germania", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                ' The only Austria row, matched by the seasonal Austria entry in the country
                ' combo.
                AggiungiRiga("Antenne Christmas Hits", "Festa", "Austria", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("Antenne MV Cool Christmas", "Festa", "Germania", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("Arion Christmas", "Festa", "Grecia", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
                AggiungiRiga("BDJ Christmas Channel", "Festa", "Stati Uniti", CByte(Indice), AggiungiMivaDorOrgTime, True) : Indice += 1
            End If

            ' Demo user only; pbPersonale True paints the row DodgerBlue, which AggiungiRiga
            ' applies after the Gold and Red tests so it overrides both.
            If frmMain.msUsername = "utentedemo" Then
                AggiungiRiga("Radio Obozrevatel - Rock-n-Roll", "Classic Rock", "Ucraina", CByte(Indice), AggiungiMivaDorOrgTime, , True) : Indice += 1
            End If
            ' GetLastWriteTime on a missing file returns a very early fixed time instead of
            ' throwing, so in that case the test below stays false.
            ldUltimaModifica = IO.File.GetLastWriteTime(Application.StartupPath & "\" & MS_NOME_APPLICAZIONE & ".exe")
            ' Example: an executable written 10 days ago is later than Now minus 30 days, so the
            ' flag becomes True and the three rows added below are painted Gold; one written 40
            ' days ago leaves them plain.
            If ldUltimaModifica > DateAdd(DateInterval.Day, -30, Now) Then       ' E' stato fatto un aggiornamento del programma negli ultimi 30 giorni.
                AggiungiMivaDorOrgTime = True
            End If
            AggiungiRiga("Radio Obozrevatel New Age", "New Age", "Ucraina", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Awakening Spirit Radio", "Religioso/New Age", "Italia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRiga("Cinemix", "Soundtrack/Classica/New Age", "Francia", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1

            ' Calcolo il numero di web radio disponibili sulla base dei filtri scelti.
            Dim liRigheVisibili As Integer = 0
            ' Counts only rows that survived the filters. For example, with Genere "Classica",
            ' Nazione "Tutte" and Preferite off, the title reads " Web Radio [15] - MivaDor.org
            ' Time".
            For i As Integer = 0 To grdWebRadio.Rows.Count - 1
                If grdWebRadio.Rows(i).Visible Then liRigheVisibili += 1
            Next

            Me.Text = " Web Radio [" & liRigheVisibili & "] - MivaDor.org Time"
            ' Sorting only after the last AggiungiRiga call keeps the Rows(pbtIndice) addressing
            ' valid during the fill; from here on the grid order is alphabetical by name, not
            ' insertion order.
            grdWebRadio.Sort(grdWebRadio.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Catch ex As Exception
            ' The Err object holds the number and text of the exception just caught; the two
            ' parameters are logged only for context.
            ScriviFileLog("CaricaWebRadio(" & psGenere & ", " & psNazione & ")", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Entries are "name§type" pieces split on "|"; only the part before "§" is compared with the
    ''' name, so the stored type is ignored. A missing file or any error yields False, which under
    ''' the Preferite filter hides the row. The file is opened on every call, so one fill reads it
    ''' once per row.
    ''' </summary>
    Private Function WebRadioInPreferite(ByVal psNomeWebRadio As String) As Boolean
        Try
            WebRadioInPreferite = False
            If IO.File.Exists(Application.StartupPath & "\Preferite.irt") Then
                Dim psRiga As String = ""
                ' The favourites are one line of "|"-separated entries, read whole with their
                ' commas.
                FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Input)
                ' Each pass overwrites psRiga, so when the file has several lines only the last
                ' one is used. Channel 1 is shared by every file routine in this form, so each
                ' must close it before another opens it.
                Do While Not EOF(1)
                    psRiga = LineInput(1)
                Loop
                FileClose(1)
                Dim IndVet() As String = Split(psRiga, "|")
                For i As Integer = 0 To UBound(IndVet)
                    ' Splitting an entry that has no "§" returns the whole entry, so a bare name
                    ' also matches.
                    If Split(IndVet(i), "§")(0) = psNomeWebRadio Then
                        WebRadioInPreferite = True
                        Exit For
                    End If
                Next
            Else
                WebRadioInPreferite = False
            End If
        Catch ex As Exception
            WebRadioInPreferite = False
        End Try
    End Function

    ''' <summary>
    ''' Adds one row and decides its colour, visibility and selection. Background order matters:
    ''' Gold, then Red for seasonal rows, then DodgerBlue for personal rows, each overwriting the
    ''' one before. A row stays visible only if it passes the genre test, the country test and, when
    ''' ticked, the favourites test.
    ''' </summary>
    Private Sub AggiungiRiga(ByVal psNomeWebRadio As String, ByVal psGenere As String, ByVal psNazione As String, ByVal pbtIndice As Byte, ByVal pbBackgrounColorRiga As Boolean, Optional ByVal pbNatale As Boolean = False, Optional ByVal pbPersonale As Boolean = False)
        Try
            grdWebRadio.Rows.Add()
            grdWebRadio.Rows(pbtIndice).Cells(0).Value = psNomeWebRadio
            grdWebRadio.Rows(pbtIndice).Cells(1).Value = psGenere
            grdWebRadio.Rows(pbtIndice).Cells(2).Value = psNazione
            If pbBackgrounColorRiga Then grdWebRadio.Rows(pbtIndice).DefaultCellStyle.BackColor = Color.Gold
            If pbNatale Then grdWebRadio.Rows(pbtIndice).DefaultCellStyle.BackColor = Color.Red
            If pbPersonale Then grdWebRadio.Rows(pbtIndice).DefaultCellStyle.BackColor = Color.DodgerBlue
            ' Setto visible = false le righe che non mi interessano.
            If (cmbGenere.Text <> psGenere) And (cmbGenere.Text <> "Tutti") Then
                grdWebRadio.Rows(pbtIndice).Visible = False
            End If
            If (cmbNazione.Text <> psNazione) And (cmbNazione.Text <> "Tutte") Then
                grdWebRadio.Rows(pbtIndice).Visible = False
            End If
            ' Reselects the previous choice from psWebRadio only if its row is still visible, so a
            ' filtered-out previous station leaves nothing selected and btnOk_Click will warn.
            If (grdWebRadio.Rows(pbtIndice).Cells(0).Value = psWebRadio) And (grdWebRadio.Rows(pbtIndice).Visible = True) Then
                grdWebRadio(0, pbtIndice).Selected = True
            End If
            If chkPreferite.Checked Then        ' Se è selezionato il filtro "Preferite".
                If Not Me.WebRadioInPreferite(psNomeWebRadio) Then
                    ' Deselecting before hiding keeps a non-favourite row out of SelectedRows,
                    ' which btnOk_Click and MemSceltaRapida read.
                    grdWebRadio.Rows(pbtIndice).Selected = False
                    grdWebRadio.Rows(pbtIndice).Visible = False
                Else
                    If (psGenere <> psGenere) And (psGenere <> "Tutti") Then grdWebRadio.Rows(pbtIndice).Visible = False
                    If (psNazione <> psNazione) And (psNazione <> "Tutte") Then grdWebRadio.Rows(pbtIndice).Visible = False
                End If
            End If

        Catch ex As Exception
            ScriviFileLog("AggiungiRiga(" & psNomeWebRadio & ", " & psGenere & ", " & psNazione & ", " & pbtIndice & ", " & pbBackgrounColorRiga & ")", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The radio-button handler builds the grid while psWebRadio still holds
    ''' the previous choice. The combos are then filled and set to their wildcards, and psWebRadio
    ''' is cleared only after that, so the reloads those assignments trigger can still reselect the
    ''' previous row.
    ''' </summary>
    Private Sub frmWebRadio_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Attivo il bottone per il BhAva Devat'Ati.
            If frmMain.msUsername = "utentedemo" Then
                Me.chkBhAvaDevatAti.Visible = True
                Me.btnBhAvaDevatAti.Visible = True
            End If

            ' Carico le tracce memorizzate.
            CaricaTracce()
            ' Cleared before the page is chosen; only the Files branch below puts the previous
            ' path back.
            txtFile.Text = ""

            ' Tipologia returns a string that is compared here with numeric cases; a value outside
            ' 0 to 2 clicks no radio button, leaving the layout as designed. Setting Checked does
            ' not raise Click, so each branch calls its handler directly.
            Select Case Tipologia        '  Web Radio = 0,   Kiirtan = 1,    Files = 2
                Case 0
                    Me.rdbWebRadio.Checked = True
                    Me.rdbWebRadio_Click(sender, e)
                Case 1
                    Me.rdbKiirtan.Checked = True
                    Me.rdbKiirtan_Click(sender, e)
                Case 2
                    Me.rdbFiles.Checked = True
                    Me.rdbFiles_Click(sender, e)
                    ' Restored after rdbFiles_Click, which blanks ofdFileAudio.FileName; setting
                    ' FileName as well lets the OK check, which tests FileName rather than
                    ' txtFile, pass without reopening the dialog.
                    txtFile.Text = psWebRadio
                    ofdFileAudio.FileName = txtFile.Text
            End Select
            ' Carico le varie comboBox.
            Me.CaricaComboNazioni()
            Me.CaricaGeneri()
            Me.CaricaTipologie()
            ' Each value is an item of its list, so assigning it selects that item and raises
            ' SelectedIndexChanged. The genre and country handlers then reload the radio list on
            ' page 0, and cmbTipologia's handler reloads the kiirtan list on page 1.
            Me.cmbNazione.Text = "Tutte"
            Me.cmbGenere.Text = "Tutti"
            Me.cmbTipologia.Text = "Tutte"
            ' Metto il check su BhAva Devat'Ati se era la scelta precedente.
            If psWebRadio = "BhAva DevatAti" Then Me.chkBhAvaDevatAti.Checked = True
            psWebRadio = ""

        Catch ex As Exception
            ScriviFileLog("frmWebRadio_Load", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Load sets this combo's text on every page, so without this guard a Kiirtan or Files form
    ''' would get the radio list loaded into its grid.
    ''' </summary>
    Private Sub cmbNazione_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbNazione.SelectedIndexChanged
        Try
            If Tipologia <> 0 Then Exit Sub
            Me.CaricaWebRadio(cmbGenere.Text, cmbNazione.Text)
        Catch ex As Exception
            ScriviFileLog("cmbNazione_SelectedIndexChanged", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Same guard as the country handler; both pass the current texts, although the filtering reads
    ''' the combos directly.
    ''' </summary>
    Private Sub cmbGenere_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbGenere.SelectedIndexChanged
        Try
            If Tipologia <> 0 Then Exit Sub
            Me.CaricaWebRadio(cmbGenere.Text, cmbNazione.Text)
        Catch ex As Exception
            ScriviFileLog("cmbGenere_SelectedIndexChanged", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether there is nothing to pick. On the radio and kiirtan pages it is True when no
    ''' grid row is visible, for example with Preferite ticked and no listed name in Preferite.irt.
    ''' On the Files page it is True while txtFile is empty, and with no radio button checked it
    ''' stays True. If an exception occurs it returns False, because the function value is only
    ''' replaced at the end of the Try.
    ''' </summary>
    Private Function TutteLeRigheNascoste() As Boolean
        Dim bTutteLeRigheNascoste As Boolean = True
        TutteLeRigheNascoste = False
        Try
            If rdbWebRadio.Checked Or rdbKiirtan.Checked Then
                For i As Integer = 0 To grdWebRadio.RowCount - 1
                    If grdWebRadio.Rows(i).Visible = True Then
                        bTutteLeRigheNascoste = False
                        Exit For
                    End If
                Next
            ElseIf rdbFiles.Checked Then
                If txtFile.Text <> "" Then bTutteLeRigheNascoste = False        ' L'utente ha selezionato un file.
            End If
            TutteLeRigheNascoste = bTutteLeRigheNascoste
        Catch ex As Exception
            ScriviFileLog("TutteLeRigheNascoste", Err.Number, Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Validates, then stores the choice in psWebRadio and the page number in
    ''' frmImpostazioni.txtWebRadio.Tag before closing. Any failed check shows a warning and returns
    ''' with the form still open. On the Kiirtan page a ticked BhAva DevatAti box skips the
    ''' selection check, because that choice needs no grid row.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Try
            If rdbWebRadio.Checked Or rdbKiirtan.Checked Then
                If TutteLeRigheNascoste() Or grdWebRadio.SelectedRows.Count = 0 Then
                    If rdbWebRadio.Checked Then
                        MsgBox("Attenzione! Non è stata selezionata nessuna WebRadio.", MsgBoxStyle.Exclamation, MS_NOME_APPLICAZIONE)
                        Exit Sub
                    ElseIf rdbKiirtan.Checked Then
                        If Not chkBhAvaDevatAti.Checked Then
                            MsgBox("Attenzione! Non è stata selezionata nessun Kiirtan.", MsgBoxStyle.Exclamation, MS_NOME_APPLICAZIONE)
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf rdbFiles.Checked Then
                ' The Files page checks ofdFileAudio.FileName, set by the dialog or by Load, while
                ' the value returned is taken from txtFile.Text.
                If ofdFileAudio.FileName = "" Then
                    MsgBox("Attenzione! Non è stata selezionato nessun File.", MsgBoxStyle.Exclamation, MS_NOME_APPLICAZIONE)
                    Exit Sub
                End If
            End If

            If rdbWebRadio.Checked Or rdbKiirtan.Checked Then
                ' With the box ticked on the Kiirtan page the result is the fixed text "BhAva
                ' DevatAti", whatever cmbTipologia holds; on the radio page the box is ignored and
                ' the grid selection is used.
                If chkBhAvaDevatAti.Checked And rdbKiirtan.Checked Then
                    Select Case cmbTipologia.Text
                        Case "BhAva DevatAti"
                            psWebRadio = "BhAva DevatAti"
                        Case Else
                            psWebRadio = "BhAva DevatAti"
                    End Select
                Else
                    ' SelectedRows(0) is a selected row in the sorted grid; cell 0 is its name
                    ' column, the same key Load uses next time to reselect it.
                    psWebRadio = CStr(grdWebRadio.Rows(grdWebRadio.SelectedRows(0).Index).Cells(0).Value())
                End If
            ElseIf rdbFiles.Checked Then
                psWebRadio = txtFile.Text
            End If
            ' pbtTipologia is the page last set by a radio-button handler (0, 1 or 2), so the
            ' stored Tag tells which of the three kinds psWebRadio holds.
            frmImpostazioni.txtWebRadio.Tag = pbtTipologia

            ' Se sono arrivato a questo punto posso chiudere la form.
            Me.Close()

        Catch ex As Exception
            ScriviFileLog("btnOk_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub chkPreferite_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPreferite.CheckedChanged
        Try
            ' The wildcard arguments do not reset the genre and country filters, because
            ' AggiungiRiga reads the combo texts itself; only the favourites test changes. There
            ' is no page guard here, and the box is shown only on page 0.
            Me.CaricaWebRadio("Tutti", "Tutte")
        Catch ex As Exception
            ScriviFileLog("chkPreferite_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btnFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFile.Click
        Try
            ' The first filter entry, despite its "*.*" label, lists only *.mp3 and *.wpl, so
            ' those are the only files offered by default.
            ofdFileAudio.Filter = "Tutti i files supportati (*.*)|*.mp3;*.wpl|File mp3 (*.mp3)|*.mp3|WPL Playlist (*.wpl)|*.wpl"
            ofdFileAudio.ShowDialog()
            ' A cancelled dialog leaves FileName as it was, so txtFile changes only when a name is
            ' present and is not the literal "OpenFileDialog1".
            If ofdFileAudio.FileName <> "" And ofdFileAudio.FileName <> "OpenFileDialog1" Then txtFile.Text = ofdFileAudio.FileName
        Catch ex As Exception
            ScriviFileLog("btnFile_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to the radio page: it renames the columns, fills the list and lays out the form
    ''' with fixed pixel values. The grid starts at 102, below the genre and country row, and the
    ''' buttons sit at 289, which is 187 below the grid top, the same gap the Kiirtan layout keeps
    ''' (243 − 56).
    ''' </summary>
    Private Sub rdbWebRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rdbWebRadio.Click
        Try
            ' Blanking FileName makes the Files page check fail until a file is chosen again.
            ofdFileAudio.FileName = ""
            grdWebRadio.Columns(0).HeaderText = "Web Radio"
            grdWebRadio.Columns(1).HeaderText = "Genere"
            grdWebRadio.Columns(2).HeaderText = "Nazione"
            grdWebRadio.Rows.Clear()
            Me.CaricaWebRadio("Tutti", "Tutte")

            Me.Height = 354
            grdWebRadio.Top = 102

            rdbWebRadio.Top = 289
            rdbKiirtan.Top = 289
            rdbFiles.Top = 289
            btnOk.Top = 289
            btnAnnulla.Top = 289
            btn1.Top = 289
            btn2.Top = 289
            btn3.Top = 289
            btn4.Top = 289
            btn5.Top = 289

            ' The field is set before ShowHideOggetti, whose parameter of the same name shadows it
            ' inside that method; the combo handlers read this field through Tipologia.
            pbtTipologia = 0
            ShowHideOggetti(0)
        Catch ex As Exception
            ScriviFileLog("rdbWebRadio_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Files page: there is no grid, so the form shrinks to 113 and the whole button row moves to
    ''' 49; the title is set here because no list fill runs to count rows.
    ''' </summary>
    Private Sub rdbFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rdbFiles.Click
        Try
            ofdFileAudio.FileName = ""
            Me.Text = " Files - MivaDor.org Time"
            Me.Height = 113

            rdbWebRadio.Top = 49
            rdbKiirtan.Top = 49
            rdbFiles.Top = 49
            btnOk.Top = 49
            btn1.Top = 49
            btn2.Top = 49
            btn3.Top = 49
            btn4.Top = 49
            btn5.Top = 49
            btnAnnulla.Top = 49

            pbtTipologia = 2
            ShowHideOggetti(2)
        Catch ex As Exception
            ScriviFileLog("rdbFiles_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Hides every page-specific control first, then shows the set for the requested page, so
    ''' controls from the previous page never stay visible. Inside this method pbtTipologia is the
    ''' parameter, not the field.
    ''' </summary>
    Private Sub ShowHideOggetti(ByVal pbtTipologia As Byte)
        Try
            ' Web Radio = 0,   Kiirtan = 1,    Files = 2
            lblGenere.Visible = False
            cmbGenere.Visible = False
            lblNazione.Visible = False
            cmbNazione.Visible = False
            chkBhAvaDevatAti.Visible = False
            chkPreferite.Visible = False
            lblTipologia.Visible = False
            cmbTipologia.Visible = False
            btnBhAvaDevatAti.Visible = False
            pctEnabledGrid.Visible = False
            ' The overlay picture sits 1 pixel below the grid top and is shown over the grid while
            ' BhAva DevatAti is ticked, together with the grid being disabled.
            pctEnabledGrid.Top = grdWebRadio.Top + 1
            grdWebRadio.Enabled = True
            lblFile.Visible = False
            txtFile.Visible = False
            btnFile.Visible = False
            grdWebRadio.Visible = False

            Select Case pbtTipologia
                Case 0
                    lblGenere.Visible = True
                    cmbGenere.Visible = True
                    lblNazione.Visible = True
                    cmbNazione.Visible = True
                    chkPreferite.Visible = True
                    grdWebRadio.Visible = True
                Case 1
                    grdWebRadio.Visible = True
                    lblTipologia.Visible = True
                    cmbTipologia.Visible = True
                    ' Reapplies the disabled-grid state for a box ticked before switching to this
                    ' page, since the CheckedChanged handler runs only when the box changes.
                    If chkBhAvaDevatAti.Checked Then
                        grdWebRadio.Enabled = False
                        pctEnabledGrid.Visible = True
                    End If
                    If frmMain.msUsername = "utentedemo" Then
                        Me.chkBhAvaDevatAti.Visible = True
                        Me.btnBhAvaDevatAti.Visible = True
                    End If
                Case 2
                    lblFile.Visible = True
                    txtFile.Visible = True
                    btnFile.Visible = True
            End Select
            ' Ogni volta che cambio la dimensione del form lo devo centrare.
            Me.Top = CInt((My.Computer.Screen.WorkingArea.Height - Me.Height) / 2)
        Catch ex As Exception
            ScriviFileLog("ShowHideOggetti(" & pbtTipologia & ")", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Kiirtan page: the grid starts at 56 because only the type combo sits above it. The form is
    ''' 46 shorter than the radio page (308 against 354), and the buttons are at 243.
    ''' </summary>
    Private Sub rdbKiirtan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rdbKiirtan.Click
        Try
            ofdFileAudio.FileName = ""
            grdWebRadio.Columns(0).HeaderText = "Nome"
            grdWebRadio.Columns(1).HeaderText = "Tipologia"
            grdWebRadio.Columns(2).HeaderText = "Durata"
            grdWebRadio.Rows.Clear()
            Me.CaricaKiirtan("Tutte")

            Me.Height = 308
            grdWebRadio.Top = 56

            rdbWebRadio.Top = 243
            rdbKiirtan.Top = 243
            rdbFiles.Top = 243
            btnOk.Top = 243
            btnAnnulla.Top = 243
            btn1.Top = 243
            btn2.Top = 243
            btn3.Top = 243
            btn4.Top = 243
            btn5.Top = 243

            pbtTipologia = 1
            ShowHideOggetti(1)
        Catch ex As Exception
            ScriviFileLog("rdbKiirtan_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as CaricaWebRadio: clear, add rows with consecutive Byte indices,
    ''' count the visible ones, sort by name. Filtering reads cmbTipologia.Text inside
    ''' AggiungiRigaKiirtan, so psTipologia appears only in the log. Durations are plain "hh:mm:ss"
    ''' text shown as they are.
    ''' </summary>
    Public Sub CaricaKiirtan(Optional ByVal psTipologia As String = "Tutte")
        Try
            Dim Indice As Integer = 0
            Dim AggiungiMivaDorOrgTime As Boolean = False
            grdWebRadio.Rows.Clear()
            AggiungiRigaKiirtan("Om Shanti by Edo and Jo", "Shanti Kiirtan", "00:10:19", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Om Shanti Om by Henry Marshall and the Playshop Family", "Shanti Kiirtan", "00:10:18", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Om Shanti Om Kiirtan by Lieve Claeys", "Shanti Kiirtan", "00:10:07", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Om Shanti Om by Manohara", "Shanti Kiirtan", "00:11:22", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Om Shanti by KURMA", "Shanti Kiirtan", "00:10:40", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Om Shanti Mantra by Chitra Sukhu", "Shanti Kiirtan", "00:10:37", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Om Shanti Om by Miten", "Shanti Kiirtan", "00:10:21", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Lokah Samastah Sukhino Bhavantu by David Lurey", "Bhavantu Kiirtan", "00:05:10", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Lokah Samastah Sukhino Bhavantu by Gaia Meditation", "Bhavantu Kiirtan", "00:05:27", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Lokah Samastah Sukhino Bhavantu by Mahadev OK", "Bhavantu Kiirtan", "00:05:19", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Lokah Samastah Sukhino Bhavantu by Marco Schultz", "Bhavantu Kiirtan", "00:05:17", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Lokah Samastah Sukhino Bhavantu by Renee Sunbird", "Bhavantu Kiirtan", "00:05:19", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Lokah Samastah Sukhino Bhavantu by Sundaram", "Bhavantu Kiirtan", "00:05:38", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Shanti Mantra Om Lokah by Krishnabai, Tara & Omkara", "Mantra", "00:00:45", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Shanti Mantra by Pratyusha Ghosh", "Mantra", "00:00:35", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1
            AggiungiRigaKiirtan("Shanti Mantra by Sankhadeep Chaudhury", "Mantra", "00:00:44", CByte(Indice), AggiungiMivaDorOrgTime) : Indice += 1

            Dim ldUltimaModifica As Date = IO.File.GetLastWriteTime(Application.StartupPath & "\" & MS_NOME_APPLICAZIONE & ".exe")
            If ldUltimaModifica > DateAdd(DateInterval.Day, -30, Now) Then       ' E' stato fatto un aggiornamento del programma negli ultimi 30 giorni.
                AggiungiMivaDorOrgTime = True
            End If

            ' Calcolo il numero di kiirtan disponibili sulla base dei filtri scelti.
            Dim liRigheVisibili As Integer = 0
            For i As Integer = 0 To grdWebRadio.Rows.Count - 1
                If grdWebRadio.Rows(i).Visible Then liRigheVisibili += 1
            Next

            ' Counts the rows left by the type and favourites filters; for example, type "Mantra"
            ' with favourites off gives " Kiirtan [3] - MivaDor.org Time", and "Shanti Kiirtan"
            ' gives 7.
            Me.Text = " Kiirtan [" & liRigheVisibili & "] - MivaDor.org Time"
            grdWebRadio.Sort(grdWebRadio.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Catch ex As Exception
            ScriviFileLog("CaricaKiirtan(" & psTipologia & ")", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same row-at-insertion-index rule as AggiungiRiga, but filters only on type, with
    ''' "Tutte" as the wildcard, plus favourites.
    ''' </summary>
    Private Sub AggiungiRigaKiirtan(ByVal psNomeWebRadio As String, ByVal psTipologia As String, ByVal psDurata As String, ByVal pbtIndice As Byte, ByVal pbBackgrounColorRiga As Boolean)
        Try
            grdWebRadio.Rows.Add()
            grdWebRadio.Rows(pbtIndice).Cells(0).Value = psNomeWebRadio
            grdWebRadio.Rows(pbtIndice).Cells(1).Value = psTipologia
            grdWebRadio.Rows(pbtIndice).Cells(2).Value = psDurata
            If pbBackgrounColorRiga Then grdWebRadio.Rows(pbtIndice).DefaultCellStyle.BackColor = Color.Gold
            ' Setto visible = false le righe che non mi interessano.
            If (cmbTipologia.Text <> psTipologia) And (cmbTipologia.Text <> "Tutte") Then
                grdWebRadio.Rows(pbtIndice).Visible = False
            End If
            ' The previous choice is reselected only when its row is visible; Load clears
            ' psWebRadio after its reloads.
            If (grdWebRadio.Rows(pbtIndice).Cells(0).Value = psWebRadio) And (grdWebRadio.Rows(pbtIndice).Visible = True) Then
                grdWebRadio(0, pbtIndice).Selected = True
            End If
            If chkPreferite.Checked Then        ' Se è selezionato il filtro "Preferite".
                If Not Me.KiirtanInPreferite(psNomeWebRadio) Then
                    grdWebRadio.Rows(pbtIndice).Visible = False
                Else
                    If (psTipologia <> psTipologia) And (psTipologia <> "Tutti") Then grdWebRadio.Rows(pbtIndice).Visible = False
                End If
            End If

        Catch ex As Exception
            ScriviFileLog("AggiungiRiga(" & psNomeWebRadio & ", " & psTipologia & ", " & psDurata & ", " & pbtIndice & ", " & pbBackgrounColorRiga & ")", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the same Preferite.irt as WebRadioInPreferite, so radio and kiirtan names share one
    ''' favourites list and are matched by the part before "§" only.
    ''' </summary>
    Private Function KiirtanInPreferite(ByVal psKiirtan As String) As Boolean
        Try
            KiirtanInPreferite = False
            If IO.File.Exists(Application.StartupPath & "\Preferite.irt") Then
                Dim psRiga As String = ""
                FileOpen(1, Application.StartupPath & "\Preferite.irt", OpenMode.Input)
                Do While Not EOF(1)
                    psRiga = LineInput(1)
                Loop
                FileClose(1)
                Dim IndVet() As String = Split(psRiga, "|")
                For i As Integer = 0 To UBound(IndVet)
                    If Split(IndVet(i), "§")(0) = psKiirtan Then
                        KiirtanInPreferite = True
                        Exit For
                    End If
                Next
            Else
                KiirtanInPreferite = False
            End If
        Catch ex As Exception
            KiirtanInPreferite = False
        End Try
    End Function

    ''' <summary>
    ''' Only page 1 reloads here; Load sets this combo's text on every page.
    ''' </summary>
    Private Sub cmbTipologia_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTipologia.SelectedIndexChanged
        Try
            If Tipologia <> 1 Then Exit Sub
            Me.CaricaKiirtan(cmbTipologia.Text)
        Catch ex As Exception
            ScriviFileLog("cmbTipologia_SelectedIndexChanged", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click goes through the full OK path, including its checks and the closing of the
    ''' form.
    ''' </summary>
    Private Sub grdWebRadio_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grdWebRadio.DoubleClick
        Try
            btnOk_Click(sender, e)
        Catch ex As Exception
            ScriviFileLog("grdWebRadio_DoubleClick", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Buttons 1 to 5 each save into their own slot of SceltaRapida.irt.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn1.Click
        Try
            MemSceltaRapida(1)
        Catch ex As Exception
            ScriviFileLog("btn1_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current choice as "value§page" into slot pbtNum (1 to 6) of the single
    ''' "|"-separated line in SceltaRapida.irt, keeping the other slots, then recolours the buttons
    ''' and confirms. Validation mirrors btnOk_Click, except that on the Kiirtan page an empty or
    ''' unselected grid stops it even with BhAva DevatAti ticked.
    ''' </summary>
    Private Sub MemSceltaRapida(ByVal pbtNum As Byte)
        Dim Memorizzare As String = ""
        Try
            If rdbWebRadio.Checked Or rdbKiirtan.Checked Then
                If TutteLeRigheNascoste() Or grdWebRadio.SelectedRows.Count = 0 Then
                    If rdbWebRadio.Checked Then
                        MsgBox("Attenzione! Non è stata selezionata nessuna WebRadio.", MsgBoxStyle.Exclamation, MS_NOME_APPLICAZIONE)
                    ElseIf rdbKiirtan.Checked Then
                        MsgBox("Attenzione! Non è stata selezionata nessun Kiirtan.", MsgBoxStyle.Exclamation, MS_NOME_APPLICAZIONE)
                    End If
                    Exit Sub
                End If
            ElseIf rdbFiles.Checked Then
                If ofdFileAudio.FileName = "" Then
                    MsgBox("Attenzione! Non è stata selezionato nessun File.", MsgBoxStyle.Exclamation, MS_NOME_APPLICAZIONE)
                    Exit Sub
                End If
            End If

            ' What Seleziona would choose: BhAva DevatAti only on the Kiirtan page.
            If rdbWebRadio.Checked Or rdbKiirtan.Checked Then
                If chkBhAvaDevatAti.Checked And rdbKiirtan.Checked Then
                    ' Example: on the Kiirtan page with the box ticked this gives "BhAva
                    ' DevatAti§1"; on the radio page with "Calm Radio - Zen" selected it gives
                    ' "Calm Radio - Zen§0".
                    Memorizzare = "BhAva DevatAti§" & pbtTipologia
                Else
                    Memorizzare = CStr(Me.grdWebRadio.Rows(grdWebRadio.SelectedRows(0).Index).Cells(0).Value & "§" & pbtTipologia)
                End If
            ElseIf rdbFiles.Checked Then
                ' A file entry stores the full path followed by "§2".
                Memorizzare = txtFile.Text & "§" & pbtTipologia
            End If

            If IO.File.Exists(Application.StartupPath & "\SceltaRapida.irt") Then
                Dim psRiga As String = ""
                FileOpen(1, Application.StartupPath & "\SceltaRapida.irt", OpenMode.Input)
                Do While Not EOF(1)
                    psRiga = LineInput(1)
                Loop
                FileClose(1)
                ' IndVet(0) to IndVet(5) are read below, so a shorter line gets empty fields.
                Dim IndVet() As String = Split(psRiga, "|")
                If UBound(IndVet) < 5 Then ReDim Preserve IndVet(5)
                ' Opening for Output empties the file, so the line is rebuilt from IndVet with
                ' only the chosen slot replaced; for example, "A§0||B§1|||" saved into slot 2
                ' becomes "A§0|Calm Radio - Zen§0|B§1|||".
                FileOpen(1, Application.StartupPath & "\SceltaRapida.irt", OpenMode.Output)
                Select Case pbtNum
                    Case 1
                        Print(1, Memorizzare & "|" & IndVet(1) & "|" & IndVet(2) & "|" & IndVet(3) & "|" & IndVet(4) & "|" & IndVet(5))
                    Case 2
                        Print(1, IndVet(0) & "|" & Memorizzare & "|" & IndVet(2) & "|" & IndVet(3) & "|" & IndVet(4) & "|" & IndVet(5))
                    Case 3
                        Print(1, IndVet(0) & "|" & IndVet(1) & "|" & Memorizzare & "|" & IndVet(3) & "|" & IndVet(4) & "|" & IndVet(5))
                    Case 4
                        Print(1, IndVet(0) & "|" & IndVet(1) & "|" & IndVet(2) & "|" & Memorizzare & "|" & IndVet(4) & "|" & IndVet(5))
                    Case 5
                        Print(1, IndVet(0) & "|" & IndVet(1) & "|" & IndVet(2) & "|" & IndVet(3) & "|" & Memorizzare & "|" & IndVet(5))
                    Case 6
                        Print(1, IndVet(0) & "|" & IndVet(1) & "|" & IndVet(2) & "|" & IndVet(3) & "|" & IndVet(4) & "|" & Memorizzare)
                End Select
                FileClose(1)
            Else
                ' With no file yet, the line is created with five "|" and the entry in its slot,
                ' for example "||X§0|||" for slot 3, so later reads find six fields.
                FileOpen(1, Application.StartupPath & "\SceltaRapida.irt", OpenMode.Output)
                Select Case pbtNum
                    Case 1
                        Print(1, Memorizzare & "|" & "|" & "|" & "|" & "|")
                    Case 2
                        Print(1, "|" & Memorizzare & "|" & "|" & "|" & "|")
                    Case 3
                        Print(1, "|" & "|" & Memorizzare & "|" & "|" & "|")
                    Case 4
                        Print(1, "|" & "|" & "|" & Memorizzare & "|" & "|")
                    Case 5
                        Print(1, "|" & "|" & "|" & "|" & Memorizzare & "|")
                    Case 6
                        Print(1, "|" & "|" & "|" & "|" & "|" & Memorizzare)
                End Select
                FileClose(1)
            End If
            ' Aggiorno i bottoni per la scelta rapida.
            CaricaTracce()
            MsgBox("Traccia memorizzata correttamente nel tasto di scelta rapido " & pbtNum & ".", MsgBoxStyle.Information, MS_NOME_APPLICAZIONE)
        Catch ex As Exception
            ScriviFileLog("MemSceltaRapida(" & pbtNum & ")", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btn2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn2.Click
        Try
            MemSceltaRapida(2)
        Catch ex As Exception
            ScriviFileLog("btn2_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btn3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn3.Click
        Try
            MemSceltaRapida(3)
        Catch ex As Exception
            ScriviFileLog("btn3_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btn4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn4.Click
        Try
            MemSceltaRapida(4)
        Catch ex As Exception
            ScriviFileLog("btn4_Click", Err.Number, Err.Description)
        End Try
    End Sub

    Private Sub btn5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn5.Click
        Try
            MemSceltaRapida(5)
        Catch ex As Exception
            ScriviFileLog("btn5_Click", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Red marks a button whose slot holds a name and Green an empty one; all five are reset to
    ''' Green first, so a slot that is now empty loses its Red. Slots 0 to 4 map to btn1–btn5, and a
    ''' sixth slot has no case. If the file is missing the buttons keep their designer colours.
    ''' </summary>
    Private Sub CaricaTracce()
        Try
            If IO.File.Exists(Application.StartupPath & "\SceltaRapida.irt") Then
                Dim psRiga As String = ""
                FileOpen(1, Application.StartupPath & "\SceltaRapida.irt", OpenMode.Input)
                Do While Not EOF(1)
                    psRiga = LineInput(1)
                Loop
                FileClose(1)
                Dim IndVet() As String = Split(psRiga, "|")

                btn1.ForeColor = Color.Green
                btn2.ForeColor = Color.Green
                btn3.ForeColor = Color.Green
                btn4.ForeColor = Color.Green
                btn5.ForeColor = Color.Green
                For i As Integer = 0 To IndVet.Length - 1
                    Dim IndSubVet() As String = Split(IndVet(i), "§")
                    If IndSubVet(0) <> "" Then
                        Select Case i
                            Case 0
                                btn1.ForeColor = Color.Red
                            Case 1
                                btn2.ForeColor = Color.Red
                            Case 2
                                btn3.ForeColor = Color.Red
                            Case 3
                                btn4.ForeColor = Color.Red
                            Case 4
                                btn5.ForeColor = Color.Red
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            ScriviFileLog("CaricaTracce", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Ticking the box makes BhAva DevatAti the choice: the grid and the type combo are disabled,
    ''' the overlay covers the grid and its button is enabled; unticking reverses all four.
    ''' </summary>
    Private Sub chkBhAvaDevatAti_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkBhAvaDevatAti.CheckedChanged
        Try
            grdWebRadio.Enabled = Not Me.chkBhAvaDevatAti.Checked
            pctEnabledGrid.Visible = Me.chkBhAvaDevatAti.Checked
            btnBhAvaDevatAti.Enabled = Me.chkBhAvaDevatAti.Checked
            Me.cmbTipologia.Enabled = Not Me.chkBhAvaDevatAti.Checked
        Catch ex As Exception
            ScriviFileLog("chkBhAvaDevatAti_CheckedChanged", Err.Number, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the default frmBhAvaDevatAti instance modally; control returns here only when it
    ''' closes.
    ''' </summary>
    Private Sub btnBhAvaDevatAti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBhAvaDevatAti.Click
        Try
            frmBhAvaDevatAti.ShowDialog()
        Catch ex As Exception
            ScriviFileLog("btnBhAvaDevatAti_Click", Err.Number, Err.Description)
        End Try
    End Sub

End Class
