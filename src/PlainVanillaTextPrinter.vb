''' <summary>
''' Prints lines of plain text inside the margins (hundredths of an inch): an optional banner, the
''' lines one below the other over as many pages as they need, and an optional page-number footer.
''' PreView shows the pages in a print preview.
''' </summary>
Public Class PlainVanillaTextPrinter
    Public UseBanner As Boolean
    Public Banner As String = ""
    Public BannerFont As Font
    Public DataFont As Font
    Public UseFooter As Boolean
    Public MarginTop, MarginBottom, MarginLeft, MarginRight As Integer
    ' The space between the banner and the first line.
    Public TextOffset As Integer

    Private Lines As New List(Of String)
    Private NextLine, PageNumber As Integer

    Public Sub AddLine(ByVal text As String)
        Lines.Add(text)
    End Sub

    Public Sub PreView()
        Dim doc As New Printing.PrintDocument
        doc.DefaultPageSettings.Margins = New Printing.Margins(MarginLeft, MarginRight, MarginTop, MarginBottom)
        AddHandler doc.BeginPrint, AddressOf BeginPrint
        AddHandler doc.PrintPage, AddressOf PrintPage
        Dim dlg As New PrintPreviewDialog
        dlg.Document = doc
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub BeginPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs)
        NextLine = 0
        PageNumber = 0
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim area As Rectangle = e.MarginBounds
        Dim y As Single = area.Top
        PageNumber += 1
        If UseBanner Then
            e.Graphics.DrawString(Banner, BannerFont, Brushes.Black, area.Left, y)
            y += BannerFont.GetHeight(e.Graphics)
        End If
        y += TextOffset
        Dim lineHeight As Single = DataFont.GetHeight(e.Graphics)
        Do While NextLine < Lines.Count AndAlso y + lineHeight <= area.Bottom
            e.Graphics.DrawString(Lines(NextLine), DataFont, Brushes.Black, area.Left, y)
            y += lineHeight
            NextLine += 1
        Loop
        If UseFooter Then
            e.Graphics.DrawString("Page " & PageNumber, DataFont, Brushes.Black, area.Left, area.Bottom)
        End If
        e.HasMorePages = NextLine < Lines.Count
    End Sub
End Class
