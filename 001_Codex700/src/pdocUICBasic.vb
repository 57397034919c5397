''' <summary>
''' The wagon report: header, input block, result block, remarks and footer, each with its height
''' and font.
''' </summary>
Public Class pdocUICBasic
    Inherits System.Drawing.Printing.PrintDocument

    Public Property Wagen As CGueterwagen
    Public Property HeaderHeight As Single
    Public Property EingabeHeight As Single
    Public Property ErgebnisHeight As Single
    Public Property BemerkungHeight As Single
    Public Property FooterHeight As Single
    Public Property HeaderFont As Font
    Public Property DetailFont As Font
    Public Property DetailFontSmall As Font
    Public Property FooterFont As Font
    Public Property DefaultReportFont As Font

End Class
