''' <summary>
''' One span level: spans from StartStuetzweite to EndStuetzweite in steps of Schrittweite.
''' </summary>
Public Class CStuetzweitenstufe

    Public Property StartStuetzweite As Double
    Public Property EndStuetzweite As Double
    Public Property Schrittweite As Double

    Public Sub New(ByVal startStuetzweite As Double, ByVal endStuetzweite As Double, ByVal schrittweite As Double)

        Me.StartStuetzweite = startStuetzweite
        Me.EndStuetzweite = endStuetzweite
        Me.Schrittweite = schrittweite

    End Sub

End Class
