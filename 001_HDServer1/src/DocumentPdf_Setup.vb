Public Class DocumentPdf_Setup
    Inherits Form
    Public Sub New()
        Throw New NotImplementedException("Reports: PDF report, dump to XML, data export")
    End Sub
End Class
