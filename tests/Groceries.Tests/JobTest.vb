''' <summary>
''' Runs frmMain in the tests' own folder, which is AppPath, with fresh ini files, and answers its
''' dialogs from a timer.
''' </summary>
Public MustInherit Class JobTest
    Implements IDisposable

    Protected Main As frmMain

    Protected Sub New()
        For Each name As String In {"list.ini", "saved.ini", "opts.ini"}
            IO.File.Delete(FileIn(name))
        Next
    End Sub

    Protected Shared Function FileIn(ByVal name As String) As String
        Return IO.Path.Combine(Application.StartupPath, name)
    End Function

    Protected Shared Sub WriteIni(ByVal name As String, ByVal ParamArray lines() As String)
        IO.File.WriteAllLines(FileIn(name), lines)
    End Sub

    Protected Sub StartMain()
        If Main IsNot Nothing Then Main.Dispose()
        Main = New frmMain
        Main.Show()
        Application.DoEvents()
    End Sub

    ' Lets Timer1 (1000 ms) tick at least once.
    Protected Shared Sub WaitForTimer1()
        Dim until As Date = Now.AddMilliseconds(1300)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Each row as its cells joined with "|".
    Protected Shared Function Rows(ByVal view As ListView) As String()
        Return view.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray
    End Function

    Protected Shared Sub SelectOnly(ByVal view As ListView, ByVal text As String)
        For Each item As ListViewItem In view.Items
            item.Selected = (item.Text = text)
        Next
    End Sub

    ' Runs the action on the next dialog that opens over the main window.
    Protected Sub OnDialog(ByVal action As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim d As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot Main AndAlso f.Visible)
                               If d Is Nothing Then Return
                               t.Dispose()
                               action(d)
                           End Sub
        t.Start()
    End Sub

    ' Answers a MsgBox or InputBox: types the input, if any, and clicks the button.
    Protected Sub Answer(ByVal button As String, Optional ByVal input As String = Nothing)
        OnDialog(Sub(d)
                     If input IsNot Nothing Then Controls(d).OfType(Of TextBox).First.Text = input
                     Controls(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                 End Sub)
    End Sub

    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main IsNot Nothing Then Main.Dispose()
    End Sub
End Class
