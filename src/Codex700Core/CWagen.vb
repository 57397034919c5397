''' <summary>
''' A wagon: its axles from buffer to buffer and their loads in tonnes. Reference wagons carry
''' their class in Klasse and their whole load as Eigengewicht.
''' </summary>
Public Class CWagen

    Public Property Name As String = ""
    Public Property Klasse As String = ""
    Public Property Achsen As New List(Of CAchse)

    ''' <summary>
    ''' Distance from the last axle to the buffer at the wagon's end.
    ''' </summary>
    Public Property AbstandEndPuffer As Double
    Public Property IstSymmetrisch As Boolean = True
    Public Property HatGleicheAchslasten As Boolean = True
    Public Property MaxWerteListe As List(Of CMaxWerte)
    Public Property Lastgrenzraster As New CLastgrenzraster

    Public ReadOnly Property Achsanzahl As Integer
        Get
            Return Achsen.Count
        End Get
    End Property

    ''' <summary>
    ''' Buffer to buffer: all axle distances plus the end buffer distance.
    ''' </summary>
    Public Function GetLaenge() As Double

        Return Achsen.Sum(Function(a) a.Abstand) + AbstandEndPuffer

    End Function

    Public Function GetEigengewicht() As Double

        Return Achsen.Sum(Function(a) a.Eigengewicht)

    End Function

    Public Function GetNutzlast() As Double

        Return Achsen.Sum(Function(a) a.Nutzlast)

    End Function

    Public Function GetGesamtgewicht() As Double

        Return GetEigengewicht() + GetNutzlast()

    End Function

    ''' <summary>
    ''' A copy of the same type with copies of the axles, so loads can change on the copy alone.
    ''' </summary>
    Friend Function Kopie() As CWagen

        Dim w = CType(MemberwiseClone(), CWagen)
        w.Achsen = Achsen.Select(Function(a) New CAchse(a.Abstand, a.Eigengewicht, a.Nutzlast)).ToList()
        w.Lastgrenzraster = New CLastgrenzraster
        Return w

    End Function

End Class
