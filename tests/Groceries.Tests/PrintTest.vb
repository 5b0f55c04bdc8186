Public Class PrintTest
    Inherits JobTest

    <Fact>
    Public Sub PrintPreviewDrawsBannerRowsAndTotalOverTwoPages()
        StartMain()
        For n As Integer = 1 To 60
            Main.lstList.Items.Add(New ListViewItem({"Item" & n, "1", "$1.00", "$0.10"}))
        Next
        UpdateList()
        WaitForTimer1()
        Dim doc As Printing.PrintDocument = Nothing
        OnDialog(Sub(d)
                     doc = CType(d, PrintPreviewDialog).Document
                     d.Close()
                 End Sub)
        Main.btnPrint.PerformClick()

        Dim pages As New Printing.PreviewPrintController
        doc.PrintController = pages
        doc.Print()
        Dim images = pages.GetPreviewPageInfo.Select(Function(p) CType(p.Image, Bitmap)).ToArray
        Assert.Equal(2, images.Length)
        ' The header, three rules, 60 rows and the total, with a banner and a footer on each page.
        Assert.Equal(65 + 2 * 2, images.Sum(Function(p) TextBands(p)))
    End Sub

    ' The number of horizontal bands of inked rows on a page: one for each line of text or rule.
    Private Shared Function TextBands(ByVal page As Bitmap) As Integer
        Dim bands As Integer = 0
        Dim inBand As Boolean = False
        For y As Integer = 0 To page.Height - 1
            Dim ink As Boolean = False
            For x As Integer = 0 To page.Width - 1
                If page.GetPixel(x, y).GetBrightness < 0.9 Then ink = True : Exit For
            Next
            If ink And Not inBand Then bands += 1
            inBand = ink
        Next
        Return bands
    End Function
End Class
