''' <summary>
''' Exercises CRechner through the Lauf helpers and checks four things: reference-wagon maxima per
''' span, load limits for wagons, vehicles and whole trains, span scans, and cancellation. Most
''' tests read the shared Daten, so the reference wagons are calculated only once per test process.
''' Tests that need reference wagons that were never calculated build their own CDatenSchicht.
''' Results come either from the DoWorkEventArgs Result ("RefWagen", "Zug", or a list of position/MQ
''' pairs) or from the wagon and train objects the calculator fills in.
''' </summary>
Public Class RechnerTests

    ''' <summary>
    ''' These are the spans the Stufen steps produce: 1 to 10 in steps of 1, then 15 to 40 in steps
    ''' of 5, sixteen in all. Index 11 is span 20 and index 15 is span 40.
    ''' </summary>
    Private Shared ReadOnly Spannweiten As Double() = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 15, 20, 25, 30, 35, 40}

    ''' <summary>
    ''' A class is governed by the larger of its moment and shear ratios, so M 1.2 and Q 1.1 give
    ''' 1.2.
    ''' </summary>
    Private Shared Function MaxRatio(ByVal l As CLastgrenzraster, ByVal kl As Integer) As Double
        Return Math.Max(l.maxRatioM(kl), l.maxRatioQ(kl))
    End Function

    <Fact>
    Public Sub Referenzwagen_haben_Werte_fuer_jede_Stuetzweite()
        Dim d = Daten
        ' Reading Daten on the line above guarantees the single reference run has already set
        ' RefErgebnis.
        Assert.Equal("RefWagen", RefErgebnis)
        ' The twelve classes are in this order, so index 8 is D4 and index 9 is D4xL; later tests
        ' rely on these indices.
        Assert.Equal({"A", "B1", "B2", "C2", "C3", "C4", "D2", "D3", "D4", "D4xL", "E4", "E5"}, d.Referenzwagenliste.Select(Function(w) w.Klasse))
        For Each w In d.Referenzwagenliste.Concat(d.ReferenzwagenlisteCMod)
            Assert.Equal(Spannweiten, w.MaxWerteListe.Select(Function(m) m.Stuetzweite))
        Next
        ' Span 1 carries one axle only: M = P L / 4 at mid-span, Q = P on a support.
        Dim a = d.Referenzwagenliste(0)
        ' The asserted values imply an axle load of 16 t: M = 16 · 1 / 4 = 4 and Q = 16.
        Assert.Equal(4.0, a.MaxWerteListe(0).maxM_EG, 2)
        Assert.Equal(16.0, a.MaxWerteListe(0).maxQ_EG, 6)
        ' Span 40 under the endless train is close to the load per metre: p L^2 / 8 = 1000.
        Assert.InRange(a.MaxWerteListe(15).maxM_EG, 990, 1030)
    End Sub

    <Fact>
    Public Sub D4_Wagen_behaelt_seine_Nutzlast_nur_bis_zu_seiner_Klasse()
        ' Four axles of 5 t own weight and 17.5 t payload each give 20 t empty and 70 t payload,
        ' 90 t in total.
        Dim w = D4Wagen(Of CGueterwagen)()
        Assert.Equal("Zug", RechneZug(Endloszug(w)).Result)
        Dim lg = w.Lastgrenzraster
        ' The wagon's own class D4 and the D4xL class at index 9 keep the full 70 t payload.
        Assert.Equal(70, lg.Lastgrenzen(8))
        Assert.Equal(70, lg.Lastgrenzen(9))
        ' Above 1 the total weight is scaled down by the ratio, less the own weight, floored to 0.1 t.
        For kl = 0 To 2
            Assert.True(MaxRatio(lg, kl) > 1)
            ' Worked example: a ratio of 1.3 gives 90 / 1.3 = 69.2308, minus 20 = 49.2308, floored
            ' to 49.2 t.
            Assert.Equal(Math.Floor((Math.Round(90 / MaxRatio(lg, kl), 4) - 20) * 10) / 10, lg.Lastgrenzen(kl))
            Assert.True(lg.Lastgrenzen(kl) < 70)
        Next
    End Sub

    <Fact>
    Public Sub Unsymmetrischer_Wagen_nimmt_das_Groesste_der_drei_Achsanordnungen()
        ' Slot 0 holds the symmetric run and slot 1 the unsymmetric one.
        Dim maxM(1) As List(Of Double)
        For Each symmetrisch In {True, False}
            Dim w As New CGueterwagen With {.AbstandEndPuffer = 1.5, .IstSymmetrisch = symmetrisch}
            ' Light 5 t payloads sit at one end and heavy 20 t payloads at the other, so the
            ' wagon's orientation changes the loading.
            For Each a In {New CAchse(1.5, 5, 5), New CAchse(1.8, 5, 5), New CAchse(6, 5, 20), New CAchse(1.8, 5, 20)}
                w.Achsen.Add(a)
            Next
            RechneZug(Endloszug(w))
            maxM(If(symmetrisch, 0, 1)) = w.MaxWerteListe.Select(Function(m) m.maxM).ToList()
        Next
        ' Heavy ends meet when the wagon is turned, so some span gets a larger moment.
        For i = 0 To Spannweiten.Length - 1
            ' The 0.1 % margin absorbs rounding differences between the two runs.
            Assert.True(maxM(1)(i) >= maxM(0)(i) * 0.999)
        Next
        ' At least one span must be more than 1 % larger, otherwise the extra orientations would
        ' have no effect.
        Assert.Contains(Enumerable.Range(0, Spannweiten.Length), Function(i) maxM(1)(i) > maxM(0)(i) * 1.01)
    End Sub

    <Fact>
    Public Sub Bestehender_Wagen_nimmt_fuer_C2_bis_C4_die_kleinere_Ratio_der_modifizierten_Liste()
        Dim neu = D4Wagen(Of CGueterwagen)()
        Dim bestehend = D4Wagen(Of CGueterwagen)()
        bestehend.IstBestehender = True
        RechneZug(Endloszug(neu))
        RechneZug(Endloszug(bestehend))
        Dim kleiner = False
        For i = 0 To Spannweiten.Length - 1
            For kl = 0 To 11
                Dim n = neu.MaxWerteListe(i).ratioM(kl)
                Dim b = bestehend.MaxWerteListe(i).ratioM(kl)
                ' Indices 3 to 5 are C2, C3 and C4 in the class order checked at the start.
                If kl >= 3 And kl <= 5 Then
                    Assert.True(b <= n)
                    kleiner = kleiner Or b < n
                Else
                    Assert.Equal(n, b)
                End If
            Next
        Next
        ' At least one strict decrease is required, so the modified list must actually lower some
        ' ratio.
        Assert.True(kleiner)
    End Sub

    <Fact>
    Public Sub Ohne_gerechnete_Referenzwagen_bleibt_das_Lastgrenzraster_leer()
        ' The reference wagons of this fresh data layer are never calculated, so there is nothing
        ' to compare the wagon against.
        Dim d As New CDatenSchicht With {.MeineStuetzweitenstufen = Stufen()}
        Dim w = D4Wagen(Of CGueterwagen)()
        Dim z = Endloszug(w)
        Rechne(New CRechner(z, d.Referenzwagenliste, d.ReferenzwagenlisteCMod, 3, 4))
        Assert.All(w.Lastgrenzraster.Lastgrenzen, Sub(x) Assert.Equal(0, x))
    End Sub

    <Fact>
    Public Sub Fahrzeug_senkt_die_Nutzlast_bis_die_Ratio_hoechstens_1_ist()
        Dim f = D4Wagen(Of CFahrzeug)()
        Dim z = Endloszug(f)
        RechneZug(z)
        Dim lg = f.Lastgrenzraster
        For kl = 0 To 11
            ' Class 9 is skipped because its limit drops to 0, as asserted further down.
            If kl = 9 Then Continue For
            Assert.True(MaxRatio(lg, kl) <= 1, "Klasse " & kl)
            Assert.InRange(lg.Lastgrenzen(kl), 0, 70)
            ' Each class holds exactly one maxima entry per span.
            Assert.Equal(Spannweiten.Length, f.arrMaxWerteListe(kl).Count)
        Next
        Assert.Equal(70, lg.Lastgrenzen(8))
        Assert.True(lg.Lastgrenzen(0) < 70)
        Assert.Equal(0, lg.Lastgrenzen(9))
        ' The runs load a copy of the train; the vehicle keeps its payload.
        Assert.Equal(70, z.GetNutzlast, 6)
    End Sub

    <Fact>
    Public Sub Ganzer_Zug_gibt_die_groesste_Ratio_je_Klasse()
        Dim z = Endloszug(D4Wagen(Of CGueterwagen)())
        z.WagenListe.Add(D4Wagen(Of CGueterwagen)())
        ' With the endless flag cleared, the train is exactly these two wagons.
        z.IstEndloszug = False
        Assert.Equal("Zug", RechneZug(z).Result)
        For kl = 0 To 11
            ' For a whole train the limit grid stores the governing ratio itself, not a payload.
            Assert.Equal(MaxRatio(z.Lastgrenzraster, kl), z.Lastgrenzraster.Lastgrenzen(kl))
        Next
        ' Two wagons weigh less than the endless train of the same wagon.
        Assert.InRange(z.Lastgrenzraster.Lastgrenzen(8), 0.5, 1)
    End Sub

    <Fact>
    Public Sub Stuetzweite_liefert_Lastabstand_mit_M_und_Q()
        Dim d4 = Daten.Referenzwagenliste(8)
        Dim bei20 = d4.MaxWerteListe(11)
        ' This constructor scans a single 20 m span and returns position/MQ pairs.
        Dim einzeln = CType(Rechne(New CRechner(Endloszug(d4), 20, 3, 4)).Result, List(Of KeyValuePair(Of Double, CRechner.MQ)))
        ' The scan reaches the same maxima as the span's calculation.
        Assert.Equal(bei20.maxM_EG, einzeln.Max(Function(p) p.Value.M), 6)
        Assert.Equal(bei20.maxQ_EG, einzeln.Max(Function(p) p.Value.Q), 6)

        Dim bereich = CType(Rechne(New CRechner(Endloszug(d4), 20, -10, 30, 0.5, 3, 4)).Result, List(Of KeyValuePair(Of Double, CRechner.MQ)))
        ' Positions run from -10 to 30 in steps of 0.5: 40 / 0.5 = 80 steps, plus the start, gives
        ' 81.
        Assert.Equal(81, bereich.Count)
        Assert.Equal(-10, bereich.First.Key)
        Assert.Equal(30, bereich.Last.Key)
        Assert.All(bereich, Sub(p)
                                ' The tiny tolerance allows for floating-point differences against
                                ' the span maxima.
                                Assert.InRange(p.Value.M, 0, bei20.maxM_EG + 0.000001)
                                Assert.InRange(p.Value.Q, 0, bei20.maxQ_EG + 0.000001)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Abbruch_beendet_jede_Rechnung()
        Dim d As New CDatenSchicht With {.MeineStuetzweitenstufen = Stufen()}
        ' Passing True calls CancelAsync before StarteRechnung starts, so cancellation is already
        ' pending from the start.
        Dim e = Rechne(New CRechner(d.Referenzwagenliste, d.ReferenzwagenlisteCMod, d.MeineStuetzweitenstufen, 3, 4), True)
        Assert.True(e.Cancel)
        Assert.All(d.Referenzwagenliste, Sub(w) Assert.Null(w.MaxWerteListe))

        Dim w4 = D4Wagen(Of CGueterwagen)()
        Assert.True(Rechne(New CRechner(Endloszug(w4), Daten.Referenzwagenliste, Daten.ReferenzwagenlisteCMod, 3, 4), True).Cancel)
        ' After cancellation the list is empty rather than Nothing, unlike the reference wagons
        ' above.
        Assert.Empty(w4.MaxWerteListe)
        Assert.All(w4.Lastgrenzraster.Lastgrenzen, Sub(x) Assert.Equal(0, x))

        ' The span scans stop early and keep what they found: no shear values, or nothing at all.
        Dim einzeln = Rechne(New CRechner(Endloszug(D4Wagen(Of CGueterwagen)()), 20, 3, 4), True)
        Assert.DoesNotContain(CType(einzeln.Result, List(Of KeyValuePair(Of Double, CRechner.MQ))), Function(p) p.Value.Q > 0)
        Dim bereich = Rechne(New CRechner(Endloszug(D4Wagen(Of CGueterwagen)()), 20, -10, 30, 0.5, 3, 4), True)
        Assert.Empty(CType(bereich.Result, List(Of KeyValuePair(Of Double, CRechner.MQ))))
    End Sub

End Class
