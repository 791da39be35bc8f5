''' <summary>
''' Checks how the search marks list rows and how the label shows marked over total rows. Search
''' sets the search text and calls the search routine directly, so no dialog opens except in the
''' last test.
''' </summary>
Public Class SearchTests
    Inherits FormTest

    Private Sub Search(ByVal text As String)
        f.suchstr = text
        f.suchen()
    End Sub

    <Fact>
    Public Sub TextMarksRowsContainingItWhateverTheCase()
        Open()
        f.Button2.PerformClick()
        Search("KRAUSE")
        Assert.Equal({"Krause, Jens", "Krause, Jens"}, CheckedRows())
        Assert.Equal("Kontakte [2/4]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub HashMarksEachRepeatOfTheRowAbove()
        Open()
        f.Button2.PerformClick()
        Search("#")
        ' Index 2 repeats the Krause, Jens of index 1, so only the second copy is marked.
        Assert.False(f.ListView1.Items(1).Checked)
        Assert.True(f.ListView1.Items(2).Checked)
        Assert.Equal("Kontakte [1/4]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub TildeMarksPastEntriesThatDoNotRecur()
        Open()
        f.Button1.PerformClick()
        Search("~")
        ' Zahnarzt and Meeting lie in the past, but Meeting has a recurrence, so only Zahnarzt is
        ' marked, and Review is 10 days ahead.
        Assert.Equal({"Zahnarzt"}, CheckedRows().Select(Function(r) r.Split(" "c)(1)))
        Assert.Equal("Kalender [1/3]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub StarOnlyClearsTheMarks()
        Open()
        f.Button2.PerformClick()
        Search("krause")
        Search("*")
        Assert.Empty(CheckedRows())
        Assert.Equal("Kontakte [2/4]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub SearchMenuAsksAndAnEmptyAnswerSearchesNothing()
        Open()
        f.Button2.PerformClick()
        Dim seen = Answer("OK", Sub() f.MenuItem14.PerformClick(), "wolf")
        Assert.Equal({"Suchen...: "}, seen)
        Assert.Equal({"Wolf, Peter"}, CheckedRows())
        ' An empty answer leaves both the marks and findstr from the previous search.
        Answer("OK", Sub() f.MenuItem14.PerformClick(), "")
        Assert.Equal({"Wolf, Peter"}, CheckedRows())
        Assert.Equal("wolf", f.findstr)
    End Sub
End Class
