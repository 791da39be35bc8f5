''' <summary>
''' Opens each view from the start panel on the default store and checks its rows, their order and
''' the count label. It also checks refresh, the category filter that holds for one load, the
''' rebuilt category list, and select and deselect all.
''' </summary>
Public Class ViewTests
    Inherits FormTest

    <Fact>
    Public Sub CalendarListsAppointmentsByStartAndRebuildsCategories()
        Open()
        f.Button1.PerformClick()
        ' Rows read date then subject, so the second word is the subject; by start day Meeting
        ' (-20) comes before Zahnarzt (-10) and Review (+10).
        Assert.Equal({"Meeting", "Zahnarzt", "Review"}, Rows().Select(Function(r) r.Split(" "c)(1)))
        Assert.Equal("Kalender [3]", f.Label1.Text)
        Assert.True(f.ListView1.Visible)
        Assert.False(f.Panel1.Visible)
        Assert.Equal({"*.*", "Firma", "Privat"}, f.ComboBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ContactsListsContactsByName()
        Open()
        f.Button2.PerformClick()
        Assert.Equal({"Berger, Anna", "Krause, Jens", "Krause, Jens", "Wolf, Peter"}, Rows())
        Assert.Equal("Kontakte [4]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub TasksWithoutStartDateShowNoDates()
        Open()
        f.Button3.PerformClick()
        ' Bestellen has no StartDate, so its date is DateTime.MinValue; it comes first and its row
        ' starts with a space where the date would be.
        Assert.Equal(" Bestellen", Rows()(0))
        Assert.Equal("", f.ListView1.Items(0).SubItems(2).Text)
        Assert.Equal(Now.Date.AddDays(-30).ToShortDateString() & " Steuer", Rows()(1))
        Assert.Equal("Aufgaben [2]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub MailListsOneRowPerAddress()
        Open()
        f.Button9.PerformClick()
        ' Anna has addresses 1 and 3, Oid 4 has one, and Oid 6 and Wolf have none, so there are
        ' three rows.
        Assert.Equal({"anna@example.org [Berger, Anna]", "a@example.com [Berger, Anna]", "jens@example.com [Krause, Jens]"}, Rows())
        Assert.Equal("eMail (Kontakte) [3]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub BirthdaysListOnlyContactsWithBirthday()
        Open()
        f.Button4.PerformClick()
        ' Dates come out as day.month.year under de-DE, and Berger comes before Krause although
        ' she was born later.
        Assert.Equal({"12.05.1980 [Berger, Anna]", "02.11.1975 [Krause, Jens]"}, Rows())
        Assert.Equal("Geburtstage [2]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub RefreshReloadsTheCurrentView()
        Open()
        f.Button2.PerformClick()
        ' WriteStore points PIM_STORE at a new file, so rows from it show that the store was read
        ' again.
        WriteStore("<Contact Oid='1' FileAs='Neumann, Eva' />")
        f.MenuItem21.PerformClick()
        Assert.Equal({"Neumann, Eva"}, Rows())
        Assert.Equal("Kontakte [1]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub CategoryFilterAppliesToOneLoad()
        Open()
        f.Button1.PerformClick()
        f.MenuItem5.PerformClick()
        Assert.True(f.Panel2.Visible)
        f.ComboBox1.Text = "Firma"
        f.Button6.PerformClick()
        Assert.False(f.Panel2.Visible)
        Assert.Equal("Kalender [2]", f.Label1.Text)
        ' Column 4 holds the category: Meeting and Review are Firma, and Zahnarzt is Privat.
        Assert.Equal({"Firma", "Firma"}, f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(4).Text))
        f.MenuItem21.PerformClick()
        Assert.Equal("Kalender [3]", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub CategoryPanelRebuildsListAndCloses()
        Open()
        f.Button2.PerformClick()
        f.MenuItem5.PerformClick()
        f.ComboBox1.Items.Clear()
        f.Button7.PerformClick()
        Assert.Equal({"*.*", "Firma", "Privat"}, f.ComboBox1.Items.Cast(Of String)())
        f.Button5.PerformClick()
        Assert.False(f.Panel2.Visible)
    End Sub

    <Fact>
    Public Sub SelectAndDeselectAll()
        Open()
        f.Button2.PerformClick()
        f.MenuItem19.PerformClick()
        Assert.Equal(4, CheckedRows().Length)
        f.MenuItem3.PerformClick()
        Assert.Empty(CheckedRows())
    End Sub
End Class
