' Supplies the sayings shown by the main form. A single function maps an index to a hard-coded
' "text|author" string and splits it at the pipe into a two-part array. Passing -1 asks for a
' random entry instead. The drawn index is kept in the form field miMemRnd, so other code in the
' form can tell which saying was picked. On any exception, the error is written through
' ScriviFileLog and the caller gets Nothing, so callers must handle a missing result as well as
' the normal array.
Imports System.Runtime.InteropServices
Imports LegacyVB = Microsoft.VisualBasic 'Per poter usare le funzioni del VB6, come per esempio le stringhe

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Aforisma"

    ''' <summary>
    ''' Returns the saying for piIndice as an array from Split: element 0 is the quotation and
    ''' element 1 is its author. For example, index 5 yields "La paura, uccide la mente." and "dal
    ''' libro ""Dune""" with the doubled quotes collapsed to single ones. The declared return type
    ''' is the untyped Array, so callers index it without the compiler knowing the elements are
    ''' strings.
    ''' </summary>
    Public Function CaricaAforisma(piIndice As Integer) As Array
        ' Starting from an empty string means an index with no matching Case, such as 97 or -2,
        ' falls through the Select untouched. The empty text is then split, and no error is
        ' raised.
        Dim lsAforisma As String = ""

        ' Everything, including the random draw and the split, sits inside the Try, so any failure
        ' ends in the log-and-Nothing path rather than reaching the caller as an exception.
        Try
            ' -1 is the sentinel for "pick one at random". Any other value, even one outside the
            ' known cases, is used directly as the index with no range check.
            If piIndice = -1 Then
                'Random....
                Randomize()
                ' Rnd returns a value from 0 up to but not including 1, so multiplying by the
                ' bound, adding 1 and truncating with Int gives a whole number from 1 to
                ' MI_BOUND_ARR_AFORISMI. With a bound of 96, a draw of 0.5 gives Int(48 + 1) = 49,
                ' and a draw of 0.999 gives Int(95.904 + 1) = 96. Index 0 can never come out of
                ' this formula.
                piIndice = Int((MI_BOUND_ARR_AFORISMI * Rnd()) + 1)
                ' The drawn index is remembered only in the random branch. An explicit index
                ' leaves miMemRnd holding whatever value it had before.
                miMemRnd = piIndice
            End If

            ' Each Case assigns one literal whose single "|" separates the quotation from its
            ' author. A new entry must keep exactly one pipe, because a second pipe would add a
            ' third element and shift the author out of position 1.
            Select Case piIndice
                ' Because the random formula starts at 1, this first saying is reachable only when
                ' a caller passes 0 explicitly.
                Case 0
                    lsAforisma = "Si diventa ciò che si pensa. E questo è l'eterno mistero.|Aforisma indiano"

                Case 1
                    lsAforisma = "Siamo tutti guidati, alla verità, per la quale siamo pronti.|Neale Donald Walsch"
                Case 2
                    lsAforisma = "Siate voi stessi, e non ciò che la società vorrebbe che foste.|Anne e Daniel Meurois-Givaudan"
                Case 3
                    ' Inside a VB string literal, "" stands for one quote character. The author
                    ' part therefore comes out as Dal film "Al di là dei sogni", and the split on
                    ' "|" is unaffected.
                    lsAforisma = "Il pensiero, è reale, la materia, è illusione.|Dal film ""Al di là dei sogni"""
                Case 4
                    lsAforisma = "Se sei consapevole di esistere, allora esisti.|Dal film ""Al di là dei sogni"""
                Case 5
                    lsAforisma = "La paura, uccide la mente.|dal libro ""Dune"""
                Case 6
                    lsAforisma = "A volte la verità, è troppo semplice, per essere accettata.|Fanny Lewald"
                Case 7
                    lsAforisma = "Il cuore, è un magnifico strumento: bisogna solo imparare a suonarlo.|Jaime Balmes"
                Case 8
                    lsAforisma = "Il sigillo della verità, è la semplicità.|Un detto saggio"
                Case 9
                    lsAforisma = "La sfortuna, se accettata, diventa fortuna.|Hermann Hesse"
                Case 10
                    lsAforisma = "Se sei malato, scopri prima di tutto, che cos'hai fatto per diventarlo.|Ippocrate"
                Case 11
                    lsAforisma = "Non bisogna cercare di guarire il corpo, senza cercare di guarire l'anima.|Platone"
                Case 12
                    lsAforisma = "Se vuoi conoscere tutto, conosci l'Uno!|Ganadevananda Avadhuta"
                Case 13
                    lsAforisma = "Capire le cose da soli, è l'unica libertà che abbiamo.|Dal film ""Starship Troopers"""
                Case 14
                    lsAforisma = "Una cosa è conoscere il sentiero giusto, una cosa è imboccarlo.|Dal film ""Matrix"""
                Case 15
                    lsAforisma = "Se tu vuoi, Tutto è possibile per chi crede.|Gesù Cristo"
                Case 16
                    lsAforisma = "Ottiene la corona, solo colui, che ha combattuto fino alla fine.|San Paolo"
                Case 17
                    lsAforisma = "Siate dunque perfetti, come è perfetto il Padre vostro celeste.|Gesù Cristo"
                Case 18
                    lsAforisma = "Sappi per certo, che l'essenza di tutti i profeti, è una e la stessa.|Bahá'u'lláh"
                Case 19
                    lsAforisma = "Non andate fuori, ritornate dentro di voi, poiché la verità è dentro l'uomo.|Sant'Agostino"
                Case 20
                    lsAforisma = "Chi non impara con la saggezza, impara con la sofferenza.|Un detto dell'agopuntura"
                Case 21
                    lsAforisma = "Semina amore, e raccogli pace. Semina meditazione, e raccogli saggezza.|Swami Shivananda"
                Case 22
                    lsAforisma = "Tutto ciò che vive, è il tuo prossimo.|Mohandas Karamchand Gandhi"
                Case 23
                    lsAforisma = "Occhio per occhio, rende il mondo più cieco.|Mohandas Karamchand Gandhi"
                Case 24
                    lsAforisma = "Seguiamo in qualunque direzione, la via, che la sorte ci ha dato.|Virgilio"
                Case 25
                    lsAforisma = "Fidatevi dei sogni, perché in essi, è nascosta la porta dell'eternità.|Ignoto"
                Case 26
                    lsAforisma = "La perfetta salute, e il pieno risveglio, sono in realtà la stessa cosa.|Tarthang Tulku"
                Case 27
                    lsAforisma = "Tutta la dignità dell'uomo, è nei suoi pensieri.|Pascal"
                Case 28
                    lsAforisma = "Padre, come tu sei in me, e io in te, siano anch'essi in noi, una cosa sola.|Gesù Cristo"
                Case 29
                    lsAforisma = "Chi mal fa, mal riceve: questa è una delle più antiche sentenze.|Eschilo"
                Case 30
                    lsAforisma = "Il dolore, è il risultato di un pensiero sbagliato.|Neale Donald Walsch"
                Case 31
                    lsAforisma = "Quello che resisti, persiste. Quello che guardi, sparisce.|Neale Donald Walsch"
                Case 32
                    lsAforisma = "Tu sei, dove i tuoi pensieri sono.|Anonimo indiano"
                Case 33
                    lsAforisma = "La vita, è una partita. Giòca la!|Sai Baba"
                Case 34
                    lsAforisma = "Buoni pensieri, buone parole, buone azioni.|Un detto dello Zoroastrismo"
                Case 35
                    lsAforisma = "Chi vuol muovere il mondo, prima muova se stesso.|Socrate"
                Case 36
                    lsAforisma = "Chi altro ti amerà, se non ami te?|Dalla canzone ""La gatta (sul tetto)"""
                Case 37
                    lsAforisma = "Uomo, conosci te stesso, e conoscerai l'Universo.|Frontespizio del tempio di Delfi"
                Case 38
                    lsAforisma = "Nessuno, che non si convince da se stesso, verrà convinto da te.|Platone"
                Case 39
                    lsAforisma = "Ama ciò che fai, sii meditativo mentre lo fai, di qualsiasi cosa si tratti.|Osho"
                Case 40
                    lsAforisma = "La paura, è la piccola morte, che conduce all'annullamento totale.|Dal libro ""Dune"""
                Case 41
                    lsAforisma = "Noi creiamo, o attiriamo intorno a noi, mediante il pensiero.|Mary Baker Eddy"
                Case 42
                    lsAforisma = "Molti di noi, sanno di vivere, ma non di esistere.|Marco Rinaldi"
                Case 43
                    lsAforisma = "Le strade, servono per viaggiare, non per sostare.|Dal film ""Anna and the king"""
                Case 44
                    lsAforisma = "Sappiamo, chi noi siamo, ma non sappiamo cosa potremmo essere.|William Shakespeare"
                Case 45
                    lsAforisma = "Ogni nostra oscurità, trascina con sé, una gemma di luce.|Santa Teresa d'Avila"
                Case 46
                    lsAforisma = "Quando si è, tuttuno, si è, anche santi.|Patanjali"
                Case 47
                    lsAforisma = "L'amore, riconosce l'amore.|Dal libro ""Dune"""
                Case 48
                    lsAforisma = "Siate il cambiamento, che volete vedere nel mondo.|Mohandas Karamchand Gandhi"
                Case 49
                    lsAforisma = "Tutti gli uomini, muoiono, ma non tutti gli uomini, vivono davvero.|Dal film ""Braveheart"""
                Case 50
                    ' Parentheses and other punctuation in the author part are kept verbatim. Only
                    ' the pipe character has meaning to the split that follows.
                    lsAforisma = "Non siete soli o senza aiuto, la forza che guida le stelle, guida anche voi.|Prabhat Ranjan Sarkar (Shrii Shrii Anandamurti)"
                Case 51
                    lsAforisma = "Non smettere mai d'imparare, e fa' in modo di accrescere sempre ciò che sai.|Catone"
                Case 52
                    lsAforisma = "Che uomo è, un uomo che non rende il mondo migliore.|dal film ""Le Crociate"""
                Case 53
                    lsAforisma = "L'esser nascosta, non impedisce alla verità, di essere vera.|Richard Bach"
                Case 54
                    lsAforisma = "I Maestri, aprono l'uscio, ma devi entrare da solo.|Proverbio cinese"
                Case 55
                    lsAforisma = "Siamo materia stellare, l'universo fatto evidente.|dal telefilm ""Babylon 5"""
                Case 56
                    lsAforisma = "Più conosco me stesso, più conosco Dio.|San Bernardo"
                Case 57
                    lsAforisma = "Ut Omnia, Unum Sint: Affinché Tutti diventino Uno.|Padre Anthony Elenjimittam"
                Case 58
                    lsAforisma = "Le malattie, temono la conoscenza.|Una campagna pubblicitaria Macrolibrarsi"
                Case 59
                    lsAforisma = "Ciò, che un uomo semina, raccoglie.|San Paolo"
                Case 60
                    lsAforisma = "La verità, è una, anche se il saggio, la chiama con nomi diversi.|Un sutra delle Upnishads"
                Case 61
                    lsAforisma = "Apparentemente siete molti, ma fondamentalmente siete Uno.|Prabhat Ranjan Sarkar (Shrii Shrii Anandamurti)"
                Case 62
                    lsAforisma = "C'è, un solo bene, il sapere, e, un solo male, l'ignoranza.|Socrate"
                Case 63
                    lsAforisma = "Solo un cuore libero da pregiudizi, è in grado di accogliere la verità.|I Ching"
                Case 64
                    lsAforisma = "Le vie verso Dio, sono tante, quanti i respiri dei figli degli uomini.|Aforisma Sufi"
                Case 65
                    lsAforisma = "Felice colui, che ha potuto conoscere le cause delle cose.|Virgilio"
                Case 66
                    lsAforisma = "Continua per tutta la vita, ad imparare a vivere.|Seneca"
                Case 67
                    lsAforisma = "Chi non è ricco di cuore, per quanto ricco sia, è meno di un accattone.|Ralph Waldo Emerson"
                Case 68
                    lsAforisma = "Un problema espresso chiaramente, è mezzo risolto.|Charles Kettering"
                Case 69
                    lsAforisma = "Il premio per aver fatto bene una cosa, consiste nell'averla fatta.|Ralph Waldo Emerson"
                Case 70
                    lsAforisma = "Chi semina vento, raccoglie tempesta.|Osea"
                Case 71
                    lsAforisma = "L'uomo può essere su questa Terra, il più intelligente degli esseri, ma si comporta come il più stupido.|Atmajagarananda"
                Case 72
                    lsAforisma = "Fai tutto il bene che puoi, in tutti i modi che puoi, in tutti i posti che puoi, a tutte le persone che puoi, il più a lungo che puoi.|Prabhat Ranjan Sarkar (Shrii Shrii Anandamurti)"
                Case 73
                    ' The apostrophe here is an ordinary character inside the string literal, so
                    ' it does not begin a VB comment.
                    lsAforisma = "I precettori che usano i poteri occulti, per attirare le persone, sono da evitare come i serpenti velenosi.|Un'aforisma del Tantra (Anoninmo)"
                Case 74
                    lsAforisma = "L'unica vera religione, è avere un cuore buono.|Tenzin Gyatso, XIV Dalai Lama"
                Case 75
                    lsAforisma = "Follia, è fare sempre la stessa cosa, e aspettare risultati diversi.|Albert Einstein"
                Case 76
                    lsAforisma = "I due giorni più importanti nella tua vita, sono il giorno in cui nasci, e il giorno in cui scopri il perché sei nato.|Mark Twain"
                Case 77
                    ' From here to case 80 the quotation carries no closing full stop. The text is
                    ' returned exactly as written, so any punctuation a display needs must be in
                    ' the literal itself.
                    lsAforisma = "La persona che non è in pace con se stessa, sarà in guerra con il mondo intero|Mohandas Karamchand Gandhi"
                Case 78
                    lsAforisma = "Quando guardi a lungo in un abisso, anche l'abisso guarda dentro di te|Friedrich Nietzsche"
                Case 79
                    lsAforisma = "Chi combatte contro i mostri, deve guardarsi dal non diventare egli stesso un mostro|Friedrich Nietzsche"
                Case 80
                    lsAforisma = "Vincere non è sorpassare gli altri, è superare se stessi|Giulia Ferretti"
                Case 81
                    lsAforisma = "Non ci si libera di una cosa evitandola, ma soltanto attraversandola.|Cesare Pavese"
                Case 82
                    lsAforisma = "Non puoi fermare le onde, puoi soltanto imparare a cavalcarle.|Jon Kabat-Zinn"
                Case 83
                    lsAforisma = "Colui che vede in se stesso tutte le cose, è al tempo stesso tutte le cose.|Giordano Bruno"
                Case 84
                    lsAforisma = "Non avere paura di essere solo. Le aquile volano da sole. I piccioni volano in gruppo.|Proverbio Lakota"
                Case 85
                    lsAforisma = "Dio non si mostra a noi, perché Dio siamo noi.|Giordano Bruno"
                Case 86
                    lsAforisma = "Non è la materia che genera il pensiero, è il pensiero che genera la materia.|Giordano Bruno"
                Case 87
                    lsAforisma = "Pensa alla forza che fa crescere gli alberi. Pensa alla forza che fa girare l'universo. E poi pensa che quella stessa forza è dentro di te.|Charlie Chaplin"
                Case 88
                    lsAforisma = "Guai a quel medico, che cura il corpo senza aver curato la mente. Giacché da essa tutto discende.|Socrate"
                Case 89
                    lsAforisma = "Quando le radici sono profonde, non vi è alcun motivo di temere il vento.|Proverbio africano"
                Case 90
                    lsAforisma = "Chi è schiavo, asseconda gli altri alla prigionia. Chi è libero, aiuta gli altri a liberarsi.|Jiddu Krishnamurti"
                Case 91
                    lsAforisma = "L'idiota, considera falso, tutto quello che non è in grado di comprendere.|San Tommaso d'Aquino"
                Case 92
                    lsAforisma = "Solo coloro che possono vedere l'invisibile, possono compiere l'impossibile.|Patrick Snow"
                Case 93
                    lsAforisma = "Lo Spirito Santo, soffia dove vuole.|Padre Anthony Elenjimittam"
                Case 94
                    lsAforisma = "Solo quando, tutti contribuiscono con la loro legna da ardere, è possibile creare un grande fuoco.|Proverbio"
                Case 95
                    lsAforisma = "Se il destino ti dovesse porgere un limone, prepàrati con questo una limonata.|Maharishi Mahesh Yogi"
                Case 96
                    ' 96 is the highest case and also the top of the random range. Adding a saying
                    ' means raising MI_BOUND_ARR_AFORISMI too, or the new entry can only be
                    ' reached by passing its number.
                    lsAforisma = "Se la tua strada non ha un cuore, lasciala.|Popolo dell'Amazzonia"
            End Select

            'v1.1.1 - Lo separo in testo e autore
            Return Split(lsAforisma, "|")
        Catch ex As Exception
            ' By the time this runs, piIndice already holds the randomly drawn value if -1 was
            ' passed, so the log entry records the index actually tried, not the sentinel.
            ' Err.Number and Err.Description are filled from the caught exception by the VB
            ' runtime.
            Call ScriviFileLog("CaricaAforisma(" & piIndice & ")", Err.Number, Err.Description)
            ' Returning Nothing instead of an empty array means a caller that reads element 0 or 1
            ' without checking will fail on its own line, not here.
            Return Nothing
        End Try
    End Function

#End Region

End Class
