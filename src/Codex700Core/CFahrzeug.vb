''' <summary>
''' A vehicle that runs between reference wagons: arrMaxWerteListe holds its values per class.
''' </summary>
Public Class CFahrzeug
    Inherits CWagen

    Public arrMaxWerteListe(11) As List(Of CMaxWerte)

End Class
