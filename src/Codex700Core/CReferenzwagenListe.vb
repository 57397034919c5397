''' <summary>
''' Reference wagons in class order.
''' </summary>
Public Class CReferenzwagenListe
    Inherits List(Of CWagen)

End Class
