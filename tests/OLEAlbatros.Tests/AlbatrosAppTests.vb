' Ogni test guida AlbatrosApp come Barcode (frmMain.Avvio.cs, frmMain.AccodaEtichetta.cs, frmMain.Comandi.cs) e legge il
' journal dello stand-in TpaSpa.CncBoardNet (file indicato da CNCBOARD_JOURNAL).
' Una sola classe: i test cambiano una variabile d'ambiente e non girano in parallelo.
Public Class AlbatrosAppTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary directory, named from a new GUID in "N" format.
    ''' The trailing separator lets journal.txt and DebugAlbatros.txt be appended by plain
    ''' concatenation.
    ''' </summary>
    Private ReadOnly AG_sDir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "oletest" & Guid.NewGuid().ToString("N")) & System.IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' The journal sits inside that directory, so the recursive delete in Dispose removes it along
    ''' with any debug file.
    ''' </summary>
    Private ReadOnly AG_sJournal As String = AG_sDir & "journal.txt"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with an empty directory and
    ''' no journal.
    ''' </summary>
    Public Sub New()
        System.IO.Directory.CreateDirectory(AG_sDir)
        ' The variable must be set before Applicazione runs;
        ' ControlloIrraggiungibile_ApplicazioneFalse clears it and Applicazione then returns
        ' False.
        Environment.SetEnvironmentVariable("CNCBOARD_JOURNAL", AG_sJournal)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing the variable before deleting keeps a later test from seeing a path that no
        ' longer exists.
        Environment.SetEnvironmentVariable("CNCBOARD_JOURNAL", Nothing)
        System.IO.Directory.Delete(AG_sDir, True)
    End Sub

    ' La sequenza di frmMain.Avvio.cs fino ad Applicazione
    Private Function Avvia(ByVal nModo As Integer) As AlbatrosApp
        Dim Albatros As New AlbatrosApp()
        Albatros.SettaDebug(True)
        Albatros.SettaDirDebug(AG_sDir)
        Albatros.SettaRitardo(10)
        Albatros.SettaAlbatrosLister(True)
        ' Only mode 0 sets SettaAlbatros to True; modes 1 to 3 rely on the CNC2000_WSC setting
        ' instead.
        Albatros.SettaAlbatros(nModo = 0)
        Albatros.SettaAlbatrosWindows7(False)
        Albatros.SettaAlbatros32(False)
        ' The setting is first reset to 0, then given the mode. In the journal, mode 2 is the only
        ' one that opens WSC lists.
        Albatros.SettaAlbatros_CNC2000_WSC(0)
        If nModo <> 0 Then Albatros.SettaAlbatros_CNC2000_WSC(nModo)
        ' A failed connection stops the test here, so every journal built through Avvia starts
        ' with "Connect -> True".
        Assert.True(Albatros.Applicazione())
        Return Albatros
    End Function

    Private Function Journal() As String()
        ' An empty array lets tests where nothing was journaled compare equal instead of throwing.
        If Not System.IO.File.Exists(AG_sJournal) Then Return New String() {}
        Return System.IO.File.ReadAllLines(AG_sJournal)
    End Function

    <Fact>
    Public Sub ApplicazioneConnetteEChiude()
        Dim Albatros As AlbatrosApp = Avvia(2)
        Assert.True(Albatros.ChiudeApplicazione())
        ' In mode 2 the lists are opened once at connection, and ChiudeApplicazione journals only
        ' the disconnect.
        Assert.Equal(New String() {"Connect -> True", "OpenWscLists -> 1", "Disconnect"}, Journal())
    End Sub

    <Fact>
    Public Sub DispositiviArrivanoAlControllo()
        Dim Albatros As AlbatrosApp = Avvia(0)
        Albatros.AG_bDebug2 = True ' Barcode non lo attiva: senza guasti e' l'unico modo di avere righe di debug
        Assert.True(Albatros.ImpostaDispositivo(5, "M1", "G1", "S1", "D5"))
        Assert.True(Albatros.SettaDispositivo(5, 1))
        Assert.True(Albatros.SettaDispositivoStringa(5, "AB"))
        Assert.True(Albatros.SettaDispositivoDouble(5, 2.5))
        Assert.Equal(New String() {"Connect -> True", "Bind M1/G1/S1/D5 -> True", "Value M1/G1/S1/D5 = 1 (Int32)",
                                   "Value M1/G1/S1/D5 = AB (String)", "Value M1/G1/S1/D5 = 2.5 (Double)"}, Journal())
        ' Three debug lines are expected, and the third comes from SettaDispositivoDouble with
        ' device index 5.
        Dim aDebug As String() = System.IO.File.ReadAllLines(AG_sDir & "DebugAlbatros.txt")
        Assert.Equal(3, aDebug.Length)
        Assert.EndsWith(";OLE SettaDispositivoDouble 5 - ", aDebug(2))
    End Sub

    <Fact>
    Public Sub AccodaStandard()
        Dim Albatros As AlbatrosApp = Avvia(0)
        ' Standard mode returns 1 when queued. The journal numbers queued items across Enqueue and
        ' EnqueueFile, giving (1) then (2).
        Assert.Equal(1, Albatros.Accoda("P1.pgm?pezzo?600?400?18?0?", 0))
        Assert.Equal(1, Albatros.AccodaLista("L1.lst", 0))
        Assert.Equal(New String() {"Connect -> True", "Enqueue 0 P1.pgm?pezzo?600?400?18?0? -> queued (1)",
                                   "EnqueueFile 0 L1.lst -> queued (2)"}, Journal())
    End Sub

    <Fact>
    Public Sub ComandiMacchina()
        Dim Albatros As AlbatrosApp = Avvia(0)
        Assert.True(Albatros.Inizia())
        Assert.True(Albatros.Interrompe())
        Assert.True(Albatros.Ferma())
        ' Resetta(1) is journaled on list 0, like the other commands in this mode.
        Assert.True(Albatros.Resetta(1))
        Assert.Equal(New String() {"Connect -> True", "Start 0 -> True", "Hold 0 -> True", "Stop 0 -> True", "Reset 0 -> True"}, Journal())
    End Sub

    <Fact>
    Public Sub ListeWSC()
        Dim Albatros As AlbatrosApp = Avvia(2)
        ' GetWSCExeList opens the lists a second time, hence the two OpenWscLists lines, and
        ' returns list 1.
        Dim nLista As Integer = Albatros.GetWSCExeList()
        Assert.Equal(1, Albatros.Accoda("P1.pgm?", nLista))
        Assert.True(Albatros.Inizia())
        Assert.True(Albatros.GetWSCListInRun(nLista))
        Assert.True(Albatros.Ferma())
        Assert.False(Albatros.GetWSCListInRun(nLista))
        Assert.True(Albatros.WSCChiudeListe())
        Assert.Equal(New String() {"Connect -> True", "OpenWscLists -> 1", "OpenWscLists -> 1", "Enqueue 1 P1.pgm? -> queued (1)",
                                   "Start 1 -> True", "IsRunning 1 -> True", "Stop 1 -> True", "IsRunning 1 -> False", "CloseWscLists -> True"}, Journal())
    End Sub

    <Fact>
    Public Sub NotificaBlocco()
        Dim Notifica As New NotifyAlbatros()
        Dim nEventi As Integer
        AddHandler Notifica.Sincronize, Sub() nEventi += 1
        ' A 1×7 array; only column 6 carries the block value read here.
        Dim Dati(0, 6) As Object
        Dati(0, 6) = "PEZZO1"
        Notifica.AG_nNotifica = 2
        Notifica.OnBlockChange(Dati)
        Notifica.AG_nNotifica = 3
        ' With notification 3 the asserts show no event and no value stored, so nEventi stays at
        ' the 1 raised by notification 2.
        Notifica.OnBlockChange(Dati)
        Assert.Equal("PEZZO1", Notifica.AG_sValoreNotifica2)
        Assert.Null(Notifica.AG_sValoreNotifica1)
        Assert.Equal(1, nEventi)
    End Sub

    ' Un file di debug che non si puo' scrivere (qui una cartella) non fa ripetere una scrittura riuscita
    <Fact>
    Public Sub DebugNonScrivibile_ScritturaRiuscitaNonRipetuta()
        Dim Albatros As AlbatrosApp = Avvia(0)
        Albatros.SettaDebug(False)
        Albatros.AG_bDebug2 = True
        ' Pointing the debug file at a directory makes every debug write fail.
        Albatros.AG_sFileDebug = AG_sDir
        Assert.True(Albatros.ImpostaDispositivo(5, "M1", "G1", "S1", "D5"))
        ' And, unlike AndAlso, runs all three calls even if one returns False. The task with a
        ' 5-second wait turns an endless retry into a failed assert instead of a hung run.
        Dim Scritture As Task(Of Boolean) = Task.Run(Function() Albatros.SettaDispositivo(5, 1) And Albatros.SettaDispositivoStringa(5, "AB") And Albatros.SettaDispositivoDouble(5, 2.5))
        Assert.True(Scritture.Wait(5000), "la scrittura riuscita viene ripetuta senza fine")
        Assert.True(Scritture.Result)
        ' Exactly three Value lines mean no successful send was repeated.
        Assert.Equal(3, Journal().Count(Function(r) r.StartsWith("Value ")))
    End Sub

    <Fact>
    Public Sub DispositivoNonImpostato_NonArrivaEdEsce()
        Dim Albatros As AlbatrosApp = Avvia(0)
        Assert.True(Albatros.SettaDispositivo(7, 1))
        ' Index 7 was never bound, yet SettaDispositivo returns True. Entry 1, right after
        ' Connect, records that nothing was sent.
        Assert.Equal("Value (unbound) = 1 (Int32) -> not sent: unbound", Journal()(1))
    End Sub

    <Fact>
    Public Sub DispositivoFuoriIntervallo_False()
        Dim Albatros As AlbatrosApp = Avvia(0)
        Assert.False(Albatros.ImpostaDispositivo(400, "M1", "G1", "S1", "D1"))
        Assert.False(Albatros.SettaDispositivoDouble(0, 1.5))
        ' Indexes 400 and 0 are rejected before anything reaches the journal.
        Assert.Equal(New String() {"Connect -> True"}, Journal())
    End Sub

    <Fact>
    Public Sub ControlloIrraggiungibile_ApplicazioneFalse()
        Environment.SetEnvironmentVariable("CNCBOARD_JOURNAL", Nothing)
        Assert.False(New AlbatrosApp().Applicazione())
    End Sub

    <Fact>
    Public Sub NonConnesso_NienteArriva()
        Dim Albatros As AlbatrosApp = Avvia(0)
        Assert.True(Albatros.ImpostaDispositivo(5, "M1", "G1", "S1", "D5"))
        Albatros.ChiudeApplicazione()
        Assert.True(Albatros.SettaDispositivo(5, 1))
        Assert.Equal(0, Albatros.Accoda("P1.pgm?", 0))
        Assert.False(Albatros.Inizia())
        ' Skip(3) drops Connect, Bind and Disconnect. After closing, SettaDispositivo still
        ' returns True, while Accoda returns 0 and Inizia returns False.
        Assert.Equal(New String() {"Value M1/G1/S1/D5 = 1 (Int32) -> not sent: not connected", "Enqueue 0 P1.pgm? -> not connected",
                                   "Start 0 -> False"}, Journal().Skip(3).ToArray())
    End Sub

    ' CNC2000 (1) e BKeeper (3): 2 = accodato, -1 = occupato per un momento dopo un comando (frmMain.AccodaEtichetta.cs riprova)
    <Theory>
    <InlineData(1)>
    <InlineData(3)>
    Public Sub CNC2000BKeeper_AccodatoOccupato(ByVal nModo As Integer)
        Dim Albatros As AlbatrosApp = Avvia(nModo)
        Assert.Equal(2, Albatros.Accoda("P1", 0))
        Albatros.Inizia()
        Assert.Equal(-1, Albatros.AccodaLista("L1.lst", 0))
        Albatros.Ritardo(300)
        Assert.Equal(2, Albatros.AccodaLista("L1.lst", 0))
        ' Skip(3) drops Connect, the P1 enqueue and Start, so in modes 1 and 3 no WSC lists are
        ' opened. The busy attempt is not numbered, and the retry is queued as (2) after P1's (1).
        Assert.Equal(New String() {"EnqueueFile 0 L1.lst -> busy", "EnqueueFile 0 L1.lst -> queued (2)"}, Journal().Skip(3).ToArray())
    End Sub
End Class
