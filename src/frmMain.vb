' A grocery-list window: the left list (lstGroceries) holds known products with price and deposit,
' and the right list (lstList) is the shopping list, where each row has a name, quantity, price
' and deposit. Products are copied across through menu handlers, and each change calls UpdateList.
' The list can be printed through PlainVanillaTextPrinter, saved, or cleared. The sort preference
' is kept in opts.ini and deleted products in list.ini, all under AppPath, which the Load handler
' must set before any other handler runs.
Imports System.IO
Imports INI.INI

Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Source Code "
    ''' <summary>
    ''' Sets the shared form reference and AppPath first, because LoadList and the INI reads build
    ''' their file paths from AppPath.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fMain = Me
        AppPath = Application.StartupPath
        ' Adds a trailing backslash so that joins such as AppPath & "opts.ini" give a valid file
        ' path.
        If AppPath.Substring(AppPath.Length - 1, 1) <> "\" Then
            AppPath = AppPath + "\"
        End If

        LoadList()

        'Load Options
        If GetINIValue(AppPath & "opts.ini", "opts", "sortedlist").ToLower <> "true" Then
            lstList.Sorting = SortOrder.None
        End If
        ' The value is lowercased before the compare, so "True", which CStr writes for a checked
        ' box, counts as true.
        If GetINIValue(AppPath & "opts.ini", "opts", "sortedlist").ToLower = "true" Then
            lstList.Sorting = SortOrder.Ascending
        End If
        ' Checking the box raises CheckedChanged, which writes the setting back and disables
        ' vScroll. When unsorted, no event fires and vScroll keeps its designer state.
        If GetINIValue(AppPath & "opts.ini", "opts", "sortedlist").ToLower = "true" Then
            chkSorted.Checked = True
        End If
        ' A previous save is restored only when saved.ini is there; btnClear deletes that file.
        If File.Exists(AppPath & "saved.ini") Then
            LoadSaved()
        End If

    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim f As New frmNewItem
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds each selected product with a quantity of 1. A row already in the list with the same
    ''' name is removed first, so adding a product again replaces its row instead of doubling it.
    ''' </summary>
    Private Sub mAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAdd1.Click
        If lstGroceries.SelectedItems.Count = 0 Then Return
        Dim i As Integer = 0
        Dim ff As Integer = 0
        For i = 0 To lstGroceries.SelectedItems.Count - 1
            If lstList.Items.Count > 0 Then
                For ff = 0 To lstList.Items.Count - 1
                    ' The match is exact and case-sensitive on the row text. Only the first match
                    ' is removed.
                    If lstList.Items.Item(ff).Text = lstGroceries.SelectedItems.Item(i).Text Then
                        lstList.Items.Item(ff).Remove()
                        Exit For
                    End If
                Next
            End If
            Dim li As New ListViewItem
            li.Text = lstGroceries.SelectedItems.Item(i).Text
            li.SubItems.Add("1") 'qty is 1.
            li.SubItems.Add(lstGroceries.SelectedItems.Item(i).SubItems(1).Text) 'price
            li.SubItems.Add(lstGroceries.SelectedItems.Item(i).SubItems(2).Text) 'deposit
            lstList.Items.Add(li)
        Next

        UpdateList()
    End Sub

    Private Sub chkSorted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSorted.CheckedChanged
        WriteINIValue(AppPath & "opts.ini", "opts", "sortedlist", CStr(chkSorted.Checked))
        If chkSorted.Checked = False Then
            lstList.Sorting = SortOrder.None
            vScroll.Enabled = True
        End If
        If chkSorted.Checked = True Then
            lstList.Sorting = SortOrder.Ascending
            vScroll.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Works like mAdd1, but asks for a quantity for each selected product and stores the quantity
    ''' times the price and the quantity times the deposit.
    ''' </summary>
    Private Sub mAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAdd2.Click
        If lstGroceries.SelectedItems.Count = 0 Then Return
        Dim i As Integer = 0
        Dim ff As Integer = 0
        For i = 0 To lstGroceries.SelectedItems.Count - 1
            If lstList.Items.Count > 0 Then 'CHECK TO SEE IF IT IS IN THE LIST
                For ff = 0 To lstList.Items.Count - 1
                    If lstList.Items.Item(ff).Text = lstGroceries.SelectedItems.Item(i).Text Then
                        lstList.Items.Item(ff).Remove()
                        Exit For
                    End If
                Next
            End If
            Dim li As New ListViewItem
            Dim qty As String
            Dim dpt As Decimal = 0
            Dim totalprice As Decimal = 0
            ' Cancel returns an empty string, so the Trim call never meets Nothing.
            Dim t As String = InputBox("How many " & lstGroceries.SelectedItems.Item(i).Text & " do you want?", "Add Multiple").Trim
            li.Text = lstGroceries.SelectedItems.Item(i).Text
            ' A blank answer, a Cancel (which gives an empty string), a zero or a negative number
            ' all give a quantity of 1. Val reads leading digits, so "3 cans" gives 3.
            If t.Trim = "" Or CInt(Val(t)) <= 0 Then qty = "1"
            If t.Trim <> "" And CInt(Val(t)) > 0 Then qty = CStr(CInt(Val(t)))
            li.SubItems.Add(qty)
            ' For example, a price of "2.50" and a quantity of "3" give 7.50, which FormatCurrency
            ' shows in the current culture's money format.
            totalprice = CDbl(lstGroceries.SelectedItems.Item(i).SubItems(1).Text) * CDbl(qty)
            li.SubItems.Add(FormatCurrency(totalprice, 2)) 'QTY * PRICE.

            ' A blank deposit leaves dpt at 0. For example, a deposit of "0.10" with a quantity of
            ' 3 gives 0.30.
            If Not lstGroceries.SelectedItems.Item(i).SubItems(2).Text.Trim = "" Then dpt = CDbl(lstGroceries.SelectedItems.Item(i).SubItems(2).Text) * CDbl(qty)
            If dpt > 0 Then
                li.SubItems.Add(FormatCurrency(dpt, 2))
            End If
            ' An empty sub-item is still added so that each row has four columns. The print
            ' routine reads SubItems(3) on every row.
            If dpt = 0 Then
                li.SubItems.Add("")
            End If
            'QTY * DEPOSIT
            lstList.Items.Add(li)
        Next

        UpdateList()
    End Sub

    ''' <summary>
    ''' Deletes the selected products from the list and from list.ini, where each product is a
    ''' section named by its text. Only Yes proceeds; No and Cancel do nothing.
    ''' </summary>
    Private Sub mDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDelete.Click
        If lstGroceries.SelectedItems.Count = 0 Then Return
        If MsgBox("Are you sure you want to delete these " & CStr(lstGroceries.SelectedItems.Count) & " item(s)?", MsgBoxStyle.YesNoCancel, "Confirm Delete") = MsgBoxResult.Yes Then
            Dim i As Integer = 0
            ' The count is fixed when the loop starts. Each pass removes the first selected item,
            ' which makes the selection shorter, so index 0 always points to the next item still
            ' to delete.
            For i = 0 To lstGroceries.SelectedItems.Count - 1
                DeleteINISection(AppPath & "list.ini", lstGroceries.SelectedItems.Item(0).Text)
                lstGroceries.SelectedItems.Item(0).Remove()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds a fixed-width text report of lstList and opens the printer's preview instead of
    ''' printing at once.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim p As New PlainVanillaTextPrinter
        With p
            .UseBanner = True
            .Banner = "Grocery List for " & FormatDateTime(Now, DateFormat.LongDate)
            .BannerFont = New System.Drawing.Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point)
            .DataFont = New System.Drawing.Font("Courier New", 12, FontStyle.Regular, GraphicsUnit.Point)
            .UseFooter = True
            .MarginTop = 75
            .MarginBottom = 50
            .MarginLeft = 100
            .MarginRight = 100
            .TextOffset = 20
        End With

        Dim i As Integer = 0
        Dim ColWidth() As Integer

        Dim iLen As Integer = 0 'this is for printing
        For i = 0 To lstList.Items.Count - 1
            ' Finds the longest "qty x name" text so that the first column fits every row.
            If Len(lstList.Items.Item(i).SubItems.Item(1).Text & " x " & lstList.Items.Item(i).Text) > iLen Then
                iLen = Len(lstList.Items.Item(i).SubItems.Item(1).Text & " x " & lstList.Items.Item(i).Text)
            End If
        Next

        ' The column is capped at 40 characters. A longer name pushes its own row wider but not
        ' the header.
        If iLen > 40 Then : iLen = 40 : End If

        ' For example, the widest entry "3 x Milk" gives columns of 8, 10 and 5. "Deposit" is 7
        ' characters, so the header is 8+10+7 = 17+8 characters wide, which matches the dash rule
        ' of iLen + 17.
        ColWidth = New Integer() {iLen, 10, 5}
        p.AddLine("Product".PadRight(ColWidth(0)) + "Price".PadRight(ColWidth(1)) + "Deposit".PadLeft(ColWidth(2)))
        p.AddLine("-".PadRight(iLen + 17, "-"c)) 'use these two lines of code for a full line.

        For i = 0 To lstList.Items.Count - 1
            ' A price under 6 characters, such as "$2.50", gets a leading non-breaking space so
            ' that it lines up with longer prices such as "$12.50".
            If lstList.Items.Item(i).SubItems.Item(2).Text.Length < 6 Then
                p.AddLine((lstList.Items.Item(i).SubItems.Item(1).Text & " x " & lstList.Items.Item(i).Text).PadRight(ColWidth(0)) + (Chr(160) & lstList.Items.Item(i).SubItems.Item(2).Text.Trim).PadRight(ColWidth(1)) + lstList.Items.Item(i).SubItems.Item(3).Text.Trim.PadLeft(ColWidth(2)))
            End If
            If lstList.Items.Item(i).SubItems.Item(2).Text.Length >= 6 Then
                p.AddLine((lstList.Items.Item(i).SubItems.Item(1).Text & " x " & lstList.Items.Item(i).Text).PadRight(ColWidth(0)) + lstList.Items.Item(i).SubItems.Item(2).Text.Trim.PadRight(ColWidth(1)) + lstList.Items.Item(i).SubItems.Item(3).Text.Trim.PadLeft(ColWidth(2)))
            End If
        Next
        p.AddLine("-".PadRight(iLen + 17, "-"c))
        ' The total comes from lblTotal's displayed text and is right-aligned under the deposit
        ' column.
        p.AddLine("Total".PadRight(ColWidth(0)) + " ".PadRight(ColWidth(1)) + lblTotal.Text.PadLeft(ColWidth(2)))
        p.AddLine("-".PadRight(iLen + 17, "-"c))
        p.PreView()
    End Sub

    ''' <summary>
    ''' Empties the shopping list and deletes saved.ini, so the next start does not restore the old
    ''' list.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        lstList.Items.Clear()
        If File.Exists(AppPath & "saved.ini") Then
            File.Delete(AppPath & "saved.ini")
        End If
    End Sub

    ''' <summary>
    ''' Polls the state on every tick so that Print, Clear, Save and Edit are enabled only when
    ''' there is something to act on.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If lstList.Items.Count = 0 Then btnPrint.Enabled = False : btnClear.Enabled = False : btnSave.Enabled = False
        If lstList.Items.Count > 0 Then btnPrint.Enabled = True : btnClear.Enabled = True : btnSave.Enabled = True
        If lstGroceries.SelectedItems.Count = 0 Then btnEdit.Enabled = False
        If lstGroceries.SelectedItems.Count > 0 Then btnEdit.Enabled = True
    End Sub

    ''' <summary>
    ''' Removes the selected rows from the shopping list only; list.ini is left alone. Like mDelete,
    ''' each pass takes the first selected item, and totals are refreshed only after a Yes.
    ''' </summary>
    Private Sub mDelete2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDelete2.Click
        If lstList.SelectedItems.Count = 0 Then Return
        If MsgBox("Are you sure you want to delete these " & CStr(lstList.SelectedItems.Count) & " item(s)?", MsgBoxStyle.YesNoCancel, "Confirm Delete") = MsgBoxResult.Yes Then
            Dim i As Integer = 0
            For i = 0 To lstList.SelectedItems.Count - 1
                lstList.SelectedItems.Item(0).Remove()
            Next
            UpdateList()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveList()
    End Sub

    ''' <summary>
    ''' Fills a frmNewItem dialog from the first selected product and strips "$" from the price and
    ''' deposit so that they can be edited as numbers.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If lstGroceries.SelectedItems.Count = 0 Then Return
        Dim f As New frmNewItem
        f.txtProduct.Text = lstGroceries.SelectedItems.Item(0).Text
        f.txtPrice.Text = Replace(lstGroceries.SelectedItems.Item(0).SubItems(1).Text, "$", "")
        f.txtDeposit.Text = Replace(lstGroceries.SelectedItems.Item(0).SubItems(2).Text, "$", "")
        f.Text = "Edit Item (" & lstGroceries.SelectedItems.Item(0).Text & ")"
        ' Tag carries the trimmed original product name into the dialog.
        f.Tag = lstGroceries.SelectedItems.Item(0).Text.Trim
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Uses the scroll bar's arrows to move the first selected row down (SmallIncrement) or up
    ''' (SmallDecrement) by one place. It is only enabled while the list is unsorted, because
    ''' sorting would undo the move.
    ''' </summary>
    Private Sub vScroll_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vScroll.Scroll
        'Move the ListItem
        If e.Type.ToString = "SmallIncrement" And lstList.SelectedItems.Count > 0 Then
            With lstList
                Dim i As Object = .SelectedItems(0)
                Dim num As Integer = .SelectedItems(0).Index + 1
                ' The last row cannot move down. For a row at index 2, removing it shifts the rows
                ' below it up, so inserting at 3 places it just after the row that followed it.
                If num <= lstList.Items.Count - 1 Then
                    .Items.RemoveAt(.SelectedItems(0).Index)
                    .Items.Insert(num, i)
                    .Items(num).Selected = True
                End If
            End With
        End If

        If e.Type.ToString = "SmallDecrement" And lstList.SelectedItems.Count > 0 Then
            With lstList
                Dim i As Object = .SelectedItems(0)
                Dim num As Integer = .SelectedItems(0).Index - 1
                ' The first row cannot move up.
                If num >= 0 Then
                    .Items.RemoveAt(.SelectedItems(0).Index)
                    .Items.Insert(num, i)
                    .Items(num).Selected = True
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Activated fires again when a modal dialog such as frmNewItem closes, so the list is
    ''' refreshed after every add or edit.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        UpdateList()
    End Sub

#End Region

End Class
