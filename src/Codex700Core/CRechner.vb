''' <summary>
''' Computes the largest bending moments and support shear forces that a train of axle loads
''' produces on a simply supported span, stepped over a range of spans, and turns them into ratios
''' against reference wagons per load class. A constructor overload fixes the mode, and
''' StarteRechnung, run on a BackgroundWorker, dispatches to that mode and sets e.Result. Each run
''' first lays the axles out into the shared _achsListe with ErzeugeAchsliste, then sweeps that list
''' across each span with RechneZug and RechneStuetzweite. RechneMaxM and RechneMaxQ record the
''' largest values into the CMaxWerte entries as a side effect. RechneLastgrenzraster then divides
''' those maxima by the reference wagons' self-weight maxima at the same list index, so the
''' reference wagons must first have been calculated in Referenzwagen mode over the same span
''' stages.
''' </summary>
Public Class CRechner

    ''' <summary>
    ''' Exponent for the finest refinement step in RechneStuetzweite: the step stops shrinking once
    ''' it is at or below 10^-value, so 3 gives 0.001.
    ''' </summary>
    Private ReadOnly _schrittweitenbeschraenkung As Integer
    ''' <summary>
    ''' Number of decimals every M and Q ratio is rounded to in the RechneLastgrenzraster overloads,
    ''' before the per-class maxima are taken.
    ''' </summary>
    Private ReadOnly _ratioRunden As Integer
    ''' <summary>
    ''' Axle positions, with self weight and payload, that RechneMaxM and RechneMaxQ move across the
    ''' span. Each ErzeugeAchsliste overload clears and refills it, and
    ''' RechneZugMitUnsymmetrischenWagen replaces it for each arrangement, so it must be built
    ''' before any span is calculated.
    ''' </summary>
    Private _achsListe As New List(Of CAchse)
    ''' <summary>
    ''' The number of decimals that Math.Round keeps for positions and span steps.
    ''' </summary>
    Private Const Nachkommastellen As Integer = 10
    ''' <summary>
    ''' Set by StarteRechnung. Every calculation method reports progress and polls
    ''' CancellationPending through it, so none of them may run before StarteRechnung.
    ''' </summary>
    Private _worker As System.ComponentModel.BackgroundWorker
    Private _e As System.ComponentModel.DoWorkEventArgs
    ''' <summary>
    ''' Reference wagons indexed by load class 0 to 11. Their MaxWerteListe entries are the divisors
    ''' in RechneLastgrenzraster. The two single-span constructors do not set this field.
    ''' </summary>
    Private ReadOnly _refWagenListe As CReferenzwagenListe
    ''' <summary>
    ''' Second reference set, used for classes 3 to 5 of existing wagons that carry payload. It is
    ''' addressed as class minus 3, so in that case it needs at least three entries.
    ''' </summary>
    Private ReadOnly _refWagenListeCMod As CReferenzwagenListe
    Private _zug As CZug
    ''' <summary>
    ''' Span stages assigned to every temporary one-wagon train in Referenzwagen mode.
    ''' </summary>
    Private ReadOnly _stuetzweitenStufen As CStuetzweitenstufen
    Private ReadOnly _stuetzweite As Double

    ''' <summary>
    ''' Result of the single-span modes: pairs of offset and MQ, handed out as e.Result. It is
    ''' filled only while _was is EinzelneStuetzweite or EinzelneStuetzweiteKonstant.
    ''' </summary>
    Private _stwWerte As List(Of KeyValuePair(Of Double, MQ))

    ''' <summary>
    ''' Offset range for EinzelneStuetzweiteKonstant: every offset from _von up to and including
    ''' _bis, in steps of _schrittweite, is evaluated.
    ''' </summary>
    Private ReadOnly _von As Double
    Private ReadOnly _bis As Double
    Private ReadOnly _schrittweite As Double


    ''' <summary>
    ''' Chosen by the constructor overload. It decides which calculation StarteRechnung runs and
    ''' what it puts into e.Result.
    ''' </summary>
    Public Enum RechnungsTyp
        Zug
        Referenzwagen
        EinzelneStuetzweite
        EinzelneStuetzweiteKonstant
    End Enum

    ''' <summary>
    ''' M and Q at one offset. In EinzelneStuetzweite mode, the component that was not calculated at
    ''' that offset is set to -1.
    ''' </summary>
    Public Structure MQ

        Public M As Double
        Public Q As Double

    End Structure

    Private ReadOnly _was As RechnungsTyp


    ''' <summary>
    ''' Whole-train mode. It needs both reference lists so that the load limit grid can be derived
    ''' after the maxima.
    ''' </summary>
    Public Sub New(ByRef z As CZug, ByRef refWagenListe As CReferenzwagenListe, ByRef refWagenListeCMod As CReferenzwagenListe, ByVal schrittweitenbeschraenkung As Integer, ByVal ratioRunden As Integer)

        _schrittweitenbeschraenkung = schrittweitenbeschraenkung
        _ratioRunden = ratioRunden
        _refWagenListe = refWagenListe
        _refWagenListeCMod = refWagenListeCMod
        _zug = z
        _was = RechnungsTyp.Zug

    End Sub

    ''' <summary>
    ''' Reference wagon mode: calculates the maxima of each reference wagon over the given span
    ''' stages, which the train modes later divide by.
    ''' </summary>
    Public Sub New(ByRef refWagenListe As CReferenzwagenListe, ByRef refWagenListeCMod As CReferenzwagenListe, ByRef stuetzweitenstufen As CStuetzweitenstufen, ByVal schrittweitenbeschraenkung As Integer, ByVal ratioRunden As Integer)

        _schrittweitenbeschraenkung = schrittweitenbeschraenkung
        _ratioRunden = ratioRunden
        _refWagenListe = refWagenListe
        _refWagenListeCMod = refWagenListeCMod
        _stuetzweitenStufen = stuetzweitenstufen
        _was = RechnungsTyp.Referenzwagen

    End Sub

    ''' <summary>
    ''' Single-span mode: records every offset evaluated during the adaptive search on one span. The
    ''' reference lists stay unset.
    ''' </summary>
    Public Sub New(ByRef z As CZug, ByVal stuetzweite As Double, ByVal schrittweitenbeschraenkung As Integer, ByVal ratioRunden As Integer)

        _schrittweitenbeschraenkung = schrittweitenbeschraenkung
        _ratioRunden = ratioRunden
        _zug = z
        _stuetzweite = stuetzweite
        _was = RechnungsTyp.EinzelneStuetzweite

    End Sub

    ''' <summary>
    ''' Single-span mode that uses a fixed offset grid instead of the adaptive search.
    ''' </summary>
    Public Sub New(ByRef z As CZug, ByVal stuetzweite As Double, ByVal von As Double, ByVal bis As Double, ByVal schrittweite As Double, ByVal schrittweitenbeschraenkung As Integer, ByVal ratioRunden As Integer)

        _schrittweitenbeschraenkung = schrittweitenbeschraenkung
        _ratioRunden = ratioRunden
        _zug = z
        _stuetzweite = stuetzweite
        _was = RechnungsTyp.EinzelneStuetzweiteKonstant
        _von = von
        _bis = bis
        _schrittweite = schrittweite

    End Sub

    ''' <summary>
    ''' Entry point for the BackgroundWorker DoWork handler. The train and reference modes write
    ''' their results into the passed CZug and wagon objects and return only a tag string as
    ''' e.Result. The single-span modes return the _stwWerte list. e.Result is set even when the run
    ''' stopped early on cancellation.
    ''' </summary>
    Public Sub StarteRechnung(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)

        _worker = worker
        _e = e

        Select Case _was

            Case RechnungsTyp.Zug
                StarteRechnungZug()
                e.Result = "Zug"
            Case RechnungsTyp.Referenzwagen
                StarteRechnungRefwagenListe()
                e.Result = "RefWagen"
            Case RechnungsTyp.EinzelneStuetzweite
                ' A fresh list per run keeps values from an earlier run on the same instance out
                ' of the result.
                _stwWerte = New List(Of KeyValuePair(Of Double, MQ))
                StarteRechnungEinzelneStuetzweite()
                e.Result = _stwWerte
            Case RechnungsTyp.EinzelneStuetzweiteKonstant
                _stwWerte = New List(Of KeyValuePair(Of Double, MQ))
                StarteRechnungEinzelneStuetzweiteKonstant()
                e.Result = _stwWerte

        End Select

    End Sub

    ''' <summary>
    ''' For endless trains, the first wagon's runtime type picks the path. A CGueterwagen gets one
    ''' load limit grid for all classes. A CFahrzeug gets a separate iterative calculation per class
    ''' against a trailing reference wagon. Types are compared by exact full name, so a derived type
    ''' matches neither branch. Non-endless trains get only ratios per class.
    ''' </summary>
    Private Sub StarteRechnungZug()

        If _zug.IstEndloszug Then

            Dim GueterW = _zug.WagenListe(0)
            ' The wagon first gets a new list filled with the train's current maxima. After the
            ' calculation it is given the train's list itself.
            GueterW.MaxWerteListe = New List(Of CMaxWerte)(_zug.MaxWerteListe)

            If GueterW.GetType().FullName = "Codex700Core.CGueterwagen" Then

                ' A symmetric wagon gives the same axle pattern in both running directions, so one
                ' layout suffices. Otherwise, the three arrangements from the per-span
                ' ErzeugeAchsliste overload are tried.
                If GueterW.IstSymmetrisch Then
                    ' Max Werte ermitteln
                    ErzeugeAchsliste(_zug)
                    RechneZug(_zug)

                    If _worker.CancellationPending Then Exit Sub

                    GueterW.MaxWerteListe = _zug.MaxWerteListe
                    RechneLastgrenzraster(CType(_zug.WagenListe(0), CGueterwagen))
                Else
                    RechneZugMitUnsymmetrischenWagen(_zug)
                    GueterW.MaxWerteListe = _zug.MaxWerteListe
                    RechneLastgrenzraster(CType(GueterW, CGueterwagen))

                End If
            ElseIf GueterW.GetType().FullName = "Codex700Core.CFahrzeug" Then
                Dim fzg = CType(_zug.WagenListe(0), CFahrzeug)

                ' Raises the threshold for refinement candidates in RechneStuetzweite from the
                ' default 0.9. The field is not reset, so later runs on this instance keep 0.99.
                _grenzwert = 0.99


                ' Class 9 is skipped, so its entries on the vehicle stay as they were.
                For kl As Integer = 0 To 11
                    If kl <> 9 Then
                        Dim boCheck = True

                        ' Each class works on its own CZug filled from _zug, because the payload
                        ' loop below rewrites axle payloads and the maxima list.
                        Dim zTmpl As New CZug
                        zTmpl.CopyFrom(_zug)

                        ErzeugeAchsliste(zTmpl, kl)
                        RechneZug(zTmpl, kl)

                        ' Keeps the maxima of the first pass, with the original payload, per
                        ' class. Later passes with reduced payload do not change this list.
                        fzg.arrMaxWerteListe(kl) = New List(Of CMaxWerte)
                        fzg.arrMaxWerteListe(kl).AddRange(zTmpl.MaxWerteListe)

                        ' Iterates to a payload limit. While RechneLastgrenzraster derives a new
                        ' nonnegative limit and the original vehicle has equal axle loads, the
                        ' limit is spread evenly over the axles and the maxima are recalculated.
                        ' Example: total 80 t, self weight 20 t and ratio 1.25 give 80/1.25 - 20 =
                        ' 44 t, so each of 4 axles gets 11 t. The loop ends once the ratio is at
                        ' most 1 or the limit would be negative.
                        While boCheck

                            If _worker.CancellationPending Then Exit Sub

                            boCheck = RechneLastgrenzraster(zTmpl, kl)

                            If boCheck And _zug.WagenListe(0).HatGleicheAchslasten Then
                                Dim newLgr As Double = zTmpl.Lastgrenzraster.Lastgrenzen(kl)
                                For Each ach In zTmpl.WagenListe(0).Achsen
                                    ach.Nutzlast = newLgr / zTmpl.WagenListe(0).Achsanzahl
                                Next

                                ' Cleared so the next pass builds one fresh entry per span;
                                ' RechneLastgrenzraster pairs these entries with the reference
                                ' wagon's list by index.
                                zTmpl.MaxWerteListe.Clear()

                                ErzeugeAchsliste(zTmpl, kl)
                                RechneZug(zTmpl, kl)
                            Else
                                boCheck = False
                            End If
                        End While

                        ' Only the class kl slot is copied back, so each class's result lands on
                        ' the vehicle independently of the other passes.
                        fzg.Lastgrenzraster.Lastgrenzen(kl) = zTmpl.Lastgrenzraster.Lastgrenzen(kl)
                        fzg.Lastgrenzraster.maxRatioM(kl) = zTmpl.Lastgrenzraster.maxRatioM(kl)
                        fzg.Lastgrenzraster.maxRatioQ(kl) = zTmpl.Lastgrenzraster.maxRatioQ(kl)

                        ' _zug's maxima are emptied after each class, so _zug carries no maxima
                        ' after the vehicle path.
                        _zug.MaxWerteListe.Clear()
                    End If
                Next

            End If

        Else

            ' Max Werte ermitteln
            ErzeugeAchsliste(_zug)
            ' Non-endless trains: one layout, then only ratios per class, without payload
            ' iteration.
            RechneZug(_zug)

            If _worker.CancellationPending Then Exit Sub

            ' Das Lastgrenzraster rechnen
            RechneLastgrenzraster(_zug)
        End If

    End Sub


    ''' <summary>
    ''' Calculates a single span over the axle layout of _zug. Because _was is EinzelneStuetzweite,
    ''' RechneStuetzweite adds every evaluated offset to _stwWerte.
    ''' </summary>
    Private Sub StarteRechnungEinzelneStuetzweite()

        ErzeugeAchsliste(_zug)
        Dim mwerte As New CMaxWerte
        mwerte.Stuetzweite = _stuetzweite

        RechneStuetzweite(_zug.GetLaenge, mwerte)

        If _worker.CancellationPending Then Exit Sub

    End Sub

    ''' <summary>
    ''' Evaluates M and Q at each offset of the fixed grid. The CMaxWerte created here only collects
    ''' the largest components and is not returned.
    ''' </summary>
    Private Sub StarteRechnungEinzelneStuetzweiteKonstant()

        ErzeugeAchsliste(_zug)
        Dim mwerte As New CMaxWerte
        mwerte.Stuetzweite = _stuetzweite

        RechneStuetzweiteKonstant(_zug.GetLaenge, mwerte, _von, _bis, _schrittweite)

        If _worker.CancellationPending Then Exit Sub

    End Sub

    ''' <summary>
    ''' Calculates every reference wagon as a one-wagon train and stores one CMaxWerte per span step
    ''' in its MaxWerteListe. RechneLastgrenzraster later pairs these entries with a train's entries
    ''' by position, so both must use the same span stages.
    ''' </summary>
    Private Sub StarteRechnungRefwagenListe()

        For Each refWagen In _refWagenListe

            ' Einen Zug mit einem Refwagen erzeugen

            Dim tmpzug = New CZug
            tmpzug.WagenListe.Add(refWagen)
            tmpzug.MeineStuetzweitenstufen = _stuetzweitenStufen
            tmpzug.Name = refWagen.Name

            ' Wagons longer than 40 are calculated once; shorter ones are calculated as an
            ' endlessly repeated sequence.
            If refWagen.GetLaenge > 40 Then
                tmpzug.IstEndloszug = False
            Else
                tmpzug.IstEndloszug = True
            End If

            ' Max Werte ermitteln
            ErzeugeAchsliste(tmpzug)
            RechneZug(tmpzug)

            If _worker.CancellationPending Then Exit Sub

            ' Earlier results are replaced, not extended, so the index pairing with a train's list
            ' stays valid.
            If refWagen.MaxWerteListe Is Nothing Then
                refWagen.MaxWerteListe = New List(Of CMaxWerte)
            Else
                refWagen.MaxWerteListe.Clear()
            End If

            refWagen.MaxWerteListe.AddRange(tmpzug.MaxWerteListe)
        Next

        ' Rechnen des klassifizierten Lastbilds

        For Each refWagen In _refWagenListeCMod

            ' Einen Zug mit einem Refwagen erzeugen

            Dim tmpzug = New CZug
            ' Unlike the first loop, this one leaves IstEndloszug as a new CZug has it.
            tmpzug.WagenListe.Add(refWagen)
            tmpzug.MeineStuetzweitenstufen = _stuetzweitenStufen
            tmpzug.Name = refWagen.Name

            ' Max Werte ermitteln
            ErzeugeAchsliste(tmpzug)
            RechneZug(tmpzug)

            If _worker.CancellationPending Then Exit Sub

            If refWagen.MaxWerteListe Is Nothing Then
                refWagen.MaxWerteListe = New List(Of CMaxWerte)
            Else
                refWagen.MaxWerteListe.Clear()
            End If

            refWagen.MaxWerteListe.AddRange(tmpzug.MaxWerteListe)
        Next

    End Sub
    ''' <summary>
    ''' Walks every span of every stage and appends one CMaxWerte per distinct span to
    ''' z.MaxWerteListe, filled by RechneStuetzweite over the full train length. Progress is the
    ''' span as a share of the last stage's end span: span 15 with end 30 gives 50 percent.
    ''' </summary>
    Private Sub RechneZug(ByRef z As CZug)

        Dim AnzSchritte As Single = z.MeineStuetzweitenstufen(z.MeineStuetzweitenstufen.Count - 1).EndStuetzweite

        For Each Staffel In z.MeineStuetzweitenstufen

            ' Iteration über die Stützweiten
            Dim IStuetzweite As Double = Staffel.StartStuetzweite
            ' Single.Epsilon is tiny, so the end span is reached only through exact values.
            ' Rounding each step to Nachkommastellen keeps repeated sums, such as 0.1 steps, from
            ' drifting past it.
            Do While IStuetzweite <= Staffel.EndStuetzweite + Single.Epsilon

                ' Berechnung + Suche im Zug
                _worker.ReportProgress(CInt((IStuetzweite / AnzSchritte) * 100), z.Name)


                ' Wenn Abbruch-Klick, kein weiterer Durchlauf notwendig
                If _worker.CancellationPending Then Exit Sub

                ' Wenn Stützweite noch nicht ermittelt wurde
                If z.MaxWerteListe.Count = 0 Then

                    Dim MaxWerte As New CMaxWerte
                    MaxWerte.Stuetzweite = IStuetzweite

                    z.MaxWerteListe.Add(MaxWerte)

                    RechneStuetzweite(z.GetLaenge, MaxWerte)

                Else
                    ' A stage whose start equals the previous stage's end would repeat that span.
                    ' Comparing with the last entry skips it, so stages 0 to 10 and 10 to 30 give
                    ' span 10 once.
                    If Math.Abs(z.MaxWerteListe(z.MaxWerteListe.Count - 1).Stuetzweite - IStuetzweite) > Single.Epsilon Then

                        Dim MaxWerte As New CMaxWerte
                        MaxWerte.Stuetzweite = IStuetzweite

                        z.MaxWerteListe.Add(MaxWerte)

                        RechneStuetzweite(z.GetLaenge, MaxWerte)

                    End If
                End If

                ' Schrittweite
                IStuetzweite = Math.Round(IStuetzweite + Staffel.Schrittweite, Nachkommastellen)

            Loop


        Next
    End Sub

    ''' <summary>
    ''' Same span walk as RechneZug, but for each span the three axle arrangements of the single
    ''' wagon are built and each is calculated into the same CMaxWerte. RechneMaxM and RechneMaxQ
    ''' replace the stored components only when a total above the stored maximum is found.
    ''' </summary>
    Private Sub RechneZugMitUnsymmetrischenWagen(ByRef z As CZug)

        Dim AnzSchritte As Single = z.MeineStuetzweitenstufen(z.MeineStuetzweitenstufen.Count - 1).EndStuetzweite

        For Each Staffel In z.MeineStuetzweitenstufen

            ' Iteration über die Stützweiten
            Dim IStuetzweite As Double = Staffel.StartStuetzweite
            Do While IStuetzweite <= Staffel.EndStuetzweite + Single.Epsilon

                ' Berechnung + Suche im Zug
                _worker.ReportProgress(CInt((IStuetzweite / AnzSchritte) * 100), z.Name)


                ' Wenn Abbruch-Klick, kein weiterer Durchlauf notwendig
                If _worker.CancellationPending Then Exit Sub

                ' Wenn Stützweite noch nicht ermittelt wurde


                If z.MaxWerteListe.Count = 0 Then
                    Dim MaxWerte As New CMaxWerte
                    MaxWerte.Stuetzweite = IStuetzweite

                    Dim achsliste As List(Of CAchse)() = ErzeugeAchsliste(z.WagenListe(0), IStuetzweite)

                    z.MaxWerteListe.Add(MaxWerte)

                    For Each kl In achsliste
                        ' RechneStuetzweite reads the field, so each arrangement is installed
                        ' there before its call.
                        _achsListe = kl

                        RechneStuetzweite(z.GetLaenge, MaxWerte)
                    Next

                Else
                    If Math.Abs(z.MaxWerteListe(z.MaxWerteListe.Count - 1).Stuetzweite - IStuetzweite) > Single.Epsilon Then

                        Dim MaxWerte As New CMaxWerte
                        MaxWerte.Stuetzweite = IStuetzweite

                        Dim achsliste As List(Of CAchse)() = ErzeugeAchsliste(z.WagenListe(0), IStuetzweite)

                        z.MaxWerteListe.Add(MaxWerte)

                        For Each kl In achsliste
                            _achsListe = kl

                            RechneStuetzweite(z.GetLaenge, MaxWerte)
                        Next

                    End If
                End If

                ' Schrittweite
                IStuetzweite = Math.Round(IStuetzweite + Staffel.Schrittweite, Nachkommastellen)

            Loop
        Next
    End Sub

    ''' <summary>
    ''' Class variant: the train is followed by repetitions of the class's reference wagon, so the
    ''' offset sweep uses train plus reference wagon length. Progress is spread over 12 classes: end
    ''' span 100, class 2 and span 50 give (50 + 200) / 1200, about 21 percent.
    ''' </summary>
    Private Sub RechneZug(ByRef z As CZug, ByVal kl As Integer)

        Dim AnzSchritte As Single = z.MeineStuetzweitenstufen(z.MeineStuetzweitenstufen.Count - 1).EndStuetzweite
        Dim AnzSchritteGesamt As Single = CSng(z.MeineStuetzweitenstufen(z.MeineStuetzweitenstufen.Count - 1).EndStuetzweite) * 12
        Dim LaengeReferenzwagen = _refWagenListe(kl).GetLaenge
        Dim LaengeZug = z.GetLaenge

        For Each Staffel In z.MeineStuetzweitenstufen

            ' Iteration über die Stützweiten
            Dim IStuetzweite As Double = Staffel.StartStuetzweite
            Do While IStuetzweite <= Staffel.EndStuetzweite + Single.Epsilon

                ' Berechnung + Suche im Zug
                If z.WagenListe(0).GetNutzlast > 0 Then
                    ' The progress text adds the current payload in t while the vehicle carries
                    ' any, which shows how the payload iteration advances.
                    _worker.ReportProgress(CInt((IStuetzweite + kl * AnzSchritte) / AnzSchritteGesamt * 100), z.Name & " (" & _refWagenListe(kl).Klasse.ToString & ") " & z.WagenListe(0).GetNutzlast & " t")
                Else
                    _worker.ReportProgress(CInt((IStuetzweite + kl * AnzSchritte) / AnzSchritteGesamt * 100), z.Name & " (" & _refWagenListe(kl).Klasse.ToString & ")")
                End If

                ' Wenn Abbruch-Klick, kein weiterer Durchlauf notwendig
                If _worker.CancellationPending Then Exit Sub

                ' Wenn Stützweite noch nicht ermittelt wurde
                If z.MaxWerteListe.Count = 0 Then

                    Dim MaxWerte As New CMaxWerte
                    MaxWerte.Stuetzweite = IStuetzweite

                    z.MaxWerteListe.Add(MaxWerte)

                    RechneStuetzweite(LaengeZug + LaengeReferenzwagen, MaxWerte)

                Else

                    If Math.Abs(z.MaxWerteListe(z.MaxWerteListe.Count - 1).Stuetzweite - IStuetzweite) > Single.Epsilon Then

                        Dim MaxWerte As New CMaxWerte

                        MaxWerte.Stuetzweite = IStuetzweite

                        z.MaxWerteListe.Add(MaxWerte)

                        RechneStuetzweite(LaengeZug + LaengeReferenzwagen, MaxWerte)

                    End If

                End If

                ' Schrittweite
                IStuetzweite = Math.Round(IStuetzweite + Staffel.Schrittweite, Nachkommastellen)

            Loop


        Next

    End Sub

    ''' <summary>
    ''' Finds the largest M and Q for the span stored in mWerte. RechneMaxM and RechneMaxQ update
    ''' mWerte as a side effect; the method itself returns nothing. M is first searched coarsely
    ''' with a power-of-ten step near a tenth of the span, then refined between neighbouring coarse
    ''' maxima. Q is evaluated with each axle placed on a support.
    ''' </summary>
    Private Sub RechneStuetzweite(ByVal Zuglaenge As Double, ByRef mWerte As CMaxWerte)

        ' Smallest refinement step; with _schrittweitenbeschraenkung 3 this is 0.001.
        Dim NullGrenze = Math.Pow(10, -_schrittweitenbeschraenkung)

        ' MaxM berechnen
        Dim IStuetzWeite As Double = mWerte.Stuetzweite
        Dim maxMliste As New List(Of KeyValuePair(Of Double, Double))

        ' Nach oberen Zehnerpotenz runden.
        Dim ISchrittweiteSicher As Double = RundeSchrittweite(IStuetzWeite / 10)
        Dim maxM As Double = 0
        Dim maxQ As Double = 0
        Dim ISchrittweite As Double = ISchrittweiteSicher

        ' Die bewegliche Achse
        Dim offset = IStuetzWeite / 2 - Zuglaenge * 2

        ' Das Offset wird mit der Zuglaenge ermittelt. Lastpositionen vor und hinter dem Zug können nämlich zum Maximum führen.

        While offset <= IStuetzWeite / 2 + Zuglaenge * 2

            'Lastposition bestimmen

            maxM = RechneMaxM(IStuetzWeite, mWerte, offset)

            maxMliste.Add(New KeyValuePair(Of Double, Double)(offset, maxM))

            If _was = RechnungsTyp.EinzelneStuetzweite Then
                Dim mqWert As MQ
                mqWert.M = maxM
                mqWert.Q = -1

                _stwWerte.Add(New KeyValuePair(Of Double, MQ)(offset, mqWert))
            End If

            offset += ISchrittweite

        End While


        ' Liste reduzieren, damit nicht unnötig viel gerechnet wird. Nur Maxima werden weiter gerechnet.
        Dim maxMlisteSortiert As New List(Of KeyValuePair(Of Double, Double))

        ' Candidates are coarse points above _grenzwert times the maximum stored so far in mWerte.
        ' With 0.9 and a stored maximum of 500, only points above 450 are refined.
        Dim schwelle = mWerte.maxM * _grenzwert

        For Each item In maxMliste

            If item.Value > schwelle Then maxMlisteSortiert.Add(item)

        Next

        ' Refinement starts one power of ten finer than the coarse sweep, so a coarse step of 1
        ' gives 0.1.
        ISchrittweiteSicher = ISchrittweiteSicher / 10

        For Each item In maxMlisteSortiert
            offset = item.Key

            ' The index is looked up by value, and the next candidate is its neighbour in the
            ' filtered list.
            Dim i = maxMlisteSortiert.IndexOf(item) + 1
            If i >= maxMlisteSortiert.Count Then
                ' Kein nachfolgender Eintrag vorhanden
                Continue For

            End If

            Dim nextItem = maxMlisteSortiert(i)
            Dim NextOffset = nextItem.Key
            'Durchfahren zwischen den Maxima
            If (NextOffset - offset) > ISchrittweiteSicher * 10.001 Then
                Continue For
            End If

            'Suche minimale Schrittweite zwischen den beiden Maxima
            ISchrittweite = ISchrittweiteSicher
            maxM = RechneMaxM(IStuetzWeite, mWerte, offset)
            Dim maxMdurchlauf As Double = RechneMaxM(IStuetzWeite, mWerte, offset + ISchrittweite)
            Dim maxMruck As Double = 0


            'Zurückschreiben der Punkte bei Stützweitenberechnung
            If _was = RechnungsTyp.EinzelneStuetzweite Then
                Dim mqWert As MQ
                mqWert.M = maxM
                mqWert.Q = -1

                _stwWerte.Add(New KeyValuePair(Of Double, MQ)(offset, mqWert))
                mqWert.M = maxMdurchlauf
                mqWert.Q = -1

                _stwWerte.Add(New KeyValuePair(Of Double, MQ)(offset + ISchrittweite, mqWert))
            End If

            ' Three-point hill climb: maxM, maxMdurchlauf and maxMruck are M at offset, offset +
            ' step and offset + 2 step. When the middle value is not below either neighbour, the
            ' step is divided by 10 around it until it reaches NullGrenze, and then the walk
            ' continues with the refinement step. Otherwise the window moves on by one step.
            Do While offset <= NextOffset

                If _worker.CancellationPending Then Return

                'Suche nach lokalen Maxima zwischen Start- und Endposition

                maxMruck = RechneMaxM(IStuetzWeite, mWerte, offset + ISchrittweite * 2)

                If _was = RechnungsTyp.EinzelneStuetzweite Then
                    Dim mqWert As MQ
                    mqWert.M = maxMruck
                    mqWert.Q = -1

                    _stwWerte.Add(New KeyValuePair(Of Double, MQ)(offset + ISchrittweite * 2, mqWert))
                End If

                If maxMdurchlauf >= maxM And maxMdurchlauf >= maxMruck Then
                    'lokales Maximum Gefunden
                    If ISchrittweite > NullGrenze Then
                        ' Suche nach genauerer Schrittweite
                        ISchrittweite = ISchrittweite / 10
                        maxM = RechneMaxM(IStuetzWeite, mWerte, offset)
                        maxMdurchlauf = RechneMaxM(IStuetzWeite, mWerte, offset + ISchrittweite)


                    Else ' max Genauigkeit erreicht
                        ' Precision reached: the step goes back to the refinement step, and with
                        ' the increment below the offset moves two such steps past the peak.
                        ISchrittweite = ISchrittweiteSicher
                        offset += ISchrittweite
                        maxM = RechneMaxM(IStuetzWeite, mWerte, offset)
                        maxMdurchlauf = RechneMaxM(IStuetzWeite, mWerte, offset + ISchrittweite)

                    End If
                Else
                    'maxMdurchlauf kann kein lokales Maximum sein
                    maxM = maxMdurchlauf
                    maxMdurchlauf = maxMruck

                End If

                offset += ISchrittweite

            Loop

        Next

        ' maxQ berechnen
        For Each ach In _achsListe
            ' Offset -Abstand puts this axle exactly on support A; RechneMaxQ also evaluates the
            ' same layout shifted by the span, which puts the axle on support B. The largest
            ' support reaction arises with an axle at the support, so only these offsets are
            ' tried.
            maxQ = RechneMaxQ(IStuetzWeite, mWerte, -ach.Abstand)

            If _was = RechnungsTyp.EinzelneStuetzweite Then
                Dim mqWert As MQ
                mqWert.M = -1
                mqWert.Q = maxQ

                _stwWerte.Add(New KeyValuePair(Of Double, MQ)(-ach.Abstand, mqWert))
            End If

        Next

    End Sub
    ''' <summary>
    ''' Evaluates M and Q without a search at each grid offset. M here is the largest moment under
    ''' any axle on the span for that offset.
    ''' </summary>
    Private Sub RechneStuetzweiteKonstant(ByVal Zuglaenge As Double, ByRef mWerte As CMaxWerte, ByVal von As Double, ByVal bis As Double, ByVal schrittweite As Double)

        Dim IStuetzWeite As Double = mWerte.Stuetzweite
        Dim offset As Double = von
        Do While offset <= bis
            If _worker.CancellationPending Then Exit Sub

            'maxM(offset,global)
            Dim mqWert As MQ
            mqWert.M = RechneMaxM(IStuetzWeite, mWerte, offset)
            'maxQ(offset,global)
            mqWert.Q = RechneMaxQ(IStuetzWeite, mWerte, offset)

            _stwWerte.Add(New KeyValuePair(Of Double, MQ)(offset, mqWert))

            offset += schrittweite
        Loop
    End Sub
    ''' <summary>
    ''' M for one position of the axle list. Each axle on the span is taken as the section, and the
    ''' moments at that section from all axles on the span are summed, separately for self weight
    ''' and payload. The largest total is returned. Only sections under an axle are tried, because
    ''' the maximum moment from point loads occurs under a load.
    ''' </summary>
    Private Function RechneMaxM(ByRef Stuetzweite As Double, ByRef mWerte As CMaxWerte, ByVal OffSet As Double) As Double

        Dim maxM As Double = 0
        For Each Achse In _achsListe
            Dim LastPosition As Double = Achse.Abstand + OffSet

            ' In der Reichweite der STW?
            If LastPosition < 0 Or LastPosition > Stuetzweite Then Continue For

            ' Alle Lasten mit Blick auf die aktuelle Lastposition ausrechnen
            Dim maxMEG As Double = 0
            Dim maxMNL As Double = 0
            For Each Achse2 In _achsListe

                Dim Stelle As Double = Achse2.Abstand + OffSet
                If Stelle > Stuetzweite Or Stelle < 0 Then Continue For

                ' GetM takes the load position first and the section second: span 10, section 4
                ' and load at 6 give 4 - 4·6/10 = 1.6.
                maxMEG += GetM(Stelle, LastPosition, Stuetzweite) * Achse2.Eigengewicht
                maxMNL += GetM(Stelle, LastPosition, Stuetzweite) * Achse2.Nutzlast

            Next

            ' The stored components are replaced only when this section's total exceeds
            ' mWerte.maxM, so across calls they follow the largest moment found.
            If mWerte.maxM < maxMEG + maxMNL Then
                mWerte.maxM_EG = maxMEG
                mWerte.maxM_NL = maxMNL
            End If

            maxM = Math.Max(maxM, maxMEG + maxMNL)

        Next

        Return maxM
    End Function
    ''' <summary>
    ''' Support reactions for one position. The first pass uses the axle list shifted by OffSet,
    ''' with support A at 0. The second pass uses the same list shifted by a further span, with
    ''' support B at stw. Both passes may replace mWerte's Q components, but the return value comes
    ''' from the second pass only.
    ''' </summary>
    Private Function RechneMaxQ(ByRef stw As Double, ByRef mWerte As CMaxWerte, ByVal OffSet As Double) As Double
        ' Initialisierungen
        Dim qa_eg As Double = 0  ' Q an der Stelle A
        Dim qa_nl As Double = 0  ' Q an der Stelle A
        Dim qe_eg As Double = 0  ' Q an der Stelle E
        Dim qe_nl As Double = 0  ' Q an der Stelle E
        Dim QEG As Double, QNL As Double

        For Each achse In _achsListe
            Dim LastPosition = achse.Abstand + OffSet
            If LastPosition > stw Or LastPosition < 0 Then Continue For

            ' At a support, GetQ returns the same value in both out parameters, so the qa and qe
            ' sums come out equal.
            GetQ(LastPosition, 0, stw, QEG, QNL)

            qa_eg += QEG * achse.Eigengewicht
            qe_eg += QNL * achse.Eigengewicht

            qa_nl += QEG * achse.Nutzlast
            qe_nl += QNL * achse.Nutzlast


        Next

        If mWerte.maxQ < qa_eg + qa_nl Then
            mWerte.maxQ_EG = qa_eg
            mWerte.maxQ_NL = qa_nl
        End If

        If mWerte.maxQ < qe_eg + qe_nl Then
            mWerte.maxQ_EG = qe_eg
            mWerte.maxQ_NL = qe_nl

        End If

        ' Sums reset for the support B pass.
        qa_eg = 0
        qa_nl = 0
        qe_eg = 0
        qe_nl = 0

        For Each achse In _achsListe
            Dim LastPosition = achse.Abstand + OffSet + stw

            If LastPosition > stw Or LastPosition < 0 Then Continue For

            GetQ(LastPosition, stw, stw, QEG, QNL)

            qa_eg += QEG * achse.Eigengewicht
            qe_eg += QNL * achse.Eigengewicht

            qa_nl += QEG * achse.Nutzlast
            qe_nl += QNL * achse.Nutzlast


        Next


        If mWerte.maxQ < qa_eg + qa_nl Then
            mWerte.maxQ_EG = qa_eg
            mWerte.maxQ_NL = qa_nl
        End If

        If mWerte.maxQ < qe_eg + qe_nl Then
            mWerte.maxQ_EG = qe_eg
            mWerte.maxQ_NL = qe_nl
        End If

        Return Math.Max(qa_eg + qa_nl, qe_eg + qe_nl)
    End Function

    ''' <summary>
    ''' Influence line of the bending moment at section Stelle for a unit load at Lastposition on a
    ''' simply supported span. A load left of the section gives Lastposition·(1 - Stelle/span); a
    ''' load right of it gives Stelle·(1 - Lastposition/span). Span 10, section 5 and load 5 give
    ''' 2.5.
    ''' </summary>
    Private Function GetM(ByVal Lastposition As Double, ByVal Stelle As Double, ByVal Stuetzweite As Double) As Double

        ' Callers skip positions off the span, so this message appears only for other input. The
        ' value is still calculated and returned.
        If Lastposition < 0 Or Stelle < 0 Or Lastposition > Stuetzweite Or Stelle > Stuetzweite Then
            MsgBox(String.Format("ACHTUNG: Lastposition={0} und Stelle={1} bei Stützweite{2}", Lastposition, Stelle, Stuetzweite), MsgBoxStyle.Critical)
        End If

        If Lastposition < Stelle Then
            Return (1 - Stelle / Stuetzweite) * Lastposition
        Else
            Return Stelle - Stelle / Stuetzweite * Lastposition
        End If

    End Function

    ''' <summary>
    ''' Support reaction per unit load: at support A (Stelle 0) it is 1 - Lastposition/span, and at
    ''' support B it is Lastposition/span. Span 20 with the load at 5 gives 0.75 and 0.25. For any
    ''' other Stelle a message is shown, and Qmax and Qmin keep the caller's values.
    ''' </summary>
    Private Sub GetQ(ByVal Lastposition As Double, ByVal Stelle As Double, ByVal Stuetzweite As Double, ByRef Qmax As Double, ByRef Qmin As Double)

        If Stelle < Double.Epsilon Then
            'Q am Auflager A
            Qmax = (1 - (Lastposition / Stuetzweite))
            Qmin = Qmax
            Exit Sub
        End If

        If Math.Abs(Stelle - Stuetzweite) < Double.Epsilon Then
            'Q am Auflager B
            Qmax = Lastposition / Stuetzweite
            Qmin = Qmax
            Exit Sub
        End If

        MsgBox(String.Format("Achtung kein Q wurde ermittelt (Lastposition={0} und Stelle={1} bei Stützweite{2})", Lastposition, Stelle, Stuetzweite), MsgBoxStyle.Critical)


    End Sub

    ''' <summary>
    ''' Fraction of the stored maximum M that a coarse point must exceed to be refined in
    ''' RechneStuetzweite; the CFahrzeug path sets it to 0.99.
    ''' </summary>
    Dim _grenzwert As Double = 0.9

    ''' <summary>
    ''' Load limit grid for one goods wagon whose MaxWerteListe has been calculated. It exits
    ''' without change until all reference wagons carry maxima, and for an existing wagon with
    ''' payload, the second set too. Entry ri of the wagon is divided by entry ri of each class's
    ''' reference wagon, so rw must hold 12 wagons calculated over the same span stages.
    ''' </summary>
    Private Sub RechneLastgrenzraster(ByRef w As CGueterwagen)

        ' Solange die Referenzwagen noch nicht gerechnet sind,
        ' wird ohne Daten abgebrochen


        Dim rw = _refWagenListe
        If rw.Count = 0 Then Exit Sub

        For Each l In rw
            If l.MaxWerteListe Is Nothing OrElse l.MaxWerteListe.Count = 0 Then Exit Sub
        Next

        Dim rwcmod = _refWagenListeCMod
        If w.IstBestehender And w.GetNutzlast <> 0 Then
            If rwcmod.Count = 0 Then Exit Sub

            For Each l In rwcmod
                If l.MaxWerteListe Is Nothing OrElse l.MaxWerteListe.Count = 0 Then Exit Sub
            Next
        End If

        ' Reset to 0 so that Math.Max below keeps only the largest ratio of this run.
        For i = 0 To 11
            w.Lastgrenzraster.maxRatioM(i) = 0
            w.Lastgrenzraster.maxRatioQ(i) = 0
        Next

        Dim ri = 0
        For Each mw In w.MaxWerteListe

            ' Makes room for 12 ratio slots while keeping existing values.
            ReDim Preserve mw.ratioM(11), mw.ratioQ(11)

            For RwKl = 0 To 11
                mw.ratioM(RwKl) = mw.maxM / rw(RwKl).MaxWerteListe(ri).maxM_EG
                mw.ratioQ(RwKl) = mw.maxQ / rw(RwKl).MaxWerteListe(ri).maxQ_EG
                ' For existing wagons with payload, classes 3 to 5 take the smaller of the two
                ' ratios, using wagons 0 to 2 of the second set.
                If w.IstBestehender And w.GetNutzlast <> 0 And (RwKl = 3 Or RwKl = 4 Or RwKl = 5) Then
                    mw.ratioM(RwKl) = Math.Min(mw.ratioM(RwKl), mw.maxM / rwcmod(RwKl - 3).MaxWerteListe(ri).maxM_EG)
                    mw.ratioQ(RwKl) = Math.Min(mw.ratioQ(RwKl), mw.maxQ / rwcmod(RwKl - 3).MaxWerteListe(ri).maxQ_EG)
                End If
                mw.ratioM(RwKl) = Math.Round(mw.ratioM(RwKl), _ratioRunden)
                mw.ratioQ(RwKl) = Math.Round(mw.ratioQ(RwKl), _ratioRunden)
                w.Lastgrenzraster.maxRatioM(RwKl) = Math.Max(w.Lastgrenzraster.maxRatioM(RwKl), mw.ratioM(RwKl))
                w.Lastgrenzraster.maxRatioQ(RwKl) = Math.Max(w.Lastgrenzraster.maxRatioQ(RwKl), mw.ratioQ(RwKl))
            Next

            ri = ri + 1

        Next


        ' Nutzlast zwischenspeichern

        Dim nutzlast = w.GetNutzlast
        Dim EgNl = w.GetEigengewicht + nutzlast

        ' Self weight rounded up to the next 0.1, so 22.34 becomes 22.4.
        Dim EgAbgerundet = Math.Ceiling(w.GetEigengewicht * 10) / 10

        w.VereinfachteMethodeAngewendet = False

        For RwKl = 0 To 11

            Dim maxRatio = Math.Max(w.Lastgrenzraster.maxRatioM(RwKl), w.Lastgrenzraster.maxRatioQ(RwKl))

            ' With a ratio above 1, the total weight is scaled down by the ratio, the rounded self
            ' weight is subtracted, and the result is floored to 0.1. Total 90, self weight 22.34
            ' and ratio 1.2 give 75 - 22.4 = 52.6. Otherwise the full payload is the limit.
            If maxRatio > 1.0 Then

                w.Lastgrenzraster.Lastgrenzen(RwKl) = Math.Floor(((Math.Round(EgNl / maxRatio, 4)) - EgAbgerundet) * 10) / 10

            Else

                w.Lastgrenzraster.Lastgrenzen(RwKl) = nutzlast

            End If

        Next


    End Sub

    ''' <summary>
    ''' Per-class step of the CFahrzeug iteration: ratios for class kl only and, where payload and
    ''' equal axle loads allow, a new payload limit. It returns True only when a ratio above 1 gave
    ''' a nonnegative limit, telling the caller to apply it and recalculate. It returns False when
    ''' the reference wagons lack maxima.
    ''' </summary>
    Private Function RechneLastgrenzraster(ByRef z As CZug, ByVal kl As Integer) As Boolean

        ' Solange die Referenzwagen noch nicht gerechnet sind, wird abgebrochen

        Dim rw = _refWagenListe
        For Each l In rw
            If l.MaxWerteListe Is Nothing OrElse l.MaxWerteListe.Count = 0 Then Return False
        Next

        ' Das M und Q-Maxima speichern.

        z.Lastgrenzraster.maxRatioM(kl) = 0
        z.Lastgrenzraster.maxRatioQ(kl) = 0

        Dim index = 0
        For Each mw In z.MaxWerteListe

            ReDim Preserve mw.ratioM(11), mw.ratioQ(11)

            mw.ratioM(kl) = Math.Round(mw.maxM / rw(kl).MaxWerteListe(index).maxM_EG, _ratioRunden)
            mw.ratioQ(kl) = Math.Round(mw.maxQ / rw(kl).MaxWerteListe(index).maxQ_EG, _ratioRunden)

            'Die größten Werte als Grundlage nehmen
            z.Lastgrenzraster.maxRatioM(kl) = Math.Max(z.Lastgrenzraster.maxRatioM(kl), mw.ratioM(kl))
            z.Lastgrenzraster.maxRatioQ(kl) = Math.Max(z.Lastgrenzraster.maxRatioQ(kl), mw.ratioQ(kl))

            index = index + 1

        Next

        ' Vereinfachte Berechnung, falls der Zug aus identischen Güterwagen besteht:
        ' Der Aufrufer setzt die Nutzlast neu und rechnet erneut, solange True zurückgegeben wird.
        Dim nutzlast = z.WagenListe(0).GetNutzlast
        Dim eigengewicht = z.WagenListe(0).GetEigengewicht
        Dim gesamtgewicht = z.WagenListe(0).GetGesamtgewicht

        Dim maxRatio = Math.Max(z.Lastgrenzraster.maxRatioM(kl), z.Lastgrenzraster.maxRatioQ(kl))

        Dim boRechneNochmal = False

        ' The payload check reads _zug, while the other values come from z. Without payload or
        ' with unequal axle loads, the ratio itself is stored as the grid value instead of a
        ' tonnage.
        If _zug.GetNutzlast > 0 Then

            ' nutzlast > -Double.Epsilon amounts to nutzlast >= 0.
            If nutzlast > -Double.Epsilon And z.WagenListe(0).HatGleicheAchslasten Then

                If maxRatio > 1.0 Then

                    ' Same formula as the wagon overload but with unrounded self weight: 80 t
                    ' total, 20 t self weight and ratio 1.25 give 44 t.
                    z.Lastgrenzraster.Lastgrenzen(kl) = Math.Floor(((Math.Round((gesamtgewicht / maxRatio), 4)) - eigengewicht) * 10) / 10

                    ' A negative limit is stored, but it ends the iteration.
                    If z.Lastgrenzraster.Lastgrenzen(kl) < 0 Then
                        boRechneNochmal = False
                    Else
                        boRechneNochmal = True
                    End If
                Else

                    z.Lastgrenzraster.Lastgrenzen(kl) = nutzlast
                End If
            Else
                z.Lastgrenzraster.Lastgrenzen(kl) = maxRatio

            End If
        Else

            z.Lastgrenzraster.Lastgrenzen(kl) = maxRatio
        End If

        Return boRechneNochmal

    End Function

    ''' <summary>
    ''' For non-endless trains: stores per class the larger of the highest M ratio and the highest Q
    ''' ratio, not a tonnage. It needs the reference maxima in the same entry order as the train's
    ''' list.
    ''' </summary>
    Private Sub RechneLastgrenzraster(ByRef z As CZug)
        'M- und Q-Liste des Zuges muss komplett sein.
        ' Solange die Referenzwagen noch nicht gerechnet sind, wird abgebrochen

        Dim rw = _refWagenListe
        For Each l In rw
            If l.MaxWerteListe Is Nothing OrElse l.MaxWerteListe.Count = 0 Then Exit Sub
        Next

        ' Das M und Q-Maxima speichern.
        For kl = 0 To 11

            z.Lastgrenzraster.maxRatioM(kl) = 0
            z.Lastgrenzraster.maxRatioQ(kl) = 0

        Next

        Dim index = 0
        For Each mw In z.MaxWerteListe

            ReDim Preserve mw.ratioM(11), mw.ratioQ(11)

            For kl = 0 To 11
                mw.ratioM(kl) = Math.Round(mw.maxM / rw(kl).MaxWerteListe(index).maxM_EG, _ratioRunden)
                mw.ratioQ(kl) = Math.Round(mw.maxQ / rw(kl).MaxWerteListe(index).maxQ_EG, _ratioRunden)

                'Die größten Werte als Grundlage nehmen
                z.Lastgrenzraster.maxRatioM(kl) = Math.Max(z.Lastgrenzraster.maxRatioM(kl), mw.ratioM(kl))
                z.Lastgrenzraster.maxRatioQ(kl) = Math.Max(z.Lastgrenzraster.maxRatioQ(kl), mw.ratioQ(kl))
            Next

            index = index + 1

        Next

        Dim nutzlast = z.GetNutzlast

        For kl = 0 To 11

            Dim maxRatio = Math.Max(z.Lastgrenzraster.maxRatioM(kl), z.Lastgrenzraster.maxRatioQ(kl))

            z.Lastgrenzraster.Lastgrenzen(kl) = maxRatio
        Next

    End Sub

    ''' <summary>
    ''' Builds _achsListe from the train. An endless train is repeated behind the origin (negative
    ''' positions) until past the last end span plus four train lengths. It is then repeated in
    ''' front (positive positions, inserted at the start) to the same distance, so a sweep over any
    ''' span sees a continuous train. A non-endless train is laid out once behind the origin.
    ''' </summary>
    Private Sub ErzeugeAchsliste(ByVal Z As CZug)


        If Z.IstEndloszug Then

            Dim LaengeZug = Z.GetLaenge
            Dim AbstandStws = Z.MeineStuetzweitenstufen(Z.MeineStuetzweitenstufen.Count - 1).EndStuetzweite
            Dim index As Integer

            ' Den Zug nach hinten 4 mal auseinanderziehen

            _achsListe.Clear()
            Dim posWagenStart As Double = 0
            Do
                For Each w In Z.WagenListe

                    ' Going backwards, the buffer distance comes first, then each axle from last
                    ' to first, stepping by its Abstand after placing it. Buffer 1.5 with axle
                    ' Abstand values 2 and 8 places axles at -1.5 and -9.5 and ends at -11.5.
                    posWagenStart -= Math.Round(w.AbstandEndPuffer, Nachkommastellen)

                    For index = w.Achsanzahl - 1 To 0 Step -1

                        _achsListe.Add(New CAchse(Math.Round(posWagenStart, Nachkommastellen), w.Achsen(index).Eigengewicht, w.Achsen(index).Nutzlast))

                        posWagenStart -= w.Achsen(index).Abstand

                    Next
                Next

            Loop While posWagenStart > -AbstandStws - 4 * LaengeZug

            'Den Zug nach vorne verlängern

            posWagenStart = 0

            ' Going forward, the steps run the other way: Abstand before each axle and buffer
            ' after the wagon. The same wagon gives axles at 2 and 10 and ends at 11.5, the same
            ' period.
            Do
                For Each w In Z.WagenListe

                    For index = 0 To w.Achsanzahl - 1
                        posWagenStart += w.Achsen(index).Abstand
                        _achsListe.Insert(0, New CAchse(Math.Round(posWagenStart, Nachkommastellen), w.Achsen(index).Eigengewicht, w.Achsen(index).Nutzlast))
                    Next

                    posWagenStart += Math.Round(w.AbstandEndPuffer, Nachkommastellen)

                Next

            Loop While posWagenStart < AbstandStws + 4 * LaengeZug


        Else

            ' Die Achsbelegung für den ganzen zug
            ' berechnen.

            _achsListe.Clear()
            Dim posWagenStart As Double = 0

            For Each w In Z.WagenListe

                posWagenStart -= Math.Round(w.AbstandEndPuffer, Nachkommastellen)

                For index = w.Achsanzahl - 1 To 0 Step -1

                    _achsListe.Add(New CAchse(Math.Round(posWagenStart, Nachkommastellen), w.Achsen(index).Eigengewicht, w.Achsen(index).Nutzlast))

                    posWagenStart -= w.Achsen(index).Abstand

                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Three layouts of one unsymmetric wagon for span Stw. The wagon is built in both
    ''' orientations. The orientation with the smaller weighted axle sum becomes von, the other bis.
    ''' Each result combines repetitions of them on both sides of the origin, reaching at least the
    ''' span length.
    ''' </summary>
    Private Function ErzeugeAchsliste(ByVal w As CWagen, ByVal Stw As Double) As List(Of CAchse)()

        ' Lösung für klassifiziertes Lastbild

        ' Erzeugen der drei Achslisten


        ' Da die Lastgrenzen unsymmetrisch anzuordnen sind, geht der Strang
        ' über die Stützweite hinaus.

        Dim ergebnis(2) As List(Of CAchse)
        ' Achsliste aufbauen

        Dim achsliste = New List(Of CAchse)
        ' Orientation 1: buffer distance first, then axles from last to first.
        Dim AbstandAchsl = Math.Round(w.AbstandEndPuffer, Nachkommastellen)


        For index = w.Achsanzahl - 1 To 0 Step -1

            ' Es wird mit der letzten Achse angefangen

            achsliste.Add(New CAchse(Math.Round(AbstandAchsl, Nachkommastellen), w.Achsen(index).Eigengewicht, w.Achsen(index).Nutzlast))
            AbstandAchsl += w.Achsen(index).Abstand

        Next

        ' After the loop, AbstandAchsl is the buffer plus all axle spacings, the wagon period used
        ' to space repetitions.
        Dim AbstandUmgekehrt = AbstandAchsl
        Dim achslisteUmgekehrt As New List(Of CAchse)

        ' Dieselbe Operation mit der Achsliste
        ' in umgekehrter Reihenfolge

        AbstandAchsl = 0

        ' Orientation 2: axles from first to last at cumulative spacing.
        For index = 0 To w.Achsanzahl - 1

            AbstandAchsl += w.Achsen(index).Abstand
            achslisteUmgekehrt.Add(New CAchse(Math.Round(AbstandAchsl, Nachkommastellen), w.Achsen(index).Eigengewicht, w.Achsen(index).Nutzlast))
        Next


        ' Es wird bestimmt, welche
        ' Kante die kleineren Q-Werte hat.

        Dim offset = Stw

        ' Each axle's weight is divided by its distance from 0, so heavy axles near 0 count most.
        ' The smaller sum decides which orientation becomes von.
        Dim summeQve As Double = 0 ' Kante Laufrichtung vor der Last
        For Each ach In achsliste
            If ach.Abstand < 0 Then Continue For

            summeQve += (ach.Eigengewicht + ach.Nutzlast) / ach.Abstand
        Next

        Dim summeQhi As Double = 0 ' Kante Laufrichtung hinter der Last

        For Each ach In achslisteUmgekehrt
            If ach.Abstand < 0 Then Continue For

            summeQhi += (ach.Eigengewicht + ach.Nutzlast) / ach.Abstand
        Next

        Dim von As List(Of CAchse) = Nothing
        Dim bis As List(Of CAchse) = Nothing

        If summeQve < summeQhi Then
            von = achsliste
            bis = achslisteUmgekehrt
        Else

            von = achslisteUmgekehrt
            bis = achsliste

        End If

        ' Erste Achsliste
        ergebnis(0) = New List(Of CAchse)
        Dim tailZug As Double = 0

        ' Layout 1: von repeated behind the origin until past -Stw - period, then one bis copy
        ' further behind. In front, bis is repeated until at least Stw, followed by two von
        ' copies. Inserting at index 0 in reverse order keeps each copy's axle order.
        Do
            For index2 = von.Count - 1 To 0 Step -1
                Dim v = von(index2)
                ergebnis(0).Insert(0, New CAchse(Math.Round(v.Abstand - AbstandUmgekehrt + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
            Next

            tailZug -= AbstandUmgekehrt
        Loop While tailZug > -offset - AbstandUmgekehrt

        For index2 = bis.Count - 1 To 0 Step -1
            Dim v = bis(index2)
            ergebnis(0).Insert(0, New CAchse(Math.Round(v.Abstand - AbstandUmgekehrt + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
        Next

        tailZug = 0
        Do

            For Each v In bis
                ergebnis(0).Add(New CAchse(Math.Round(v.Abstand + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
            Next
            tailZug += AbstandUmgekehrt
        Loop While tailZug < offset

        For Each v In von
            ergebnis(0).Add(New CAchse(Math.Round(v.Abstand + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
        Next

        tailZug += AbstandUmgekehrt

        For Each v In von
            ergebnis(0).Add(New CAchse(Math.Round(v.Abstand + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
        Next

        tailZug += AbstandUmgekehrt

        ' Zweite Achsliste
        ergebnis(1) = New List(Of CAchse)
        tailZug = 0
        ' Layout 2: von behind the origin and bis in front, both reaching two periods beyond the
        ' span.
        Do

            For index2 = von.Count - 1 To 0 Step -1
                Dim v = von(index2)
                ergebnis(1).Insert(0, New CAchse(Math.Round(v.Abstand - AbstandUmgekehrt + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
            Next
            tailZug -= AbstandUmgekehrt
        Loop While tailZug > -offset - 2 * AbstandUmgekehrt

        tailZug = 0

        Do

            For Each v In bis
                ergebnis(1).Add(New CAchse(Math.Round(v.Abstand + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
            Next
            tailZug += AbstandUmgekehrt
        Loop While tailZug < offset + 2 * AbstandUmgekehrt

        ' Dritte Achsliste
        ergebnis(2) = New List(Of CAchse)
        tailZug = 0
        ' Layout 3: von on both sides, with the same reach as layout 2.
        Do

            For index2 = von.Count - 1 To 0 Step -1
                Dim v = von(index2)
                ergebnis(2).Insert(0, New CAchse(Math.Round(v.Abstand - AbstandUmgekehrt + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
            Next
            tailZug -= AbstandUmgekehrt
        Loop While tailZug > -offset - 2 * AbstandUmgekehrt

        tailZug = 0
        Do

            For Each v In von
                ergebnis(2).Add(New CAchse(Math.Round(v.Abstand + tailZug, Nachkommastellen), v.Eigengewicht, v.Nutzlast))
            Next
            tailZug += AbstandUmgekehrt
        Loop While tailZug < offset + 2 * AbstandUmgekehrt


        Return ergebnis

    End Function

    ''' <summary>
    ''' Class variant for the CFahrzeug path. The train is laid out behind the origin, followed by
    ''' repetitions of the class kl reference wagon until past the last end span plus two train
    ''' lengths. The reference wagon is repeated in front to the same distance. Axles go first to
    ''' last, with the spacing taken before each axle.
    ''' </summary>
    Private Sub ErzeugeAchsliste(ByVal Z As CZug, ByVal kl As Integer)

        ' Für jede Stützweite mit Klasse
        Dim LaengeZug = Z.GetLaenge
        _achsListe.Clear()
        Dim AbstandStws = Z.MeineStuetzweitenstufen(Z.MeineStuetzweitenstufen.Count - 1).EndStuetzweite
        Dim refw = _refWagenListe(kl)


        ' Die Achsbelegung für den ganzen zug berechnen.

        Dim posWagenStart As Double = 0

        ' Züge aufbauen.

        For Each w In Z.WagenListe

            For Each ach In w.Achsen

                posWagenStart -= ach.Abstand
                _achsListe.Add(New CAchse(Math.Round(posWagenStart, Nachkommastellen), ach.Eigengewicht, ach.Nutzlast))

            Next

            posWagenStart -= Math.Round(w.AbstandEndPuffer, Nachkommastellen)


        Next

        ' Jetzt bis Ende des Zuges aufbauen.
        Do

            For Each ach In refw.Achsen


                posWagenStart -= ach.Abstand
                _achsListe.Add(New CAchse(Math.Round(posWagenStart, Nachkommastellen), ach.Eigengewicht, ach.Nutzlast))


            Next

            posWagenStart -= Math.Round(refw.AbstandEndPuffer, Nachkommastellen)

        Loop While posWagenStart > -AbstandStws - 2 * LaengeZug
        ' Jetzt die Liste nach vorne bauen.
        posWagenStart = 0
        Do

            For Each ach In refw.Achsen


                posWagenStart += ach.Abstand
                _achsListe.Insert(0, New CAchse(Math.Round(posWagenStart, Nachkommastellen), ach.Eigengewicht, ach.Nutzlast))

            Next

            posWagenStart += Math.Round(refw.AbstandEndPuffer, Nachkommastellen)

        Loop While posWagenStart < AbstandStws + 2 * LaengeZug

    End Sub

    ''' <summary>
    ''' Largest power of ten not above a positive x: 3.5 gives 1, 12 gives 10, 10 gives 10 and 0.35
    ''' gives 0.1.
    ''' </summary>
    Private Function RundeSchrittweite(ByVal x As Double) As Double

        ' Liefert den nächsten 10-er Potenz Wert
        Return 1 / Math.Pow(10, Math.Ceiling(Math.Log10(1 / x)))

    End Function

End Class
