Imports INI.INI

''' <summary>One test for each job of the main window, through its buttons and menus.</summary>
Public Class JobTests
    Inherits JobTest

    Private Sub StartWithCatalog()
        ' The catalog has Milk with a price and deposit and Bread with a price only, so blank
        ' deposits show as empty cells.
        WriteIni("list.ini", "[Milk]", "price=3.49", "deposit=0.10", "[Bread]", "price=2.5")
        StartMain()
    End Sub

    <Fact>
    Public Sub StartLoadsCatalogSavedListAndSortedOption()
        ' The saved list stores its row as displayed, with a dollar price and an empty deposit.
        ' The catalog prices are shown as currency, so 2.5 appears as $2.50.
        WriteIni("saved.ini", "[Bread]", "num=2", "price=$5.00", "deposit=")
        WriteIni("opts.ini", "[opts]", "sortedlist=True")
        StartWithCatalog()
        Assert.Equal({"Bread|$2.50|", "Milk|$3.49|$0.10"}, Rows(Main.lstGroceries))
        Assert.Equal({"Bread|2|$5.00|"}, Rows(Main.lstList))
        Assert.True(Main.chkSorted.Checked)
    End Sub

    <Fact>
    Public Sub AddNewItemWritesTheProductAndReloadsTheCatalog()
        StartWithCatalog()
        Dim enabledWithoutPrice, enabledWithoutProduct As Boolean
        ' The handler runs from OnDialog's timer while frmNewItem is shown modally. Finish stays
        ' disabled until both product and price are filled. A price of 4.125 is stored with two
        ' decimals as 4.12.
        OnDialog(Sub(d)
                     Dim item As frmNewItem = CType(d, frmNewItem)
                     item.txtProduct.Text = "Eggs"
                     enabledWithoutPrice = item.btnFinish.Enabled
                     item.txtProduct.Text = ""
                     item.txtPrice.Text = "4.125"
                     enabledWithoutProduct = item.btnFinish.Enabled
                     item.txtProduct.Text = "Eggs"
                     item.txtDeposit.Text = "0.05"
                     item.btnFinish.PerformClick()
                 End Sub)
        ' PerformClick returns only once the dialog has closed, so the assertions see the finished
        ' write.
        Main.btnAddNew.PerformClick()
        Assert.False(enabledWithoutPrice)
        Assert.False(enabledWithoutProduct)
        Assert.Equal("4.12", GetINIValue(FileIn("list.ini"), "Eggs", "price"))
        Assert.Equal("0.05", GetINIValue(FileIn("list.ini"), "Eggs", "deposit"))
        Assert.Contains("Eggs|$4.12|$0.05", Rows(Main.lstGroceries))
    End Sub

    <Fact>
    Public Sub EditUnderANewNameReplacesTheOldSection()
        StartWithCatalog()
        SelectOnly(Main.lstGroceries, "Milk")
        ' Waiting lets Timer1 enable btnEdit for the selection. The edit dialog opens with the
        ' selected product's stored values.
        WaitForTimer1()
        Dim shownPrice As String = Nothing
        OnDialog(Sub(d)
                     Dim item As frmNewItem = CType(d, frmNewItem)
                     shownPrice = item.txtPrice.Text
                     item.txtProduct.Text = "Whole Milk"
                     item.btnFinish.PerformClick()
                 End Sub)
        Main.btnEdit.PerformClick()
        Assert.Equal("3.49", shownPrice)
        ' The renamed product is written as a new section at the end and the old one is deleted,
        ' so Whole Milk follows Bread and carries over Milk's deposit.
        Assert.Equal({"Bread", "Whole Milk"}, GetINISectionNames(FileIn("list.ini")).Cast(Of String).ToArray)
        Assert.Equal("0.10", GetINIValue(FileIn("list.ini"), "Whole Milk", "deposit"))
    End Sub

    <Fact>
    Public Sub DeleteFromListRemovesTheProductAfterYes()
        StartWithCatalog()
        SelectOnly(Main.lstGroceries, "Milk")
        ' The answer is queued before the click because the confirmation MsgBox blocks until
        ' answered.
        Answer("Yes")
        Main.mDelete.PerformClick()
        Assert.Equal({"Bread"}, GetINISectionNames(FileIn("list.ini")).Cast(Of String).ToArray)
        Assert.Equal({"Bread|$2.50|"}, Rows(Main.lstGroceries))
    End Sub

    <Fact>
    Public Sub AddOnePutsTheProductOnTheListOnce()
        StartWithCatalog()
        SelectOnly(Main.lstGroceries, "Milk")
        ' A second add of the same product leaves one row with count 1. The total is price plus
        ' deposit: 3.49 + 0.10 = 3.59.
        Main.mAdd1.PerformClick()
        Main.mAdd1.PerformClick()
        Assert.Equal({"Milk|1|$3.49|$0.10"}, Rows(Main.lstList))
        Assert.Equal("$3.59", Main.lblTotal.Text)
    End Sub

    <Fact>
    Public Sub AddMultipleMultipliesPriceAndDepositAndTakesBlankAsOne()
        StartWithCatalog()
        SelectOnly(Main.lstGroceries, "Milk")
        ' The count multiplies both amounts: 3 × 3.49 = 10.47 and 3 × 0.10 = 0.30. A blank answer
        ' counts as one and replaces the existing Milk row.
        Answer("OK", "3")
        Main.mAdd2.PerformClick()
        Assert.Equal({"Milk|3|$10.47|$0.30"}, Rows(Main.lstList))
        Answer("OK", "")
        Main.mAdd2.PerformClick()
        Assert.Equal({"Milk|1|$3.49|$0.10"}, Rows(Main.lstList))
    End Sub

    Private Sub StartWithMilkAndBreadOnTheList()
        ' Both saved rows have empty deposits, so after deleting Milk the total is Bread's $2.50
        ' alone. Once the list is empty the total label is blank.
        WriteIni("saved.ini", "[Milk]", "num=1", "price=$3.49", "deposit=", "[Bread]", "num=1", "price=$2.50", "deposit=")
        StartWithCatalog()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedListRowAfterYesAndUpdatesTheTotal()
        StartWithMilkAndBreadOnTheList()
        SelectOnly(Main.lstList, "Milk")
        Answer("Yes")
        Main.mDelete2.PerformClick()
        Assert.Equal({"Bread|1|$2.50|"}, Rows(Main.lstList))
        Assert.Equal("$2.50", Main.lblTotal.Text)
        SelectOnly(Main.lstList, "Bread")
        Answer("Yes")
        Main.mDelete2.PerformClick()
        Assert.Equal("", Main.lblTotal.Text)
    End Sub

    <Fact>
    Public Sub ArrowsMoveTheSelectedRowAndAreDisabledWhileSorted()
        StartWithMilkAndBreadOnTheList()
        SelectOnly(Main.lstList, "Milk")
        ClickArrow(ScrollEventType.SmallIncrement)
        Assert.Equal({"Bread", "Milk"}, Rows(Main.lstList).Select(Function(r) r.Split("|"c)(0)).ToArray)
        ClickArrow(ScrollEventType.SmallDecrement)
        Assert.Equal({"Milk", "Bread"}, Rows(Main.lstList).Select(Function(r) r.Split("|"c)(0)).ToArray)
        Main.chkSorted.Checked = True
        Assert.False(Main.vScroll.Enabled)
    End Sub

    Private Sub ClickArrow(ByVal type As ScrollEventType)
        ' OnScroll is protected, so it is invoked by reflection as an arrow click would raise it.
        ' SmallIncrement moves the selected row down and SmallDecrement moves it up.
        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.vScroll, {New ScrollEventArgs(type, 0)})
    End Sub

    <Fact>
    Public Sub SortedWritesTheOption()
        StartWithCatalog()
        ' Each change of the check box is written to opts.ini at once as "True" or "False".
        Main.chkSorted.Checked = True
        Assert.Equal("True", GetINIValue(FileIn("opts.ini"), "opts", "sortedlist"))
        Main.chkSorted.Checked = False
        Assert.Equal("False", GetINIValue(FileIn("opts.ini"), "opts", "sortedlist"))
    End Sub

    <Fact>
    Public Sub SaveKeepsTheListForTheNextStartAndClearDeletesIt()
        StartWithCatalog()
        SelectOnly(Main.lstGroceries, "Bread")
        Main.mAdd1.PerformClick()
        ' Timer1 must tick to enable btnSave. The queued OK closes the message that follows the
        ' save. Restarting reloads the row, and Clear empties the list and deletes saved.ini.
        WaitForTimer1()
        Answer("OK")
        Main.btnSave.PerformClick()
        StartWithCatalog()
        Assert.Equal({"Bread|1|$2.50|"}, Rows(Main.lstList))
        WaitForTimer1()
        Main.btnClear.PerformClick()
        Assert.Empty(Main.lstList.Items)
        Assert.False(IO.File.Exists(FileIn("saved.ini")))
    End Sub

    <Fact>
    Public Sub Timer1EnablesButtonsForTheListAndTheSelection()
        StartWithCatalog()
        WaitForTimer1()
        ' After a tick with an empty list and no selection all four buttons are disabled. Once a
        ' row is listed and a product is selected they are all enabled.
        Assert.False(Main.btnSave.Enabled Or Main.btnClear.Enabled Or Main.btnPrint.Enabled Or Main.btnEdit.Enabled)
        SelectOnly(Main.lstGroceries, "Milk")
        Main.mAdd1.PerformClick()
        WaitForTimer1()
        Assert.True(Main.btnSave.Enabled And Main.btnClear.Enabled And Main.btnPrint.Enabled And Main.btnEdit.Enabled)
    End Sub
End Class
