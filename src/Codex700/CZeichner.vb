''' <summary>
''' Draws the charts of the program's windows.
''' </summary>
Public Class CZeichner

    ''' <summary>
    ''' Draws the points as a line chart over the whole picture box, with both axes labelled, and
    ''' returns the largest value.
    ''' </summary>
    Public Shared Function ZeichneStw(ByVal punkte As List(Of KeyValuePair(Of Double, Double)), ByVal xBeschriftung As String, ByVal yBeschriftung As String, ByVal pic As PictureBox) As Double

        ' The largest value is taken before the size check, so a box too small to draw in still
        ' gets its return value. An empty list throws InvalidOperationException here.
        Dim maxY = punkte.Max(Function(p) p.Value)
        ' A box below 80×60 keeps its old image.
        If pic.ClientSize.Width < 80 Or pic.ClientSize.Height < 60 Then Return maxY

        Dim minX = punkte.Min(Function(p) p.Key)
        Dim maxX = punkte.Max(Function(p) p.Key)
        ' The value axis always includes zero: values from 3 to 8 give an axis from 0 to 8, and
        ' values from -2 to 5 give one from -2 to 5.
        Dim minY = Math.Min(0, punkte.Min(Function(p) p.Value))
        Dim bild As New Bitmap(pic.ClientSize.Width, pic.ClientSize.Height)
        ' Margins are 55 px left, 10 top, 15 right and 30 below for the labels. A 300×200 box
        ' gives a 230×160 plot area.
        Dim rand As New Rectangle(55, 10, bild.Width - 70, bild.Height - 40)

        Using g = Graphics.FromImage(bild), schrift As New Font("Arial", 8)
            g.Clear(Color.White)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.DrawRectangle(Pens.Gray, rand)
            g.DrawString(yBeschriftung, schrift, Brushes.Black, 2, 2)
            g.DrawString(xBeschriftung, schrift, Brushes.Black, rand.Right - 40, rand.Bottom + 16)
            g.DrawString(maxY.ToString("0.##"), schrift, Brushes.Black, 2, rand.Top + 10)
            g.DrawString(minY.ToString("0.##"), schrift, Brushes.Black, 2, rand.Bottom - 12)
            g.DrawString(minX.ToString("0.##"), schrift, Brushes.Black, rand.Left, rand.Bottom + 2)
            g.DrawString(maxX.ToString("0.##"), schrift, Brushes.Black, rand.Right - 30, rand.Bottom + 2)

            ' A zero range becomes 1 so the mapping stays finite. Such points then sit at the left
            ' edge or at the bottom.
            Dim breiteX = If(maxX > minX, maxX - minX, 1)
            Dim breiteY = If(maxY > minY, maxY - minY, 1)
            ' Points are sorted by span so the line runs left to right. Screen y grows downward,
            ' so values are mapped from Bottom up. Example: with minX 10, maxX 50 and width 230, a
            ' span of 30 lands at 55 + 0.5 × 230 = 170.
            Dim linie = punkte.OrderBy(Function(p) p.Key).Select(Function(p) New PointF(CSng(rand.Left + (p.Key - minX) / breiteX * rand.Width), CSng(rand.Bottom - (p.Value - minY) / breiteY * rand.Height))).ToArray()
            ' DrawLines needs at least two points, so a single point becomes a 4 px dot.
            If linie.Length > 1 Then
                g.DrawLines(Pens.Blue, linie)
            Else
                g.FillEllipse(Brushes.Blue, linie(0).X - 2, linie(0).Y - 2, 4, 4)
            End If
        End Using

        ' The new bitmap is shown before the old one is disposed.
        Dim alt = pic.Image
        pic.Image = bild
        If alt IsNot Nothing Then alt.Dispose()
        Return maxY

    End Function

End Class
