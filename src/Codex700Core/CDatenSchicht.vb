''' <summary>
''' The program's data: the reference wagons in class order, the modified reference wagons for
''' existing wagons (C2, C3, C4 for classes 3 to 5), the span levels, the current wagon and train.
''' </summary>
Public Class CDatenSchicht

    ''' <summary>
    ''' Class, axle load P in t and load per metre p in t/m of each reference class, in class order.
    ''' </summary>
    Private Shared ReadOnly Klassen As Object(,) = {
        {"A", 16.0, 5.0}, {"B1", 18.0, 5.0}, {"B2", 18.0, 6.4}, {"C2", 20.0, 6.4},
        {"C3", 20.0, 7.2}, {"C4", 20.0, 8.0}, {"D2", 22.5, 6.4}, {"D3", 22.5, 7.2},
        {"D4", 22.5, 8.0}, {"D4xL", 22.5, 8.0}, {"E4", 25.0, 8.0}, {"E5", 25.0, 8.8}}

    ''' <summary>
    ''' Buffer to first axle of a reference wagon, and of a modified one (bogies nearer the ends).
    ''' </summary>
    Private Const Ueberhang As Double = 1.5
    Private Const UeberhangCMod As Double = 0.75
    Private Const Drehgestellachsstand As Double = 1.8

    Public Property Referenzwagenliste As New CReferenzwagenListe
    Public Property ReferenzwagenlisteCMod As New CReferenzwagenListe
    Public Property MeineStuetzweitenstufen As New CStuetzweitenstufen From {
        New CStuetzweitenstufe(1, 10, 0.5), New CStuetzweitenstufe(10, 30, 1), New CStuetzweitenstufe(30, 100, 5)}
    Public Property Gueterwagen As CGueterwagen
    Public Property MeinZug As CZug

    Public Sub New()

        For i = 0 To Klassen.GetUpperBound(0)
            Referenzwagenliste.Add(ErzeugeReferenzwagen(CStr(Klassen(i, 0)), CDbl(Klassen(i, 1)), CDbl(Klassen(i, 2)), Ueberhang))
        Next

        For i = 3 To 5
            ReferenzwagenlisteCMod.Add(ErzeugeReferenzwagen(CStr(Klassen(i, 0)), CDbl(Klassen(i, 1)), CDbl(Klassen(i, 2)), UeberhangCMod))
        Next

    End Sub

    ''' <summary>
    ''' A four-axle wagon on two bogies with axle load P, as long as 4 P / p, carrying all as own
    ''' weight.
    ''' </summary>
    Private Shared Function ErzeugeReferenzwagen(ByVal klasse As String, ByVal achslast As Double, ByVal lastProMeter As Double, ByVal ueberhangPuffer As Double) As CWagen

        Dim laenge = 4 * achslast / lastProMeter
        Dim w As New CWagen With {.Name = "Referenzwagen " & klasse, .Klasse = klasse, .AbstandEndPuffer = ueberhangPuffer}

        For Each abstand In {ueberhangPuffer, Drehgestellachsstand, laenge - 2 * ueberhangPuffer - 2 * Drehgestellachsstand, Drehgestellachsstand}
            w.Achsen.Add(New CAchse(abstand, achslast, 0))
        Next

        Return w

    End Function

End Class
