''' <summary>
''' A train of wagons. An endless train repeats its wagon list without end; otherwise the list is
''' the whole train.
''' </summary>
Public Class CZug

    Public Property Name As String = ""
    Public Property IstEndloszug As Boolean = True
    Public Property WagenListe As New List(Of CWagen)
    Public Property MaxWerteListe As New List(Of CMaxWerte)
    Public Property MeineStuetzweitenstufen As CStuetzweitenstufen
    Public Property Lastgrenzraster As New CLastgrenzraster

    Public Function GetLaenge() As Double

        Return WagenListe.Sum(Function(w) w.GetLaenge())

    End Function

    Public Function GetNutzlast() As Double

        Return WagenListe.Sum(Function(w) w.GetNutzlast())

    End Function

    ''' <summary>
    ''' Takes over z with copies of its wagons and axles; the results start empty.
    ''' </summary>
    Public Sub CopyFrom(ByVal z As CZug)

        Name = z.Name
        IstEndloszug = z.IstEndloszug
        MeineStuetzweitenstufen = z.MeineStuetzweitenstufen
        WagenListe = z.WagenListe.Select(Function(w) w.Kopie()).ToList()

    End Sub

End Class
