''' <summary>
''' Runs a CRechner as the program does: StarteRechnung on a BackgroundWorker that reports
''' progress and supports cancellation. Returns the DoWork arguments once the worker completed.
''' </summary>
Public Module Lauf

    ''' <summary>
    ''' Spans 1 to 10 in steps of 1, then to 40 in steps of 5: fewer spans than the program's, so
    ''' the runs stay short.
    ''' </summary>
    Public Function Stufen() As CStuetzweitenstufen
        Return New CStuetzweitenstufen From {New CStuetzweitenstufe(1, 10, 1), New CStuetzweitenstufe(10, 40, 5)}
    End Function

    ''' <summary>
    ''' The reference wagons, computed once for all tests that compare a wagon with them.
    ''' </summary>
    Public ReadOnly Property Daten As CDatenSchicht
        Get
            SyncLock _sperre
                If _daten Is Nothing Then
                    Dim d As New CDatenSchicht With {.MeineStuetzweitenstufen = Stufen()}
                    RefErgebnis = Rechne(New CRechner(d.Referenzwagenliste, d.ReferenzwagenlisteCMod, d.MeineStuetzweitenstufen, 3, 4)).Result
                    _daten = d
                End If
                Return _daten
            End SyncLock
        End Get
    End Property
    Private _daten As CDatenSchicht
    Public RefErgebnis As Object
    Private ReadOnly _sperre As New Object

    Public Function Rechne(ByVal r As CRechner, Optional ByVal abbrechen As Boolean = False) As DoWorkEventArgs

        Dim bw As New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
        Dim arbeit As DoWorkEventArgs = Nothing
        Dim fehler As Exception = Nothing
        Dim fertig As New ManualResetEventSlim
        AddHandler bw.DoWork, Sub(s, e)
                                  arbeit = e
                                  If abbrechen Then bw.CancelAsync()
                                  r.StarteRechnung(bw, e)
                                  e.Cancel = bw.CancellationPending
                              End Sub
        AddHandler bw.RunWorkerCompleted, Sub(s, e)
                                              fehler = e.Error
                                              fertig.Set()
                                          End Sub
        ' Without a context of the test runner the completion is raised on the thread pool.
        Dim kontext = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            bw.RunWorkerAsync()
        Finally
            SynchronizationContext.SetSynchronizationContext(kontext)
        End Try
        fertig.Wait()
        If fehler IsNot Nothing Then Throw New Exception("Rechnung fehlgeschlagen", fehler)
        Return arbeit

    End Function

    ''' <summary>
    ''' A wagon with the D4 reference wagon's geometry: own weight 20 t, payload 70 t.
    ''' </summary>
    Public Function D4Wagen(Of T As {CWagen, New})() As T
        Dim w As New T With {.Name = "D4", .AbstandEndPuffer = 1.5}
        For Each a In {1.5, 1.8, 4.65, 1.8}
            w.Achsen.Add(New CAchse(a, 5, 17.5))
        Next
        Return w
    End Function

    Public Function Endloszug(ByVal w As CWagen) As CZug
        Dim z As New CZug With {.Name = w.Name, .MeineStuetzweitenstufen = Daten.MeineStuetzweitenstufen}
        z.WagenListe.Add(w)
        Return z
    End Function

    Public Function RechneZug(ByVal z As CZug) As DoWorkEventArgs
        Return Rechne(New CRechner(z, Daten.Referenzwagenliste, Daten.ReferenzwagenlisteCMod, 3, 4))
    End Function

End Module
