' Main window for one wagon. Its inputs, with axle boxes made at run time to match the axle count,
' are read into a CGueterwagen, put into the shared data layer as a one-wagon train and calculated
' on bwRechner. The results then fill the load-limit boxes, the max-value table, two charts and a
' side sketch. The reference wagons are calculated on the same worker at load and again from the
' menu. Inputs are saved to and loaded from XML files. _Modified marks unsaved edits for the title
' and the save prompt, while _OpenCalled keeps a fill from a file from setting it. Printing hands
' the wagon of the last started calculation to the report.
Partial Class frmMain

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.UIC
        _DefaultTitle = My.Resources.Strings.strProgrammTitel
        ' The two charts share the height of their panel.
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
        CDatenSchichtBindingSource.DataSource = My.Application.Daten
        ' The list is looked up when DataMember is set, so it is set again now that its parent
        ' holds the data; before, it lists the data layer itself.
        ReferenzwagenlisteBindingSource.DataMember = ""
        ReferenzwagenlisteBindingSource.DataMember = "Referenzwagenliste"
        ' Choosing the first class also raises SelectedIndexChanged; FuelleTabelle returns then,
        ' as there is no result yet.
        cbRefWagenListe.SelectedIndex = 0
        dgvMaxWerte.AutoGenerateColumns = False
        DeutschToolStripMenuItem.Checked = True
        ErzeugeAchsfelder()

        ' Handlers that ran while the window was set up may have set the flag; a fresh window
        ' starts unmodified.
        _Modified = False
        ZeigeTitel()

        ' The reference wagons are computed first: every wagon is compared with them.
        RechneReferenzwagen()

    End Sub

    Private Sub RechneReferenzwagen()

        Dim d = My.Application.Daten
        ' The two settings are read when each run starts, so a change in Options takes effect with
        ' the next run.
        StarteRechnung(New CRechner(d.Referenzwagenliste, d.ReferenzwagenlisteCMod, d.MeineStuetzweitenstufen, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden))

    End Sub

    ''' <summary>
    ''' Runs r in bwRechner; the compute button stays disabled until the run completes.
    ''' </summary>
    Private Sub StarteRechnung(ByVal r As CRechner)

        slbBerechnung.Text = My.Resources.Strings.strBerechnungGestartet
        btnBerechnen.Enabled = False
        btnCancelCalc.Enabled = True
        ' RunWorkerAsync throws while a run is in progress. The disabled compute button and the
        ' IsBusy check of the reference menu keep a second run from starting.
        bwRechner.RunWorkerAsync(r)

    End Sub

    Private Sub bwRechner_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRechner.DoWork

        Dim worker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' This runs on the worker thread. The calculation is handed the worker and e, through
        ' which progress, cancellation and result pass between the threads.
        CType(e.Argument, CRechner).StarteRechnung(worker, e)

        ' A cancelled run has no result to read.
        If worker.CancellationPending Then
            e.Cancel = True
        End If

    End Sub

    Private Sub bwRechner_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwRechner.ProgressChanged

        If bwRechner.CancellationPending = False Then
            ' The value is capped at Maximum, because a larger Value throws
            ' ArgumentOutOfRangeException. Reports that arrive after a cancel request are ignored.
            pbarBerechnung.Value = Math.Min(e.ProgressPercentage, pbarBerechnung.Maximum)
            ' UserState is shown as text after the prefix; a missing state gives an empty string.
            slbBerechnung.Text = My.Resources.Strings.strBerechnungVon & CStr(e.UserState)
        End If

    End Sub

    Private Sub bwRechner_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRechner.RunWorkerCompleted

        ' Runs on the UI thread after success, error or cancel, so the bar and the buttons are
        ' reset in every case.
        slbBerechnung.Text = My.Resources.Strings.strBerechnungBeendet
        pbarBerechnung.Value = 0
        btnBerechnen.Enabled = True
        btnCancelCalc.Enabled = False

        ' Error and Cancelled are tested before Result, because reading Result in either case
        ' throws. Only a result of "Zug" is shown, so other runs leave the screen as it is.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical, My.Resources.Strings.strProgrammTitel)
        ElseIf Not e.Cancelled AndAlso CStr(e.Result) = "Zug" Then
            ZeigeErgebnis()
        End If

    End Sub

    Private Sub btnCancelCalc_Click(sender As Object, e As EventArgs) Handles btnCancelCalc.Click

        ' This only requests the stop. The run ends when the calculation returns, and
        ' RunWorkerCompleted then re-enables the compute button.
        bwRechner.CancelAsync()
        btnCancelCalc.Enabled = False

    End Sub

    ''' <summary>
    ''' Makes the axle inputs anew in three columns under their headings: the distances (buffer to
    ''' first axle, axle to axle, last axle to buffer), and own weight and payload per axle.
    ''' </summary>
    Private Sub ErzeugeAchsfelder()

        ' Old boxes are removed and disposed, so none stays in the group box with its TextChanged
        ' handler. At the first call from Load there are none.
        If _lstDistanzen IsNot Nothing Then
            For Each tb In _lstDistanzen.Concat(_lstLastEG).Concat(_lstLastNL)
                gbWagendaten.Controls.Remove(tb)
                tb.Dispose()
            Next
        End If

        ' n axles need n + 1 distances and n loads of each kind: 4 axles give 5 distance boxes and
        ' 4 boxes in each load column.
        Dim n = CInt(tbNumAchsanzahl.Value)
        _lstDistanzen = ErzeugeFelder(n + 1, Label3.Left, 0)
        _lstLastEG = ErzeugeFelder(n, Label6.Left, 1)
        _lstLastNL = ErzeugeFelder(n, Label4.Left, 2)
        SetzeAchslastfelder()

    End Sub

    Private Function ErzeugeFelder(ByVal anzahl As Integer, ByVal x As Integer, ByVal spalte As Integer) As List(Of TextBox)

        Dim felder As New List(Of TextBox)
        For i = 0 To anzahl - 1
            ' Rows lie 24 px apart below Label3. The tab index runs across a row: row 0 gets 11,
            ' 12, 13 and row 1 gets 14, 15, 16.
            Dim tb As New TextBox With {.Location = New Point(x, Label3.Top + 18 + i * 24), .Size = New Size(70, 20), .TabIndex = 11 + i * 3 + spalte}
            ' Every edit in a new box marks the wagon as changed.
            AddHandler tb.TextChanged, AddressOf WagenGeaendert
            gbWagendaten.Controls.Add(tb)
            felder.Add(tb)
        Next
        Return felder

    End Function

    ''' <summary>
    ''' With equal axle loads the loads per axle follow from the totals.
    ''' </summary>
    Private Sub SetzeAchslastfelder()

        For Each tb In _lstLastEG.Concat(_lstLastNL)
            ' Disabled boxes are not read; LeseWagen splits the totals instead.
            tb.Enabled = Not cbHatGleicheAchslasten.Checked
        Next

    End Sub

    Private Sub tbNumAchsanzahl_ValueChanged(sender As Object, e As EventArgs) Handles tbNumAchsanzahl.ValueChanged

        ' The first inputs are made at Load, once the layout is applied.
        If _lstDistanzen Is Nothing Then Return
        ' New boxes start empty, so the old per-axle entries are lost and the window counts as
        ' changed.
        ErzeugeAchsfelder()
        WagenGeaendert(sender, e)

    End Sub

    Private Sub cbHatGleicheAchslasten_CheckedChanged(sender As Object, e As EventArgs) Handles cbHatGleicheAchslasten.CheckedChanged

        ' Before Load has made the boxes there are none to enable or disable.
        If _lstDistanzen Is Nothing Then Return
        SetzeAchslastfelder()
        WagenGeaendert(sender, e)

    End Sub

    Private Sub tbNutzlast_TextChanged(sender As Object, e As EventArgs) Handles tbNutzlast.TextChanged, tbEigengewicht.TextChanged

        ' The total shows only when both parts are numbers in the current culture: 20 and 60 give
        ' 80. Otherwise it is cleared.
        If IsNumeric(tbEigengewicht.Text) And IsNumeric(tbNutzlast.Text) Then
            tbGesamtgewicht.Text = (CDbl(tbEigengewicht.Text) + CDbl(tbNutzlast.Text)).ToString
        Else
            tbGesamtgewicht.Text = ""
        End If
        WagenGeaendert(sender, e)

    End Sub

    Private Sub WagenGeaendert(sender As Object, e As EventArgs) Handles tbName.TextChanged, tbTypennummer.TextChanged, tbGattungskennzahl.TextChanged, cbIstSymmetrisch.CheckedChanged, cbIstBestehend.CheckedChanged

        ' Filling the inputs from a file changes nothing that is not saved.
        If _OpenCalled Then Return
        _Modified = True
        ZeigeTitel()

    End Sub

    Private Sub btnBerechnen_Click(sender As Object, e As EventArgs) Handles btnBerechnen.Click

        Dim w = LeseWagen()
        If w Is Nothing Then Return

        Dim d = My.Application.Daten
        ' The wagon and a new one-wagon train replace the previous ones. The train uses the data
        ' layer's span levels.
        d.Gueterwagen = w
        d.MeinZug = New CZug With {.Name = w.Name, .MeineStuetzweitenstufen = d.MeineStuetzweitenstufen}
        d.MeinZug.WagenListe.Add(w)
        ' _Wagen is set before the run, so ZeigeErgebnis and printing use this wagon.
        _Wagen = w
        StarteRechnung(New CRechner(d.MeinZug, d.Referenzwagenliste, d.ReferenzwagenlisteCMod, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden))

    End Sub

    ''' <summary>
    ''' The wagon of the inputs, or Nothing once a message has named the first input that is no
    ''' number.
    ''' </summary>
    Private Function LeseWagen() As CGueterwagen

        Dim w As New CGueterwagen With {.Name = tbName.Text, .Typennummer = tbTypennummer.Text, .Gattungskennzahl = tbGattungskennzahl.Text,
            .IstSymmetrisch = cbIstSymmetrisch.Checked, .HatGleicheAchslasten = cbHatGleicheAchslasten.Checked, .IstBestehender = cbIstBestehend.Checked}
        Dim n = _lstLastEG.Count
        ' VB array bounds are upper indices: abstand(n) holds n + 1 distances, and eg and nl hold
        ' n loads each. With 4 axles that is 5 and 4.
        Dim abstand(n), eg(n - 1), nl(n - 1) As Double

        For i = 0 To n
            ' The message names Label3's text and the 1-based row of the first box that is not a
            ' number.
            If Not LeseZahl(_lstDistanzen(i), Label3.Text & " " & (i + 1), abstand(i)) Then Return Nothing
        Next

        If w.HatGleicheAchslasten Then
            Dim egSumme, nlSumme As Double
            ' OrElse stops at the first failed read, so only one message appears.
            If Not LeseZahl(tbEigengewicht, lbANGEigengeweicht.Text, egSumme) OrElse Not LeseZahl(tbNutzlast, Label2.Text, nlSumme) Then Return Nothing
            For i = 0 To n - 1
                ' The totals are shared equally: 20 t own weight on 4 axles gives 5 t per axle.
                ' The per-axle boxes are ignored.
                eg(i) = egSumme / n
                nl(i) = nlSumme / n
            Next
        Else
            For i = 0 To n - 1
                If Not LeseZahl(_lstLastEG(i), Label6.Text & " " & (i + 1), eg(i)) OrElse Not LeseZahl(_lstLastNL(i), Label4.Text & " " & (i + 1), nl(i)) Then Return Nothing
            Next
        End If

        For i = 0 To n - 1
            ' Axle i gets distance i; the one distance left over becomes the distance to the end
            ' buffer.
            w.Achsen.Add(New CAchse(abstand(i), eg(i), nl(i)))
        Next
        w.AbstandEndPuffer = abstand(n)
        Return w

    End Function

    Private Function LeseZahl(ByVal tb As TextBox, ByVal feld As String, ByRef wert As Double) As Boolean

        ' IsNumeric and CDbl both follow the current culture, so "1,5" is read as one and a half
        ' under German settings.
        If IsNumeric(tb.Text) Then
            wert = CDbl(tb.Text)
            Return True
        End If
        MsgBox(String.Format(My.Resources.Strings.strKeineZahl, feld), MsgBoxStyle.Exclamation, My.Resources.Strings.strProgrammTitel)
        ' The bad box gets the focus so it can be corrected at once.
        tb.Focus()
        Return False

    End Function

    ''' <summary>
    ''' The load limits in class order, the table of the chosen class, the charts and the sketch.
    ''' </summary>
    Private Sub ZeigeErgebnis()

        Dim felder = Lastgrenzfelder()
        For kl = 0 To 11
            ' Index kl means the same class in Lastgrenzen, in Lastgrenzfelder and in
            ' Referenzwagenliste.
            felder(kl).Text = _Wagen.Lastgrenzraster.Lastgrenzen(kl).ToString("0.0")
        Next
        FuelleTabelle()
        ZeichneMaxM()
        ZeichneMaxQ()
        ZeichneSkizze()

    End Sub

    ''' <summary>
    ''' The load limit boxes in class order.
    ''' </summary>
    Friend Function Lastgrenzfelder() As TextBox()
        ' The order must match the class index of the load limits; the report labels the same
        ' index with the reference wagon's Klasse.
        Return {tbLGA, tbLGB1, tbLGB2, tbLGC2, tbLGC3, tbLGC4, tbLGD2, tbLGD3, tbLGD4, tbLGD4xL, tbLGE4, tbLGE5}
    End Function

    Private Function HatErgebnis() As Boolean
        ' An empty list would make Min and Max throw in ZeichneStw, so no result means nothing is
        ' drawn.
        Return _Wagen IsNot Nothing AndAlso _Wagen.MaxWerteListe IsNot Nothing AndAlso _Wagen.MaxWerteListe.Count > 0
    End Function

    Private Sub FuelleTabelle()

        If Not HatErgebnis() Then Return
        ' With nothing selected, SelectedIndex is -1 and the first class is used.
        Dim kl = Math.Max(0, cbRefWagenListe.SelectedIndex)
        Dim tabelle As New DataTable("MaxWerte")
        For Each spalte In {"STW", "maxM", "RatioM", "maxQ", "RatioQ"}
            ' AutoGenerateColumns is off, so only the designer's columns show, bound by name to
            ' these columns.
            tabelle.Columns.Add(spalte, GetType(Double))
        Next
        For Each mw In _Wagen.MaxWerteListe
            ' The ratios are missing while the reference wagons are not computed.
            tabelle.Rows.Add(mw.Stuetzweite, mw.maxM, If(mw.ratioM Is Nothing, 0, mw.ratioM(kl)), mw.maxQ, If(mw.ratioQ Is Nothing, 0, mw.ratioQ(kl)))
        Next
        dgvMaxWerte.DataSource = tabelle

    End Sub

    Private Sub cbRefWagenListe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbRefWagenListe.SelectedIndexChanged
        ' Another class rebuilds the table with that class's ratios.
        FuelleTabelle()
    End Sub

    Private Function Werte(ByVal wert As Func(Of CMaxWerte, Double)) As List(Of KeyValuePair(Of Double, Double))
        ' Pairs are span → value, in list order; ZeichneStw sorts them itself.
        Return _Wagen.MaxWerteListe.Select(Function(m) New KeyValuePair(Of Double, Double)(m.Stuetzweite, wert(m))).ToList()
    End Function

    Private Sub ZeichneMaxM() Handles picMaxM.SizeChanged
        ' Also runs on every resize, so the chart is drawn anew to fit; the returned maximum is
        ' not used.
        If HatErgebnis() Then CZeichner.ZeichneStw(Werte(Function(m) m.maxM), STW.HeaderText, MaxM.HeaderText, picMaxM)
    End Sub

    Private Sub ZeichneMaxQ() Handles picMaxQ.SizeChanged
        If HatErgebnis() Then CZeichner.ZeichneStw(Werte(Function(m) m.maxQ), STW.HeaderText, MaxQ.HeaderText, picMaxQ)
    End Sub

    ''' <summary>
    ''' The wagon from the side: body, buffers, wheels on the rail and the axle distances.
    ''' </summary>
    Private Sub ZeichneSkizze() Handles picSkizze.SizeChanged

        If _Wagen Is Nothing OrElse picSkizze.Width < 40 OrElse picSkizze.Height < 40 Then Return
        Dim bild As New Bitmap(picSkizze.Width, picSkizze.Height)
        ' Pixels per metre with 10 px left at each side: a length of 15 m in a 320 px box gives
        ' 300 / 15 = 20 px/m.
        Dim massstab = (bild.Width - 20) / _Wagen.GetLaenge
        ' The rail sits 16 px above the bottom, leaving room for the distance labels under it.
        Dim schiene = bild.Height - 16
        Dim radius = 7

        Using g = Graphics.FromImage(bild), schrift As New Font("Arial", 7)
            g.Clear(Color.White)
            g.DrawLine(Pens.Gray, 0, schiene, bild.Width, schiene)
            ' The body starts at x 14, behind the left buffer, and stands on the wheels.
            Dim kasten As New Rectangle(14, schiene - 2 * radius - 26, CInt(_Wagen.GetLaenge * massstab) - 8, 24)
            g.DrawRectangle(Pens.Black, kasten)
            g.FillRectangle(Brushes.Black, 10, kasten.Top + 8, 4, 8)
            g.FillRectangle(Brushes.Black, kasten.Right, kasten.Top + 8, 4, 8)
            Dim x = 10.0
            ' x starts at the left buffer. Each distance is labelled at its middle, then x moves
            ' on by that distance, and a wheel is drawn at the new x.
            For Each abstand In _Wagen.Achsen.Select(Function(a) a.Abstand).Concat({_Wagen.AbstandEndPuffer})
                g.DrawString(abstand.ToString("0.##"), schrift, Brushes.Black, CSng(x + abstand * massstab / 2 - 8), schiene + 2)
                x += abstand * massstab
                ' The test keeps a wheel off the right edge. The last step ends at width − 10, the
                ' end buffer, when the distances add up to the length used for the scale.
                If x < bild.Width - 11 Then g.DrawEllipse(Pens.Black, CSng(x - radius), schiene - 2 * radius, 2 * radius, 2 * radius)
            Next
        End Using

        Dim alt = picSkizze.Image
        ' The new image is shown before the old one is disposed.
        picSkizze.Image = bild
        If alt IsNot Nothing Then alt.Dispose()

    End Sub

    Private Sub ZeigeTitel()

        ' Example: the title, " - wagen.xml" once a file is set, and " *" while there are unsaved
        ' changes.
        Me.Text = _DefaultTitle & If(_Filename Is Nothing, "", " - " & IO.Path.GetFileName(_Filename)) & If(_Modified, " *", "")

    End Sub

    ''' <summary>
    ''' Before unsaved changes are lost: saves them, drops them, or (False) keeps them.
    ''' </summary>
    Private Function FrageSpeichern() As Boolean

        If Not _Modified Then Return True
        ' True means the caller may go on. Yes goes on only if saving happened, so a cancelled
        ' Save As dialog keeps the changes. Cancel or closing the box also keeps them.
        Select Case MsgBox(My.Resources.Strings.strAenderungenSpeichern, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, _DefaultTitle)
            Case MsgBoxResult.Yes
                Return Speichere()
            Case MsgBoxResult.No
                Return True
            Case Else
                Return False
        End Select

    End Function

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click, NewToolStripButton.Click

        If Not FrageSpeichern() Then Return
        ' A 4-axle default with the flags written as XAttribute does, "true". Missing attributes
        ' give empty texts and unchecked boxes.
        FuelleEingaben(New XElement("Wagen", New XAttribute("Achsanzahl", 4), New XAttribute("IstSymmetrisch", True), New XAttribute("HatGleicheAchslasten", True)))
        _Wagen = Nothing
        For Each tb In Lastgrenzfelder()
            tb.Text = ""
        Next
        dgvMaxWerte.DataSource = Nothing
        For Each pic In {picMaxM, picMaxQ, picSkizze}
            pic.Image = Nothing
        Next
        _Filename = Nothing
        ZeigeTitel()

    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click

        If Not FrageSpeichern() Then Return
        Using dlg As New OpenFileDialog With {.Filter = My.Resources.Strings.strDateifilter}
            ' A file is opened only after the dialog is confirmed.
            If dlg.ShowDialog(Me) = DialogResult.OK Then OeffneDatei(dlg.FileName)
        End Using

    End Sub

    ''' <summary>
    ''' Fills every input from a wagon file; a file that is not one leaves the inputs with a message.
    ''' </summary>
    Friend Sub OeffneDatei(ByVal datei As String)

        Dim wagen As XElement
        Try
            wagen = XDocument.Load(datei).Root
            ' A missing attribute throws ArgumentNullException and a non-integer text
            ' FormatException; both are caught below.
            Dim n = CInt(wagen.Attribute("Achsanzahl"))
            ' The count must fit the NumericUpDown, whose Value throws outside its range. The
            ' element counts must also match, because FuelleEingaben fills the boxes by index.
            If wagen.Name <> "Wagen" OrElse n < tbNumAchsanzahl.Minimum OrElse n > tbNumAchsanzahl.Maximum OrElse
                wagen.Elements("Abstand").Count <> n + 1 OrElse wagen.Elements("Achse").Count <> n Then Throw New FormatException()
        Catch ex As Exception When TypeOf ex Is Xml.XmlException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentNullException OrElse TypeOf ex Is IO.IOException
            MsgBox(String.Format(My.Resources.Strings.strKeineWagendatei, datei), MsgBoxStyle.Exclamation, _DefaultTitle)
            Return
        End Try

        ' The inputs are touched only after the file has passed every check.
        FuelleEingaben(wagen)
        _Filename = datei
        ZeigeTitel()

    End Sub

    Private Sub FuelleEingaben(ByVal wagen As XElement)

        ' While this is set, WagenGeaendert ignores the TextChanged and CheckedChanged events
        ' raised below.
        _OpenCalled = True
        tbName.Text = CStr(wagen.Attribute("Name"))
        tbTypennummer.Text = CStr(wagen.Attribute("Typennummer"))
        tbGattungskennzahl.Text = CStr(wagen.Attribute("Gattungskennzahl"))
        tbEigengewicht.Text = CStr(wagen.Attribute("Eigengewicht"))
        tbNutzlast.Text = CStr(wagen.Attribute("Nutzlast"))
        ' Flags compare with "true", as XAttribute writes Booleans.
        cbIstSymmetrisch.Checked = CStr(wagen.Attribute("IstSymmetrisch")) = "true"
        cbHatGleicheAchslasten.Checked = CStr(wagen.Attribute("HatGleicheAchslasten")) = "true"
        cbIstBestehend.Checked = CStr(wagen.Attribute("IstBestehender")) = "true"
        tbNumAchsanzahl.Value = CInt(wagen.Attribute("Achsanzahl"))
        ' ValueChanged makes new boxes only when the count differs. Here they are made anew in any
        ' case, which also empties them.
        ErzeugeAchsfelder()
        Dim abstaende = wagen.Elements("Abstand").ToList()
        For i = 0 To abstaende.Count - 1
            _lstDistanzen(i).Text = abstaende(i).Value
        Next
        Dim achsen = wagen.Elements("Achse").ToList()
        For i = 0 To achsen.Count - 1
            _lstLastEG(i).Text = CStr(achsen(i).Attribute("Eigengewicht"))
            _lstLastNL(i).Text = CStr(achsen(i).Attribute("Nutzlast"))
        Next
        _OpenCalled = False
        ' A freshly filled window counts as unsaved-free.
        _Modified = False

    End Sub

    Private Sub SaveToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click
        Speichere()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        SpeichereUnter()
    End Sub

    ''' <summary>
    ''' Saves to the open file, or asks for a name first; False when nothing was saved.
    ''' </summary>
    Private Function Speichere() As Boolean

        ' With no file yet, Save As decides, and its result is passed on.
        If _Filename Is Nothing Then Return SpeichereUnter()
        SpeichereDatei(_Filename)
        Return True

    End Function

    Private Function SpeichereUnter() As Boolean

        ' The wagon name is offered as the file name.
        Using dlg As New SaveFileDialog With {.Filter = My.Resources.Strings.strDateifilter, .FileName = tbName.Text}
            ' False tells FrageSpeichern that nothing was saved, so the changes are kept.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
            SpeichereDatei(dlg.FileName)
        End Using
        Return True

    End Function

    ''' <summary>
    ''' Writes the wagon's inputs as they stand in the window to an XML file.
    ''' </summary>
    Friend Sub SpeichereDatei(ByVal datei As String)

        ' Texts are written as typed, not parsed, so entries that are no numbers are saved too.
        Dim wagen As New XElement("Wagen",
            New XAttribute("Name", tbName.Text), New XAttribute("Typennummer", tbTypennummer.Text), New XAttribute("Gattungskennzahl", tbGattungskennzahl.Text),
            New XAttribute("Achsanzahl", CInt(tbNumAchsanzahl.Value)), New XAttribute("Eigengewicht", tbEigengewicht.Text), New XAttribute("Nutzlast", tbNutzlast.Text),
            New XAttribute("IstSymmetrisch", cbIstSymmetrisch.Checked), New XAttribute("HatGleicheAchslasten", cbHatGleicheAchslasten.Checked),
            New XAttribute("IstBestehender", cbIstBestehend.Checked),
            _lstDistanzen.Select(Function(tb) New XElement("Abstand", tb.Text)),
            _lstLastEG.Zip(_lstLastNL, Function(eg, nl) New XElement("Achse", New XAttribute("Eigengewicht", eg.Text), New XAttribute("Nutzlast", nl.Text))))
        wagen.Save(datei)
        ' The file saved becomes the current one, so Save later writes there without asking.
        _Filename = datei
        _Modified = False
        ZeigeTitel()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Exit also passes through here, so every way of closing asks about unsaved changes.
        If Not FrageSpeichern() Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' The report prints the computed wagon; before there is one, a message says so.
    ''' </summary>
    Friend Function BereiteDruckVor() As Boolean

        ' The report gets the wagon of the last started calculation, not the inputs as they now
        ' stand. New clears it.
        pdocUICBasic.Wagen = TryCast(_Wagen, CGueterwagen)
        If pdocUICBasic.Wagen Is Nothing Then
            MsgBox(My.Resources.Strings.strKeinWagen, MsgBoxStyle.Information, _DefaultTitle)
            Return False
        End If
        pdocUICBasic.DocumentName = _Wagen.Name
        ' Mono's preview keeps a controller that an earlier print or preview left in place, and
        ' would print to the printer or to the last preview; each run starts from the plain one.
        pdocUICBasic.PrintController = New System.Drawing.Printing.StandardPrintController()
        Return True

    End Function

    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripMenuItem.Click, PrintPreviewToolStripButton.Click
        If BereiteDruckVor() Then PrintPreviewDialogBasic.ShowDialog(Me)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click, PrintToolStripButton.Click
        If BereiteDruckVor() AndAlso PrintDialogBasic.ShowDialog(Me) = DialogResult.OK Then pdocUICBasic.Print()
    End Sub

    ''' <summary>
    ''' The span analysis for the current wagon and train, which this window keeps current.
    ''' </summary>
    Private Sub AnalyseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnalyseToolStripMenuItem.Click
        Dim analyse As New frmStuetzweitenform
        analyse.Show(Me)
    End Sub

    ''' <summary>
    ''' The data of the reference wagon chosen in cbRefWagenListe and its computed values.
    ''' </summary>
    Private Sub RefWagenDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefWagenDetailsToolStripMenuItem.Click

        ' With nothing selected, the first reference wagon is shown.
        Dim w = My.Application.Daten.Referenzwagenliste(Math.Max(0, cbRefWagenListe.SelectedIndex))
        Dim text As New Text.StringBuilder
        text.AppendLine(w.Name)
        text.AppendFormat("L = {0:0.###} m", w.GetLaenge).AppendLine().AppendLine()
        For i = 0 To w.Achsanzahl - 1
            ' Each axle line gives its distance and its total load, own weight plus payload.
            text.AppendFormat("{0}: {1} {2:0.###}, P = {3:0.###} t", i + 1, Label3.Text, w.Achsen(i).Abstand, w.Achsen(i).Eigengewicht + w.Achsen(i).Nutzlast).AppendLine()
        Next
        text.AppendFormat("{0}: {1} {2:0.###}", w.Achsanzahl + 1, Label3.Text, w.AbstandEndPuffer).AppendLine().AppendLine()
        text.AppendLine(String.Join(vbTab, STW.HeaderText, MaxM.HeaderText, MaxQ.HeaderText))
        ' A reference wagon not yet calculated lists headers but no rows.
        For Each mw In If(w.MaxWerteListe, New List(Of CMaxWerte))
            text.AppendLine(String.Join(vbTab, mw.Stuetzweite, mw.maxM.ToString("0.###"), mw.maxQ.ToString("0.###")))
        Next

        ' The menu text is used without its & accelerator mark.
        Using dlg As New Form With {.Text = RefWagenDetailsToolStripMenuItem.Text.Replace("&", "") & " " & w.Klasse, .Size = New Size(420, 520), .StartPosition = FormStartPosition.CenterParent}
            dlg.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .Text = text.ToString})
            dlg.ShowDialog(Me)
        End Using

    End Sub

    Private Sub RefWagenRechnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefWagenRechnenToolStripMenuItem.Click
        ' While a run is going, the request is ignored, as RunWorkerAsync would throw.
        If Not bwRechner.IsBusy Then RechneReferenzwagen()
    End Sub

    Private Sub RefWagenSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefWagenSpeichernToolStripMenuItem.Click

        Using dlg As New SaveFileDialog With {.Filter = My.Resources.Strings.strTextfilter, .FileName = "Referenzwagen.txt"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then SpeichereReferenzwerte(dlg.FileName)
        End Using

    End Sub

    ''' <summary>
    ''' Per class and span the computed max M and max Q of the reference wagons, tab-separated.
    ''' </summary>
    Friend Sub SpeichereReferenzwerte(ByVal datei As String)

        ' An existing file is overwritten. Numbers are written in the current culture's format.
        Using schreiber As New IO.StreamWriter(datei)
            schreiber.WriteLine(String.Join(vbTab, "Klasse", STW.HeaderText, MaxM.HeaderText, MaxQ.HeaderText))
            For Each w In My.Application.Daten.Referenzwagenliste
                For Each mw In If(w.MaxWerteListe, New List(Of CMaxWerte))
                    ' One row per class and span.
                    schreiber.WriteLine(String.Join(vbTab, w.Klasse, mw.Stuetzweite, mw.maxM, mw.maxQ))
                Next
            Next
        End Using

    End Sub

    ''' <summary>
    ''' The two settings of the calculation, saved when confirmed.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionsToolStripMenuItem.Click

        Using dlg As New Form With {.Text = OptionsToolStripMenuItem.Text.Replace("&", "").Replace("...", ""), .ClientSize = New Size(300, 110), .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False}
            ' Values outside Minimum and Maximum would throw when set, so the stored settings must
            ' lie in 0–6 and 0–10.
            Dim schritt As New NumericUpDown With {.Location = New Point(220, 12), .Width = 60, .Minimum = 0, .Maximum = 6, .Value = My.Settings.Schrittweitenbeschraenkung}
            Dim runden As New NumericUpDown With {.Location = New Point(220, 42), .Width = 60, .Minimum = 0, .Maximum = 10, .Value = My.Settings.RatioRunden}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(130, 76)}
            Dim abbrechen As New Button With {.Text = My.Resources.Strings.strAbbrechen, .DialogResult = DialogResult.Cancel, .Location = New Point(212, 76)}
            dlg.Controls.AddRange({New Label With {.Text = "Schrittweitenbeschraenkung", .Location = New Point(10, 15), .AutoSize = True}, schritt,
                                   New Label With {.Text = "RatioRunden", .Location = New Point(10, 45), .AutoSize = True}, runden, ok, abbrechen})
            ' Enter confirms and Escape cancels.
            dlg.AcceptButton = ok
            dlg.CancelButton = abbrechen
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                My.Settings.Schrittweitenbeschraenkung = CInt(schritt.Value)
                My.Settings.RatioRunden = CInt(runden.Value)
                ' Saved at once; the next calculation start reads them.
                My.Settings.Save()
            End If
        End Using

    End Sub

    Private Sub InfoAnzeigenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InfoAnzeigenToolStripMenuItem.Click

        InfoAnzeigenToolStripMenuItem.Checked = Not InfoAnzeigenToolStripMenuItem.Checked
        ' Both tooltip components follow the checked state of the menu item.
        ToolTipNormal.Active = InfoAnzeigenToolStripMenuItem.Checked
        ToolTipLaenger.Active = InfoAnzeigenToolStripMenuItem.Checked

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Using info As New frmSplashScreen
            info.ShowDialog(Me)
        End Using
    End Sub

    Private Sub DeutschToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeutschToolStripMenuItem.Click
        WechsleSprache("de", DeutschToolStripMenuItem)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        WechsleSprache("en", EnglishToolStripMenuItem)
    End Sub

    Private Sub FranciseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FranciseToolStripMenuItem.Click
        WechsleSprache("fr", FranciseToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' Takes the texts, column headers and tooltips of the window from its resources in that
    ''' language; German is the neutral one.
    ''' </summary>
    Private Sub WechsleSprache(ByVal sprache As String, ByVal gewaehlt As ToolStripMenuItem)

        Dim kultur As New Globalization.CultureInfo(sprache)
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim elemente As New List(Of Object)
        ' The form comes first, then every control, tool strip item, drop-down item and grid
        ' column below it.
        SammleElemente(Me, elemente)
        ' A context menu belongs to no control's Controls, so it is collected separately.
        SammleElemente(cmnuDgvMaxWerte, elemente)

        For Each element In elemente
            ' element is Object, so Name, Text and HeaderText are resolved at run time.
            Dim name As String = element.Name
            If TypeOf element Is DataGridViewColumn Then
                ' GetString falls back to the neutral resources when the culture has no entry.
                ' When no entry exists at all, the current text stays.
                element.HeaderText = If(resources.GetString(name & ".HeaderText", kultur), element.HeaderText)
            Else
                element.Text = If(resources.GetString(name & ".Text", kultur), element.Text)
            End If
            Dim tipp = resources.GetString(name & ".ToolTip", kultur)
            If tipp IsNot Nothing Then
                ' A control that already has a tip on ToolTipNormal keeps that component; any
                ' other gets its tip on ToolTipLaenger.
                CType(If(ToolTipNormal.GetToolTip(element) <> "", ToolTipNormal, ToolTipLaenger), ToolTip).SetToolTip(element, tipp)
            End If
        Next

        For Each item In {DeutschToolStripMenuItem, EnglishToolStripMenuItem, FranciseToolStripMenuItem}
            item.Checked = item Is gewaehlt
        Next
        ' Rebuilds the title bar from _DefaultTitle, since the loop may have changed the form's
        ' text.
        ZeigeTitel()

    End Sub

    Private Sub SammleElemente(ByVal element As Object, ByVal elemente As List(Of Object))

        ' Depth-first: each object is added before its children.
        elemente.Add(element)
        If TypeOf element Is Control Then
            For Each kind In CType(element, Control).Controls
                SammleElemente(kind, elemente)
            Next
        End If
        If TypeOf element Is ToolStrip Then
            For Each item In CType(element, ToolStrip).Items
                SammleElemente(item, elemente)
            Next
        End If
        If TypeOf element Is ToolStripDropDownItem Then
            For Each item In CType(element, ToolStripDropDownItem).DropDownItems
                SammleElemente(item, elemente)
            Next
        End If
        If TypeOf element Is DataGridView Then
            ' Columns have no children, so they are added without recursion.
            elemente.AddRange(CType(element, DataGridView).Columns.Cast(Of Object))
        End If

    End Sub

End Class
