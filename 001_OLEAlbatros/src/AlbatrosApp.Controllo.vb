Partial Public Class AlbatrosApp
    ''' <summary>
    ''' AG_bDebug gates ScriveDebug and the failure-path log entries of SettaDispositivoDouble and
    ''' SettaDispositivoStringa, and SettaDebug sets it. AG_bDebug2 separately gates the entries
    ''' written after a device write that did not throw.
    ''' </summary>
    Public AG_bDebug As Boolean
    Public AG_bDebug2 As Boolean
    ''' <summary>
    ''' Full path of the log file shared by every debug entry in the class. SettaDirDebug sets it,
    ''' and every entry is appended to this one file.
    ''' </summary>
    Public AG_sFileDebug As String = ""
    ''' <summary>
    ''' Pause in milliseconds that the two SettaDispositivo methods pass to Ritardo before retrying
    ''' a failed write. With 0 the retries run back to back.
    ''' </summary>
    Public AG_nRitardo As Integer

    ' Scheda del controllo: tutte le chiamate (thread seriale e thread UI) passano da SyncLock AG_Scheda
    Public AG_Scheda As New CncBoard()
    Public AG_bAlbatrosLister As Boolean
    Public AG_bAlbatros As Boolean
    Public AG_bAlbatrosWindows7 As Boolean
    Public AG_bAlbatros32 As Boolean
    Public AG_bListerGenesis As Boolean
    ' 0 standard, 1 CNC2000, 2 WSC, 3 BKeeper
    Public AG_nModo As Integer
    ''' <summary>
    ''' Holds the list number last returned by OpenWscLists, from Applicazione in mode 2 or from
    ''' GetWSCExeList. Inizia, Interrompe and Ferma pass it through Lista, so in mode 2 they act on
    ''' that list and in any other mode on list 0.
    ''' </summary>
    Public AG_nListaWSC As Integer

    ''' <summary>
    ''' Thread.Sleep blocks whichever thread calls it, including the UI thread when a retry loop
    ''' runs there.
    ''' </summary>
    Public Sub Ritardo(ByVal nMs As Integer)
        System.Threading.Thread.Sleep(nMs)
    End Sub
    Public Sub SettaDebug(ByVal b As Boolean)
        AG_bDebug = b
    End Sub
    Public Sub SettaDirDebug(ByVal s As String)
        ' The file name is joined to the argument as it is, with no separator added. The argument
        ' must already end with a path separator, or the name is fused onto the last folder name.
        AG_sFileDebug = s & "DebugAlbatros.txt"
    End Sub
    Public Sub SettaRitardo(ByVal n As Integer)
        AG_nRitardo = n
    End Sub
    Public Sub SettaAlbatrosLister(ByVal b As Boolean)
        AG_bAlbatrosLister = b
    End Sub
    Public Sub SettaAlbatros(ByVal b As Boolean)
        AG_bAlbatros = b
    End Sub
    Public Sub SettaAlbatrosWindows7(ByVal b As Boolean)
        AG_bAlbatrosWindows7 = b
    End Sub
    Public Sub SettaAlbatros32(ByVal b As Boolean)
        AG_bAlbatros32 = b
    End Sub
    ''' <summary>
    ''' AG_nModo should be set before Applicazione, because Applicazione reads it to decide whether
    ''' to open the WSC lists. Lista and RitornoAccoda read it on every call.
    ''' </summary>
    Public Sub SettaAlbatros_CNC2000_WSC(ByVal n As Integer)
        AG_nModo = n
    End Sub
    Public Sub ListerGenesis()
        AG_bListerGenesis = True
    End Sub

    Private Sub ScriveDebug(ByVal sRiga As String)
        ' Only the method name and its argument are logged, never the exception text. This runs
        ' inside callers' Catch blocks, so if WriteAllText throws, the exception leaves the public
        ' method instead of becoming a False or 0 result. SyncLock still releases the lock on the
        ' way out.
        If AG_bDebug = True Then My.Computer.FileSystem.WriteAllText(AG_sFileDebug, Now.ToString & ";" & Now.Millisecond.ToString & ";OLE " & sRiga & " - " & vbCrLf, True)
    End Sub

    ' Fuori da WSC il numero di lista non conta: si usa la lista 0 del controllo
    Private Function Lista(ByVal nLista As Integer) As Integer
        ' Example: in mode 2 Lista(3) returns 3. In modes 0, 1 and 3 Lista(3) returns 0, so every
        ' list number collapses onto list 0.
        If AG_nModo = 2 Then Return nLista
        Return 0
    End Function

    ' Esito della scheda: 1 accodato, 0 non accodato, -1 occupata.
    ' CNC2000/BKeeper: 2 accodato, -1 occupata (il chiamante riprova), 0 non accodato; standard/WSC: 0 non accodato
    Private Function RitornoAccoda(ByVal nEsito As Integer) As Integer
        ' Example: in mode 3 an esito of 1 becomes 2, -1 stays -1 and 0 stays 0. Any other value
        ' also passes through unchanged. In modes 0 and 2 an esito of 1 stays 1, and everything
        ' else, -1 included, becomes 0, so a busy board looks the same as a rejected line.
        If AG_nModo = 1 Or AG_nModo = 3 Then
            If nEsito = 1 Then Return 2
            Return nEsito
        End If
        If nEsito = 1 Then Return 1
        Return 0
    End Function

    Public Function Applicazione() As Boolean
        SyncLock AG_Scheda
            Try
                ' When Connect fails, the WSC lists are not opened and AG_nListaWSC keeps its
                ' previous value.
                If AG_Scheda.Connect() = False Then Return False
                If AG_nModo = 2 Then AG_nListaWSC = AG_Scheda.OpenWscLists()
                Return True
            Catch ex As System.Exception
                ScriveDebug("Applicazione")
                Return False
            End Try
        End SyncLock
    End Function
    Public Function ChiudeApplicazione() As Boolean
        SyncLock AG_Scheda
            Try
                AG_Scheda.Disconnect()
                Return True
            Catch ex As System.Exception
                ScriveDebug("ChiudeApplicazione")
                Return False
            End Try
        End SyncLock
    End Function

    Public Function ImpostaDispositivo(ByVal nDispositivo As Integer, ByVal sMacchina As String, ByVal sGruppo As String, ByVal sSottoGruppo As String, ByVal sDispositivo As String) As Boolean
        ' Dispositivo1..Dispositivo399: un numero fuori da questi campi restituisce False
        Dim Campo As System.Reflection.FieldInfo = Me.GetType().GetField("Dispositivo" & nDispositivo.ToString)
        If Campo Is Nothing Then Return False
        SyncLock AG_Scheda
            Try
                ' If the field does not hold a CncDevice, CType throws; the catch logs the number
                ' and the method returns False.
                Return AG_Scheda.Bind(CType(Campo.GetValue(Me), CncDevice), sMacchina, sGruppo, sSottoGruppo, sDispositivo)
            Catch ex As System.Exception
                ScriveDebug("ImpostaDispositivo " & nDispositivo.ToString)
                Return False
            End Try
        End SyncLock
    End Function

    ' Come SettaDispositivo: il campo DispositivoN e' cercato per nome invece che con 399 Case
    Public Function SettaDispositivoDouble(ByVal nDispositivo As Integer, ByVal dValore As Double) As Boolean
        ' The field is looked up once, before the loop, so every retry writes to the same field.
        Dim Campo As System.Reflection.FieldInfo = Me.GetType().GetField("Dispositivo" & nDispositivo.ToString)
        Do
            Try
                ' When Campo is Nothing, nothing is written and the loop ends on its first pass,
                ' so the function returns False with no pause.
                If Not Campo Is Nothing Then CType(Campo.GetValue(Me), CncDevice).Value = dValore
                If AG_bDebug2 = True Then
                    Try
                        My.Computer.FileSystem.WriteAllText(AG_sFileDebug, Now.ToString & ";" & Now.Millisecond.ToString & ";OLE SettaDispositivoDouble " & nDispositivo.ToString & " - " & vbCrLf, True)
                    Catch
                    End Try
                End If
                Exit Do
            Catch ex As System.Exception
                If AG_bDebug = True Then My.Computer.FileSystem.WriteAllText(AG_sFileDebug, Now.ToString & ";" & Now.Millisecond.ToString & ";OLE SettaDispositivoDouble " & nDispositivo.ToString & " - " & vbCrLf, True)
                Ritardo(AG_nRitardo)
            End Try
        Loop
        ' The result depends only on whether the field exists. A write that keeps throwing never
        ' reaches this line.
        Return Not Campo Is Nothing
    End Function

    Public Function Accoda(ByVal sRiga As String, ByVal nLista As Integer) As Integer
        SyncLock AG_Scheda
            Try
                ' Example: in mode 1, an Enqueue result of -1 reaches the caller as -1 so it can
                ' retry. An exception from Enqueue is logged and reported as 0, the same as not
                ' queued.
                Return RitornoAccoda(AG_Scheda.Enqueue(Lista(nLista), sRiga))
            Catch ex As System.Exception
                ScriveDebug("Accoda " & sRiga)
                Return 0
            End Try
        End SyncLock
    End Function
    Public Function AccodaLista(ByVal sFileLista As String, ByVal nLista As Integer) As Integer
        SyncLock AG_Scheda
            Try
                Return RitornoAccoda(AG_Scheda.EnqueueFile(Lista(nLista), sFileLista))
            Catch ex As System.Exception
                ScriveDebug("AccodaLista " & sFileLista)
                Return 0
            End Try
        End SyncLock
    End Function

    Public Function Inizia() As Boolean
        SyncLock AG_Scheda
            Try
                ' The list is not a parameter here: it comes from AG_nListaWSC through Lista, as
                ' in Interrompe and Ferma.
                Return AG_Scheda.Start(Lista(AG_nListaWSC))
            Catch ex As System.Exception
                ScriveDebug("Inizia")
                Return False
            End Try
        End SyncLock
    End Function
    Public Function Interrompe() As Boolean
        SyncLock AG_Scheda
            Try
                Return AG_Scheda.Hold(Lista(AG_nListaWSC))
            Catch ex As System.Exception
                ScriveDebug("Interrompe")
                Return False
            End Try
        End SyncLock
    End Function
    Public Function Ferma() As Boolean
        SyncLock AG_Scheda
            Try
                Return AG_Scheda.Stop(Lista(AG_nListaWSC))
            Catch ex As System.Exception
                ScriveDebug("Ferma")
                Return False
            End Try
        End SyncLock
    End Function
    Public Function Resetta(ByVal nLista As Integer) As Boolean
        SyncLock AG_Scheda
            Try
                ' Unlike Inizia, Interrompe and Ferma, Resetta takes its list from the caller,
                ' still mapped through Lista.
                Return AG_Scheda.Reset(Lista(nLista))
            Catch ex As System.Exception
                ScriveDebug("Resetta " & nLista.ToString)
                Return False
            End Try
        End SyncLock
    End Function

    Public Function GetWSCExeList() As Integer
        SyncLock AG_Scheda
            Try
                ' This overwrites AG_nListaWSC, so later calls to Inizia, Interrompe and Ferma in
                ' mode 2 target the list returned here.
                AG_nListaWSC = AG_Scheda.OpenWscLists()
                Return AG_nListaWSC
            Catch ex As System.Exception
                ScriveDebug("GetWSCExeList")
                Return 0
            End Try
        End SyncLock
    End Function
    Public Function GetWSCListInRun(ByVal nLista As Integer) As Boolean
        SyncLock AG_Scheda
            Try
                ' nLista goes to IsRunning as given, without passing through Lista, so in every
                ' mode the caller's number is used.
                Return AG_Scheda.IsRunning(nLista)
            Catch ex As System.Exception
                ScriveDebug("GetWSCListInRun " & nLista.ToString)
                Return False
            End Try
        End SyncLock
    End Function
    Public Function WSCChiudeListe() As Boolean
        SyncLock AG_Scheda
            Try
                ' AG_nListaWSC is not cleared here, so a later Inizia still passes the last list
                ' number that was opened.
                Return AG_Scheda.CloseWscLists()
            Catch ex As System.Exception
                ScriveDebug("WSCChiudeListe")
                Return False
            End Try
        End SyncLock
    End Function
End Class
