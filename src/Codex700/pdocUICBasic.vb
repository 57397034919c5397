''' <summary>
''' The wagon report on one page: header, input block, result block, remarks and footer, each as
''' high as its property says (in millimetres) and in its font.
''' </summary>
Public Class pdocUICBasic
    Inherits System.Drawing.Printing.PrintDocument

    Public Property Wagen As CGueterwagen
    Public Property HeaderHeight As Single
    Public Property EingabeHeight As Single
    Public Property ErgebnisHeight As Single
    Public Property BemerkungHeight As Single
    Public Property FooterHeight As Single
    Public Property HeaderFont As Font
    Public Property DetailFont As Font
    Public Property DetailFontSmall As Font
    Public Property FooterFont As Font
    Public Property DefaultReportFont As Font

    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        MyBase.OnPrintPage(e)
        Dim g = e.Graphics
        ' Mono places text on a printer's page in points, whatever the page unit, so the page is
        ' drawn in points there and in hundredths of an inch in the preview. The blocks are
        ' centred on the page, whose bounds are in hundredths of an inch.
        _proZoll = If(PrintController.IsPreview, 100, 72)
        If Not PrintController.IsPreview Then g.PageUnit = GraphicsUnit.Point
        Dim breite = e.PageBounds.Width * _proZoll / 100 - Mm(40)
        Dim hoehe = Mm(HeaderHeight + EingabeHeight + ErgebnisHeight + BemerkungHeight + FooterHeight)
        Dim y = Math.Max(Mm(10), (e.PageBounds.Height * _proZoll / 100 - hoehe) / 2)
        Dim x = Mm(20)
        Dim w = Wagen

        ' Kopf
        g.DrawString(My.Resources.Strings.strProgrammTitel, If(HeaderFont, DefaultReportFont), Brushes.Black, x, y)
        Dim datum = Date.Today.ToShortDateString
        g.DrawString(datum, If(HeaderFont, DefaultReportFont), Brushes.Black, x + breite - g.MeasureString(datum, If(HeaderFont, DefaultReportFont)).Width, y)
        y += Mm(HeaderHeight)
        g.DrawLine(Pens.Black, x, y - Mm(2), x + breite, y - Mm(2))

        ' Eingaben
        Dim zeile = DetailFont.GetHeight(g) + Mm(0.3F)
        Dim eingaben = {"Name", w.Name, "Typennummer", w.Typennummer, "Gattungskennzahl", w.Gattungskennzahl,
            "Achsanzahl", CStr(w.Achsanzahl), "Eigengewicht [t]", w.GetEigengewicht.ToString("0.0##"),
            "Nutzlast [t]", w.GetNutzlast.ToString("0.0##"), "Gesamtgewicht [t]", w.GetGesamtgewicht.ToString("0.0##"),
            "Symmetrisch", JaNein(w.IstSymmetrisch), "Gleiche Achslasten", JaNein(w.HatGleicheAchslasten), "Bestehender Wagen", JaNein(w.IstBestehender)}
        For i = 0 To eingaben.Length - 1 Step 2
            g.DrawString(eingaben(i), DetailFont, Brushes.Black, x, y + zeile * (i \ 2))
            g.DrawString(eingaben(i + 1), DetailFont, Brushes.Black, x + Mm(55), y + zeile * (i \ 2))
        Next

        ' Achsen: Abstand zur vorigen Achse (der ersten: zum Puffer), Eigengewicht und Nutzlast.
        Dim klein = DetailFontSmall.GetHeight(g) + Mm(0.5F)
        Dim xa = x + Mm(105)
        For Each spalte In {"Achse", "Abst. [m]", "EG [t]", "NL [t]"}.Select(Function(t, i) New With {t, i})
            g.DrawString(spalte.t, DetailFontSmall, Brushes.Black, xa + spalte.i * Mm(21), y)
        Next
        For i = 0 To w.Achsanzahl
            Dim werte = If(i < w.Achsanzahl,
                {CStr(i + 1), w.Achsen(i).Abstand.ToString("0.0##"), w.Achsen(i).Eigengewicht.ToString("0.0##"), w.Achsen(i).Nutzlast.ToString("0.0##")},
                {"Puffer", w.AbstandEndPuffer.ToString("0.0##"), "", ""})
            For s = 0 To 3
                g.DrawString(werte(s), DetailFontSmall, Brushes.Black, xa + s * Mm(21), y + klein * (i + 1))
            Next
        Next
        y += Mm(EingabeHeight)
        g.DrawLine(Pens.Black, x, y - Mm(2), x + breite, y - Mm(2))

        ' Ergebnis: die 12 Lastgrenzen in Klassenfolge
        g.DrawString("Lastgrenzen [t]", DetailFont, Brushes.Black, x, y)
        Dim zelle = breite / 6
        For kl = 0 To 11
            Dim zx = x + (kl Mod 6) * zelle
            Dim zy = y + zeile * 1.5F + (kl \ 6) * zeile * 2.5F
            g.DrawRectangle(Pens.Gray, zx, zy, zelle, zeile * 2.2F)
            g.DrawString(My.Application.Daten.Referenzwagenliste(kl).Klasse, DetailFontSmall, Brushes.Black, zx + Mm(1), zy + Mm(0.5F))
            g.DrawString(w.Lastgrenzraster.Lastgrenzen(kl).ToString("0.0"), DetailFont, Brushes.Black, zx + zelle / 3, zy + zeile)
        Next
        y += Mm(ErgebnisHeight)
        g.DrawLine(Pens.Black, x, y - Mm(2), x + breite, y - Mm(2))

        ' Bemerkungen
        g.DrawString("Bemerkungen", DetailFont, Brushes.Black, x, y)
        g.DrawRectangle(Pens.Gray, x, y + zeile + Mm(1), breite, Mm(BemerkungHeight - 5) - zeile)
        y += Mm(BemerkungHeight)

        ' Fuss
        g.DrawLine(Pens.Black, x, y, x + breite, y)
        g.DrawString(w.Name & " " & w.Typennummer, If(FooterFont, DefaultReportFont), Brushes.Black, x, y + Mm(1))

    End Sub

    ''' <summary>
    ''' Page units per inch.
    ''' </summary>
    Private _proZoll As Single

    Private Function Mm(ByVal millimeter As Single) As Single
        Return millimeter * _proZoll / 25.4F
    End Function

    Private Shared Function JaNein(ByVal wert As Boolean) As String
        Return If(wert, "ja", "nein")
    End Function

End Class
