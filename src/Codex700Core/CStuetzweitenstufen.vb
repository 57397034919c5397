''' <summary>
''' The span levels in rising order; the last level's end is the largest span.
''' </summary>
Public Class CStuetzweitenstufen
    Inherits List(Of CStuetzweitenstufe)

End Class
