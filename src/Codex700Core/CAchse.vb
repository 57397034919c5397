''' <summary>
''' One axle: Abstand is the distance to the axle before it (the first axle: to the buffer), or in
''' an axle list of CRechner the position along the track.
''' </summary>
Public Class CAchse

    Public Property Abstand As Double
    Public Property Eigengewicht As Double
    Public Property Nutzlast As Double

    Public Sub New(ByVal abstand As Double, ByVal eigengewicht As Double, ByVal nutzlast As Double)

        Me.Abstand = abstand
        Me.Eigengewicht = eigengewicht
        Me.Nutzlast = nutzlast

    End Sub

End Class
