''' <summary>
''' Drives the main window and its dialogs as a user would and checks what they show against the
''' program's data. Each test runs inside ImUiThread on the one shared UI thread, opens frmMain
''' through Hauptfenster, clicks buttons and menu items, and waits with WarteAufRechnung or Warte
''' until the background worker is done before it asserts. All tests read the same CDatenSchicht
''' through ProgrammDaten, so the reference list, the freight wagon and the train carry over from
''' one test to the next. Modal dialogs are handled by a BeimDialog action that is set up before the
''' click that opens them.
''' </summary>
Public Class HauptfensterTests

    <Fact>
    Public Sub Start_rechnet_die_Referenzwagen_und_listet_die_Klassen()
        ' Hauptfenster returns only after the start-up run over all reference wagons, so every
        ' wagon's MaxWerteListe is already filled here.
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           Assert.Equal(Global.Codex700.My.Resources.Strings.strBerechnungBeendet, f.slbBerechnung.Text)
                           ' The combo box lists the classes in the order of the reference list,
                           ' index 0 to 11. This is the order the Lastgrenzraster arrays and
                           ' Lastgrenzen(f) use.
                           Assert.Equal({"A", "B1", "B2", "C2", "C3", "C4", "D2", "D3", "D4", "D4xL", "E4", "E5"},
                                        f.cbRefWagenListe.Items.Cast(Of Object).Select(Function(i) f.cbRefWagenListe.GetItemText(i)))
                           ' The form binds to the application's own data object, not to a copy,
                           ' so the later tests can check results through ProgrammDaten.
                           Assert.Same(ProgrammDaten, f.CDatenSchichtBindingSource.DataSource)
                           Assert.All(ProgrammDaten.Referenzwagenliste,
                                      Sub(w) Assert.NotEmpty(w.MaxWerteListe))
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub Wagen_bekommt_sein_Lastgrenzraster()
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           GibD4WagenEin(f)
                           ' The total is own weight plus payload, 20 + 70 = 90 t. That equals
                           ' four axles of 22.5 t, the D4 reference wagon's 4 P.
                           Assert.Equal("90", f.tbGesamtgewicht.Text)

                           ' Cancelled at once, the run shows no limits.
                           f.btnBerechnen.PerformClick()
                           ' Cancelling right after the start must end the worker without writing
                           ' results, so the A limit box stays empty.
                           f.btnCancelCalc.PerformClick()
                           WarteAufRechnung(f)
                           Assert.Equal("", f.tbLGA.Text)

                           f.btnBerechnen.PerformClick()
                           WarteAufRechnung(f)
                           Dim lg = Lastgrenzen(f)
                           ' The wagon has the D4 reference wagon's geometry and axle load.
                           ' Against class D4 (index 8), its full payload of 70 t is therefore the
                           ' limit.
                           Assert.Equal(70, lg(8))
                           ' Classes A, B1 and B2 allow 16 and 18 t axle loads, less than 22.5 t,
                           ' so their limits fall below the full payload.
                           Assert.True(lg(0) < 70 And lg(1) < 70 And lg(2) < 70)
                           ' The three default span levels give 53 distinct spans: 1 to 10 by 0.5
                           ' is 19, 11 to 30 by 1 adds 20, and 35 to 100 by 5 adds 14, one row
                           ' each.
                           Assert.Equal(53, f.dgvMaxWerte.Rows.Count)
                           Assert.NotNull(f.picMaxM.Image)
                           Assert.NotNull(f.picMaxQ.Image)
                           Assert.NotNull(f.picSkizze.Image)
                           ' The computed wagon is the same object as the train's first wagon.
                           ' Results written to one are therefore seen on the other.
                           Assert.Same(ProgrammDaten.Gueterwagen, ProgrammDaten.MeinZug.WagenListe(0))

                           ' Unsymmetric and existing, the wagon computes too.
                           f.cbIstSymmetrisch.Checked = False
                           f.cbIstBestehend.Checked = True
                           f.btnBerechnen.PerformClick()
                           WarteAufRechnung(f)
                           Assert.False(ProgrammDaten.Gueterwagen.IstSymmetrisch)
                           ' Even unsymmetric and existing, where classes 3 to 5 are also compared
                           ' with the modified reference list, no limit may exceed the 70 t
                           ' payload.
                           Assert.All(Lastgrenzen(f), Sub(x) Assert.InRange(x, 0, 70))
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub Gespeicherter_Wagen_kommt_nach_dem_Neustart_gleich_zurueck()
        Dim datei = IO.Path.Combine(IO.Path.GetTempPath(), "Testwagen.c7w")
        ImUiThread(Sub()
                       Dim vorher As Double()
                       Using f = Hauptfenster()
                           GibD4WagenEin(f)
                           f.cbIstBestehend.Checked = True
                           ' A change to the wagon marks the title with " *" until the file is
                           ' saved.
                           Assert.EndsWith(" *", f.Text)
                           f.SpeichereDatei(datei)
                           ' After saving, the title shows the file name and no longer ends with
                           ' the change marker.
                           Assert.Equal(Global.Codex700.My.Resources.Strings.strProgrammTitel & " - Testwagen.c7w", f.Text)
                           f.btnBerechnen.PerformClick()
                           WarteAufRechnung(f)
                           vorher = Lastgrenzen(f)
                           ' New clears the entries and the results, so the values below can only
                           ' come from the file.
                           f.NewToolStripMenuItem.PerformClick()
                           Assert.Equal("", f.tbName.Text)
                           Assert.Equal("", f.tbLGD4.Text)
                       End Using
                       Using f = Hauptfenster()
                           ' The second window shares the same program data as the first. Only the
                           ' file carries the wagon over.
                           f.OeffneDatei(datei)
                           Assert.Equal("Testwagen D4", f.tbName.Text)
                           Assert.Equal("4711", f.tbTypennummer.Text)
                           Assert.True(f.cbIstBestehend.Checked)
                           Assert.False(f.Text.EndsWith("*"))
                           f.btnBerechnen.PerformClick()
                           WarteAufRechnung(f)
                           ' The reloaded wagon must give exactly the same limits, element by
                           ' element, as before saving.
                           Assert.Equal(vorher, Lastgrenzen(f))
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub Bericht_des_gerechneten_Wagens_hat_eine_Seite()
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           GibD4WagenEin(f)
                           f.btnBerechnen.PerformClick()
                           WarteAufRechnung(f)
                           Assert.True(f.BereiteDruckVor())
                           ' BereiteDruckVor hands the document the computed freight wagon itself.
                           Assert.Same(ProgrammDaten.Gueterwagen, f.pdocUICBasic.Wagen)
                           ' As the preview does: the page is drawn into images.
                           Dim vorschau As New System.Drawing.Printing.PreviewPrintController
                           ' A PreviewPrintController draws each page into an image instead of
                           ' sending it to a printer. This lets the page count and the pixels be
                           ' checked.
                           f.pdocUICBasic.PrintController = vorschau
                           f.pdocUICBasic.Print()
                           Dim seiten = vorschau.GetPreviewPageInfo()
                           Assert.Single(seiten)
                           ' Ink in the result block, below the header and the inputs.
                           Dim bild = CType(seiten(0).Image, System.Drawing.Bitmap)
                           Dim dunkel = 0
                           ' Every second pixel is checked in a band from h/2 − h/8 to h/2. For a
                           ' height of 1100, that is rows 413 to 550. More than 100 dark pixels
                           ' there show that results were printed.
                           For y = bild.Height \ 2 - bild.Height \ 8 To bild.Height \ 2 Step 2
                               For x = 0 To bild.Width - 1 Step 2
                                   If bild.GetPixel(x, y).GetBrightness() < 0.5 Then dunkel += 1
                               Next
                           Next
                           Assert.True(dunkel > 100, dunkel.ToString())
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub Analyse_rechnet_Stuetzweite_und_Bereich()
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           GibD4WagenEin(f)
                           f.btnBerechnen.PerformClick()
                           WarteAufRechnung(f)
                           f.AnalyseToolStripMenuItem.PerformClick()
                           Dim a = f.OwnedForms.OfType(Of frmStuetzweitenform).Single()
                           ' Each run disables btnBerechnen, so waiting until it is enabled again
                           ' waits for the worker to finish.
                           Dim rechne = Sub(knopf As Button)
                                            knopf.PerformClick()
                                            Warte(Function() a.btnBerechnen.Enabled)
                                        End Sub

                           ' As under a debugger: a control set from the worker thread throws. The
                           ' one message expected is that of the run without a wagon below.
                           Control.CheckForIllegalCrossThreadCalls = True
                           ' The handler takes the first modal dialog that shows and keeps its
                           ' caption. It is set up once and stops after that dialog, so it catches
                           ' only the run without a wagon.
                           Dim meldung = ""
                           BeimDialog(Sub(d)
                                          meldung = d.Text
                                          d.Close()
                                      End Sub)

                           ' A span that is not a number gives no result text. Any dialog here
                           ' would be caught instead of the one expected later.
                           a.tbStuetzweite.Text = "zwanzig"
                           rechne(a.btnBerechnen)
                           Assert.Equal("", a.tbInfo.Text)

                           ' E4 follows D4xL in the list, as in the reference list.
                           a.tbStuetzweite.Text = "20"
                           a.cbRefWagenListe.SelectedIndex = a.cbRefWagenListe.Items.IndexOf("E4")
                           rechne(a.btnBerechnen)
                           ' E4 is index 10 in the reference list. Its span-20 entry is compared
                           ' with the words at positions 3 and 7 of the info text, to 6 decimal
                           ' places.
                           Dim e4 = ProgrammDaten.Referenzwagenliste(10).MaxWerteListe.Single(Function(m) m.Stuetzweite = 20)
                           Dim werte = a.tbInfo.Text.Split(" "c)
                           Assert.Equal(e4.maxM_EG, CDbl(werte(3)), 6)
                           Assert.Equal(e4.maxQ_EG, CDbl(werte(7)), 6)
                           Assert.NotNull(a.picboxDiagrammM.Image)

                           ' Right after the start no wagon is computed yet: the run fails and says so.
                           Dim gerechnet = ProgrammDaten.Gueterwagen
                           ' Without a freight wagon the run fails with a dialog captioned by the
                           ' program title. The wagon is put back before the assert so later tests
                           ' still find it.
                           ProgrammDaten.Gueterwagen = Nothing
                           a.cbRefWagenListe.SelectedIndex = 0
                           rechne(a.btnBerechnen)
                           ProgrammDaten.Gueterwagen = gerechnet
                           Assert.Equal(Global.Codex700.My.Resources.Strings.strProgrammTitel, meldung)

                           a.cbRefWagenListe.SelectedIndex = 1
                           a.tbVon.Text = "-10"
                           a.tbBis.Text = "30"
                           a.tbSchritt.Text = "0.5"
                           ' From −10 to 30 in steps of 0.5 gives (30 − (−10)) / 0.5 = 80 steps.
                           ' Both ends count, so the tables below have 81 rows.
                           Assert.Equal("80", a.tbAnzahlSchritte.Text)
                           rechne(a.btnBereich)
                           Assert.Equal(81, a.dgvWerteM.Rows.Count)
                           Assert.Equal(81, a.dgvWerteQ.Rows.Count)
                           Assert.NotNull(a.picboxDiagrammQ.Image)

                           ' A cancelled run leaves the results as they were.
                           Dim vorher = a.tbInfo.Text
                           a.cbRefWagenListe.SelectedIndex = 0
                           ' A range run cancelled at once must leave the info text from the last
                           ' finished run.
                           a.btnBereich.PerformClick()
                           a.btnCancelCalc.PerformClick()
                           Warte(Function() a.btnBerechnen.Enabled)
                           Assert.Equal(vorher, a.tbInfo.Text)
                           Control.CheckForIllegalCrossThreadCalls = False
                           a.Close()
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub Referenzwagen_Details_Neu_rechnen_und_Speichern()
        Dim datei = IO.Path.Combine(IO.Path.GetTempPath(), "Referenzwagen.txt")
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           Dim details = New Dictionary(Of String, String)
                           For Each klasse In {"A", "E5"}
                               f.cbRefWagenListe.SelectedIndex = f.cbRefWagenListe.FindStringExact(klasse)
                               BeimDialog(Sub(d)
                                              ' Each details dialog holds one text box, whose text
                                              ' is collected per class.
                                              details(klasse) = d.Controls.OfType(Of TextBox).Single().Text
                                              d.Close()
                                          End Sub)
                               f.RefWagenDetailsToolStripMenuItem.PerformClick()
                           Next
                           Assert.Contains("Referenzwagen A", details("A"))
                           ' The A wagon is built with axle load P = 16 t and E5 with 25 t, as in
                           ' the class table.
                           Assert.Contains("P = 16 t", details("A"))
                           Assert.Contains("P = 25 t", details("E5"))
                           ' The E5 details hold one tab-separated header line plus one line per
                           ' span, 53 in all.
                           Assert.Equal(1 + 53, details("E5").Split(ChrW(10)).Count(Function(z) z.Contains(vbTab)))

                           f.SpeichereReferenzwerte(datei)
                           ' The first line is skipped as a header. The first tab-separated column
                           ' of the rest, taken in order of first appearance, must give all twelve
                           ' classes in list order.
                           Dim klassen = IO.File.ReadAllLines(datei).Skip(1).Select(Function(z) z.Split(ChrW(9))(0)).Distinct()
                           Assert.Equal({"A", "B1", "B2", "C2", "C3", "C4", "D2", "D3", "D4", "D4xL", "E4", "E5"}, klassen)

                           Dim liste = ProgrammDaten.Referenzwagenliste(0).MaxWerteListe
                           f.RefWagenRechnenToolStripMenuItem.PerformClick()
                           ' The worker starts at once from the menu item, so it is still busy
                           ' right after the click.
                           Assert.True(f.bwRechner.IsBusy)
                           WarteAufRechnung(f)
                           Assert.Equal(Global.Codex700.My.Resources.Strings.strBerechnungBeendet, f.slbBerechnung.Text)
                           ' Recomputing refills the same MaxWerteListe object rather than
                           ' replacing it, and it again holds one entry per span.
                           Assert.Same(liste, ProgrammDaten.Referenzwagenliste(0).MaxWerteListe)
                           Assert.Equal(53, liste.Count)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub Optionen_werden_gespeichert()
        Dim einstellungen = Global.Codex700.My.MySettings.Default
        Dim alt = {einstellungen.Schrittweitenbeschraenkung, einstellungen.RatioRunden}
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           BeimDialog(Sub(d)
                                          Dim felder = d.Controls.OfType(Of NumericUpDown).ToList()
                                          ' The first NumericUpDown starts at the stored step
                                          ' limit.
                                          Assert.Equal(alt(0), felder(0).Value)
                                          felder(0).Value = 2
                                          felder(1).Value = 3
                                          ' The accept button closes the dialog and stores both
                                          ' values.
                                          CType(d.AcceptButton, Button).PerformClick()
                                      End Sub)
                           f.OptionsToolStripMenuItem.PerformClick()
                       End Using
                   End Sub)
        Try
            ' Reload discards what is in memory and reads the saved settings. This shows the
            ' values were written, not just set.
            einstellungen.Reload()
            Assert.Equal(2, einstellungen.Schrittweitenbeschraenkung)
            Assert.Equal(3, einstellungen.RatioRunden)
        Finally
            ' The old values are saved back even if an assert fails, so later runs start from the
            ' same settings.
            einstellungen.Schrittweitenbeschraenkung = alt(0)
            einstellungen.RatioRunden = alt(1)
            einstellungen.Save()
        End Try
    End Sub

    <Fact>
    Public Sub Info_anzeigen_schaltet_die_Tooltips_und_About_zeigt_Titel_und_Version()
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           ' Tooltips start off; the menu item turns both tooltip sets on and off
                           ' together.
                           Assert.False(f.ToolTipNormal.Active)
                           f.InfoAnzeigenToolStripMenuItem.PerformClick()
                           Assert.True(f.InfoAnzeigenToolStripMenuItem.Checked)
                           Assert.True(f.ToolTipNormal.Active And f.ToolTipLaenger.Active)
                           Assert.NotEqual("", f.ToolTipNormal.GetToolTip(f.tbNutzlast))
                           f.InfoAnzeigenToolStripMenuItem.PerformClick()
                           Assert.False(f.InfoAnzeigenToolStripMenuItem.Checked Or f.ToolTipNormal.Active Or f.ToolTipLaenger.Active)

                           Dim info = ""
                           BeimDialog(Sub(d)
                                          ' About opens the splash form as a modal dialog. Its
                                          ' info text must hold the program title and the
                                          ' assembly's version.
                                          Assert.IsType(Of frmSplashScreen)(d)
                                          info = CType(d, frmSplashScreen).rtbProgrammInfo.Text
                                          d.Close()
                                      End Sub)
                           f.AboutToolStripMenuItem.PerformClick()
                           Assert.Contains(Global.Codex700.My.Resources.Strings.strProgrammTitel, info)
                           Assert.Contains(GetType(frmMain).Assembly.GetName().Version.ToString(), info)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub Sprache_wechselt_die_Texte_des_Fensters()
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           ' The language items relabel the menus, labels, buttons, grid headers
                           ' and tooltips of the open window without reopening it.
                           f.EnglishToolStripMenuItem.PerformClick()
                           Assert.Equal("&File", f.FileToolStripMenuItem.Text)
                           Assert.Equal("Payload [t]", f.Label2.Text)
                           Assert.Equal("Calculate", f.btnBerechnen.Text)
                           Assert.Equal("Span [m]", f.STW.HeaderText)
                           Assert.Equal("Payload in tonnes", f.ToolTipNormal.GetToolTip(f.tbNutzlast))
                           Assert.True(f.EnglishToolStripMenuItem.Checked And Not f.DeutschToolStripMenuItem.Checked)
                           f.FranciseToolStripMenuItem.PerformClick()
                           Assert.Equal("&Fichier", f.FileToolStripMenuItem.Text)
                           f.DeutschToolStripMenuItem.PerformClick()
                           Assert.Equal("&Datei", f.FileToolStripMenuItem.Text)
                           Assert.Equal("Nutzlast [t]", f.Label2.Text)
                           ' The class label keeps its class name in every language.
                           Assert.Equal("A", f.lbLGA.Text)
                           ' Only one language item is checked at a time.
                           Assert.True(f.DeutschToolStripMenuItem.Checked And Not f.EnglishToolStripMenuItem.Checked And Not f.FranciseToolStripMenuItem.Checked)
                       End Using
                   End Sub)
    End Sub

End Class
