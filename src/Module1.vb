' Shows two grocery lists read from INI files and keeps a running total. LoadList fills
' lstGroceries from list.ini with prices formatted as currency, while LoadSaved fills lstList from
' saved.ini with the stored text left as it is. SaveList writes lstList back over saved.ini, and
' UpdateList adds up its price and deposit columns into lblTotal. Every routine goes through fMain
' and AppPath, so both must be set before any of them runs.
Imports INI.INI
Module Module1
    Friend fMain As frmMain
    ''' <summary>
    ''' The file names are appended straight onto this, so it needs a trailing separator, e.g.
    ''' "C:\app\" &amp; "list.ini".
    ''' </summary>
    Public AppPath$ = ""
    Public Sub LoadList()
        fMain.lstGroceries.Items.Clear()
        Dim sects As Specialized.StringCollection = GetINISectionNames(AppPath & "list.ini")
        Dim x As Short = 0
        Dim price, deposit As Decimal
        If sects.Count > 0 Then
            For x = 0 To sects.Count - 1
                ' Val takes the leading number and gives 0 for blank or non-numeric text, so a
                ' missing key shows as zero instead of throwing.
                price = CDec(Val(GetINIValue(AppPath & "list.ini", sects(x), "price")))
                deposit = CDec(Val(GetINIValue(AppPath & "list.ini", sects(x), "deposit")))

                Dim li As New ListViewItem
                li.Text = sects(x)
                ' Decimal.Round rounds halves to even, so 1.005 becomes 1.00. The -1 leaves the
                ' number of digits to the regional settings.
                li.SubItems.Add(FormatCurrency(Decimal.Round(price, 2), -1))
                ' The raw value is tested so that a missing deposit shows blank rather than as
                ' zero. Either branch adds a cell, so each row has the same column count.
                If GetINIValue(AppPath & "list.ini", sects(x), "deposit") <> "" Then
                    li.SubItems.Add(FormatCurrency(Decimal.Round(deposit, 2), -1))
                End If
                If GetINIValue(AppPath & "list.ini", sects(x), "deposit") = "" Then
                    li.SubItems.Add("")
                End If
                fMain.lstGroceries.Items.Add(li)
            Next
        End If

    End Sub

    Public Sub LoadSaved()
        fMain.lstList.Items.Clear()
        Dim sects As Specialized.StringCollection = GetINISectionNames(AppPath & "saved.ini")
        Dim x As Integer = 0
        Dim deposit, price As String, num As Integer
        If sects.Count > 0 Then
            For x = 0 To sects.Count - 1
                price = GetINIValue(AppPath & "saved.ini", sects(x), "price")
                deposit = GetINIValue(AppPath & "saved.ini", sects(x), "deposit")
                ' Unlike Val, CInt throws on a missing or non-numeric num.
                num = CInt(GetINIValue(AppPath & "saved.ini", sects(x), "num"))
                Dim li As New ListViewItem
                li.Text = sects(x)
                li.SubItems.Add(CStr(num))
                ' Price and deposit keep the text SaveList wrote, so no formatting is applied
                ' again.
                li.SubItems.Add(price)
                If GetINIValue(AppPath & "saved.ini", sects(x), "deposit") <> "" Then
                    ' Filling the deposit cell either way gives SubItems indexes 1 to 3, which
                    ' SaveList and UpdateList read directly.
                    li.SubItems.Add(deposit)
                End If
                If GetINIValue(AppPath & "saved.ini", sects(x), "deposit") = "" Then
                    li.SubItems.Add("")
                End If
                fMain.lstList.Items.Add(li)
            Next
        End If
    End Sub
    Public Sub SaveList()
        ' An empty list returns before the delete, so the last saved file is kept.
        If fMain.lstList.Items.Count = 0 Then Exit Sub
        Dim x As Short = 0
        If System.IO.File.Exists(AppPath & "saved.ini") = True Then
            ' Starting from an empty file means sections for removed rows do not linger. Rows with
            ' the same name share one section, and the last one written wins.
            System.IO.File.Delete(AppPath & "saved.ini")
        End If
        For x = 0 To fMain.lstList.Items.Count - 1
            WriteINIValue(AppPath & "saved.ini", fMain.lstList.Items(x).Text, "num", fMain.lstList.Items(x).SubItems(1).Text)
            WriteINIValue(AppPath & "saved.ini", fMain.lstList.Items(x).Text, "price", fMain.lstList.Items(x).SubItems(2).Text)
            WriteINIValue(AppPath & "saved.ini", fMain.lstList.Items(x).Text, "deposit", fMain.lstList.Items(x).SubItems(3).Text)
        Next
        MsgBox("Grocery List Saved!", MsgBoxStyle.OkOnly, "Saved")
    End Sub
    Public Sub UpdateList()
        If fMain.lstList.Items.Count = 0 Then fMain.lblTotal.Text = "" : Exit Sub
        Dim x As Short = 0
        Dim total As Decimal = 0
        For x = 0 To fMain.lstList.Items.Count - 1
            If fMain.lstList.Items(x).SubItems(2).Text <> "" Then
                ' Blank cells are skipped because CDbl throws on empty text. For example, a price
                ' of 2.50 and a deposit of 0.10 add 2.60.
                total = total + CDbl(fMain.lstList.Items(x).SubItems(2).Text)
            End If
            If fMain.lstList.Items(x).SubItems(3).Text <> "" Then
                total = total + CDbl(fMain.lstList.Items(x).SubItems(3).Text)
            End If
        Next
        ' An empty list returns early with the total blank, as at the start.
        fMain.lblTotal.Text = FormatCurrency(total, 2)
    End Sub
End Module
