''' <summary>
''' The largest moment and shear for one span, split into own weight and payload, and the ratios
''' against each reference class.
''' </summary>
Public Class CMaxWerte

    Public Property Stuetzweite As Double
    Public Property maxM_EG As Double
    Public Property maxM_NL As Double
    Public Property maxQ_EG As Double
    Public Property maxQ_NL As Double
    Public ratioM() As Double
    Public ratioQ() As Double

    Public ReadOnly Property maxM As Double
        Get
            Return maxM_EG + maxM_NL
        End Get
    End Property

    Public ReadOnly Property maxQ As Double
        Get
            Return maxQ_EG + maxQ_NL
        End Get
    End Property

End Class
