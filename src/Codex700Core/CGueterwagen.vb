''' <summary>
''' The freight wagon whose load limits are computed. IstBestehender marks an existing wagon, for
''' which classes 3 to 5 are also compared with the modified reference list.
''' </summary>
Public Class CGueterwagen
    Inherits CWagen

    Public Property Typennummer As String = ""
    Public Property Gattungskennzahl As String = ""
    Public Property IstBestehender As Boolean
    Public Property VereinfachteMethodeAngewendet As Boolean

End Class
