Imports iTextSharp.text
Imports iTextSharp.text.pdf

' Header and footer of every page of the PDF report, from the options of DocumentPdf_Setup.
Public Class ITextEvents
    Inherits PdfPageEventHelper

    Private ReadOnly carattere As New Font(Font.HELVETICA, 8, Font.NORMAL, BaseColor.DarkGray)
    ''' <summary>
    ''' Fixed when the object is built, so every page shows the same creation time.
    ''' </summary>
    Private ReadOnly creato As String = Now.ToString("G")

    ''' <summary>
    ''' iText calls this after each page. Positions are in points from the bottom: on a page 842
    ''' high, the headers sit at 802, the second line at 788 and the top rule at 780, while the
    ''' bottom rule is at 45 and the footer at 32.
    ''' </summary>
    Public Overrides Sub OnEndPage(ByVal writer As PdfWriter, ByVal document As Document)
        Dim cb As PdfContentByte = writer.DirectContent
        Dim sx As Single = document.LeftMargin, dx As Single = document.PageSize.Width - document.RightMargin
        Dim alto As Single = document.PageSize.Height - 40
        Scrivi(cb, Element.ALIGN_LEFT, TextBox_header_1, sx, alto)
        Scrivi(cb, Element.ALIGN_CENTER, TextBox_header_2, document.PageSize.Width / 2, alto)
        Scrivi(cb, Element.ALIGN_RIGHT, TextBox_header_3, dx, alto)
        If fg_CheckBox_datetime Then Scrivi(cb, Element.ALIGN_LEFT, creato, sx, alto - 14)
        ' Only enabled, non-empty parts are joined, so the " - " separator appears only when both
        ' the user name and the full name are present.
        Scrivi(cb, Element.ALIGN_RIGHT, String.Join(" - ", {If(fg_CheckBox_username, TextBox_username, ""), If(fg_CheckBox_nome_cognome, TextBox_nome_cognome, "")}.Where(Function(s) Not String.IsNullOrEmpty(s))), dx, alto - 14)
        cb.MoveTo(sx, alto - 22) : cb.LineTo(dx, alto - 22)
        cb.MoveTo(sx, 45) : cb.LineTo(dx, 45)
        cb.Stroke()
        Scrivi(cb, Element.ALIGN_LEFT, TextBox_footer, sx, 32)
        Scrivi(cb, Element.ALIGN_RIGHT, writer.PageNumber.ToString, dx, 32)
    End Sub

    Private Sub Scrivi(ByVal cb As PdfContentByte, ByVal allineamento As Integer, ByVal testo As String, ByVal x As Single, ByVal y As Single)
        ' Null or empty text draws nothing, so unset header and footer strings leave their place
        ' blank.
        If Not String.IsNullOrEmpty(testo) Then ColumnText.ShowTextAligned(cb, allineamento, New Phrase(testo, carattere), x, y, 0)
    End Sub

End Class
