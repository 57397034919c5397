''' <summary>
''' Per class index 0 to 11 (A, B1, B2, C2, C3, C4, D2, D3, D4, D4xL, E4, E5): the load limit and
''' the largest ratios of moment and shear.
''' </summary>
Public Class CLastgrenzraster

    Public Lastgrenzen(11) As Double
    Public maxRatioM(11) As Double
    Public maxRatioQ(11) As Double

End Class
