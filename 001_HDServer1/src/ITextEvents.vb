Public Class ITextEvents
    Inherits iTextSharp.text.pdf.PdfPageEventHelper
    Public Sub New()
        Throw New NotImplementedException("Reports: PDF report, dump to XML, data export")
    End Sub
End Class
