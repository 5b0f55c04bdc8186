' Adds or edits one product in list.ini. Finish writes the trimmed name as a section, removes the
' section named by Tag when the name has changed, reloads lstGroceries through LoadList and closes
' the form. The TextChanged handlers enable Finish only while both product and price are filled
' in. Enter in any box triggers Finish.
Imports INI.INI
Public Class frmNewItem

    Private Sub btnFinish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Dim deposit, price As Decimal
        ' Val stops at the first character that is not part of a number, so "1.2.3" gives 1.2.
        ' Rounding halves to even turns 2.345 into 2.34.
        price = CDec(Val(txtPrice.Text.Trim))
        price = Decimal.Round(price, 2)
        deposit = CDec(Val(txtDeposit.Text.Trim))
        deposit = Decimal.Round(deposit, 2)
        WriteINIValue(AppPath & "list.ini", txtProduct.Text.Trim, "price", CStr(price))
        ' The trimmed text is stored as typed, so an empty box leaves the key blank and LoadList
        ' shows no deposit.
        WriteINIValue(AppPath & "list.ini", txtProduct.Text.Trim, "deposit", txtDeposit.Text.Trim)
        ' The new section is written before the old one is deleted, so a rename moves the entry.
        If txtProduct.Text.Trim <> Me.Tag Then
            DeleteINISection(AppPath & "list.ini", Me.Tag)
        End If

        LoadList()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Nothing is written, so list.ini stays as it was.
        Me.Dispose()
    End Sub

    Private Sub txtProduct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProduct.TextChanged
        If txtProduct.Text.Trim <> "" And txtPrice.Text.Trim <> "" Then
            btnFinish.Enabled = True
        End If
        If txtProduct.Text.Trim = "" Or txtPrice.Text.Trim = "" Then
            btnFinish.Enabled = False
        End If
    End Sub

    Private Sub txtPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        ' This repeats the rule in txtProduct_TextChanged so that editing either box updates
        ' Finish.
        If txtProduct.Text.Trim <> "" And txtPrice.Text.Trim <> "" Then
            btnFinish.Enabled = True
        End If
        If txtProduct.Text.Trim = "" Or txtPrice.Text.Trim = "" Then
            btnFinish.Enabled = False
        End If
    End Sub

    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        ' Handled stops the Enter key from reaching the text box after Finish has run.
        If e.KeyChar = ChrW(Keys.Enter) And btnFinish.Enabled = True Then
            btnFinish_Click(sender, e)
            e.Handled = True
        End If
        ' Only digits, backspace and "." are kept. Several periods can still be typed, and Val
        ' ignores everything from the second one on.
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' This box has no character filter, so any text can be typed here and is stored exactly as
    ''' typed.
    ''' </summary>
    Private Sub txtDeposit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeposit.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) And btnFinish.Enabled = True Then
            btnFinish_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub txtProduct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProduct.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) And btnFinish.Enabled = True Then
            btnFinish_Click(sender, e)
            e.Handled = True
        End If
    End Sub

End Class
