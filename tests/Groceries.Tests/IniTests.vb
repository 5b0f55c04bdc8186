Imports INI.INI

''' <summary>The INI rules that the catalog, the list and the options rest on.</summary>
Public Class IniTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from its own empty temporary
    ''' file, which Dispose deletes afterwards.
    ''' </summary>
    Private ReadOnly File As String = IO.Path.GetTempFileName

    <Fact>
    Public Sub MissingFileSectionOrKeyReadsAsEmpty()
        ' Deleting first takes the missing-file path: reads give empty results, and deleting an
        ' absent section writes nothing, so the file is still not created.
        IO.File.Delete(File)
        Assert.Empty(GetINISectionNames(File))
        Assert.Equal("", GetINIValue(File, "opts", "sortedlist"))
        DeleteINISection(File, "Milk")
        Assert.False(IO.File.Exists(File))
        WriteINIValue(File, "Milk", "price", "3.49")
        ' Names match exactly, so a missing section, a missing key and a section name differing
        ' only in case all read as "".
        Assert.Equal("", GetINIValue(File, "Bread", "price"))
        Assert.Equal("", GetINIValue(File, "Milk", "deposit"))
        Assert.Equal("", GetINIValue(File, "milk", "price"))
        ' A Nothing section returns before the file is read, so Milk survives.
        DeleteINISection(File, Nothing)
        Assert.Equal("3.49", GetINIValue(File, "Milk", "price"))
    End Sub

    <Fact>
    Public Sub WritingAKeyReplacesOnlyItsValue()
        WriteINIValue(File, "Milk", "price", "3.49")
        WriteINIValue(File, "Milk", "deposit", "0.10")
        WriteINIValue(File, "Bread", "price", "2.5")
        WriteINIValue(File, "Milk", "price", "3.99")
        ' Rewriting an existing key changes its line in place, so Milk stays ahead of Bread and
        ' its deposit is kept.
        Assert.Equal({"Milk", "Bread"}, GetINISectionNames(File).Cast(Of String).ToArray)
        Assert.Equal("3.99", GetINIValue(File, "Milk", "price"))
        Assert.Equal("0.10", GetINIValue(File, "Milk", "deposit"))
        Assert.Equal("2.5", GetINIValue(File, "Bread", "price"))
    End Sub

    <Fact>
    Public Sub DeletingASectionKeepsTheOthers()
        WriteINIValue(File, "Milk", "price", "3.49")
        ' Exact matching makes "milk" a second section; deleting "Milk" removes only its header
        ' and lines up to the next header.
        WriteINIValue(File, "milk", "price", "3.59")
        WriteINIValue(File, "Bread", "price", "2.5")
        DeleteINISection(File, "Milk")
        Assert.Equal({"milk", "Bread"}, GetINISectionNames(File).Cast(Of String).ToArray)
        Assert.Equal("3.59", GetINIValue(File, "milk", "price"))
        Assert.Equal("2.5", GetINIValue(File, "Bread", "price"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(File)
    End Sub
End Class
