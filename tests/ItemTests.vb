''' <summary>
''' Drives the list's item commands through the window on the default store: a new task saved and
''' shown, the selected contact shown or deleted after a yes/no question, checked mail rows sent to
''' the infrared file, and the receive menu. FormTest's Answer handles the dialogs, and each string
''' it returns joins a dialog's caption and message with a colon, so one assertion checks both.
''' </summary>
Public Class ItemTests
    Inherits FormTest

    ''' <summary>
    ''' Index 0, 1 and 2 are the New, Open and Delete entries, in the order StartTests checks their
    ''' captions.
    ''' </summary>
    Private Function ContextMenu(ByVal index As Integer) As MenuItem
        Return f.ListView1.ContextMenu.MenuItems(index)
    End Function

    Private Function Store() As String
        Return File.ReadAllText(StoreFile)
    End Function

    <Fact>
    Public Sub NewSavesShowsAndReloads()
        Open()
        f.Button3.PerformClick()
        Dim seen = Answer("OK", Sub() ContextMenu(0).PerformClick())
        Assert.Single(seen)
        Assert.StartsWith("Task: ", seen(0))
        Assert.Contains("Subject: Neu...", seen(0))
        ' The store holds Oids 1 to 9, so Save gives the new task the highest Oid plus one, which
        ' is 10.
        Assert.Contains("Oid: 10", seen(0))
        Assert.Contains(Now.ToShortDateString() & " Neu...", Rows())
        ' The two stored tasks plus the new one give the count 3.
        Assert.Equal("Aufgaben [3]", f.Label1.Text)
        Assert.Contains("<Task Subject=""Neu...""", Store())
    End Sub

    <Fact>
    Public Sub OpenShowsTheSelectedItem()
        Open()
        f.Button2.PerformClick()
        ' Contacts are sorted by FileAs, so index 3 is Wolf, Peter with Oid 7, and Display lists
        ' its attributes in stored order.
        f.ListView1.Items(3).Selected = True
        Dim seen = Answer("OK", Sub() ContextMenu(1).PerformClick())
        Assert.Equal({"Contact: Oid: 7" & vbCrLf & "FileAs: Wolf, Peter"}, seen)
    End Sub

    <Fact>
    Public Sub DeleteAsksAndDeletesOnlyOnYes()
        Open()
        f.Button2.PerformClick()
        f.ListView1.Items(3).Selected = True
        Dim seen = Answer("No", Sub() ContextMenu(2).PerformClick())
        Assert.Equal({"Löschen...: Wollen Sie diesen Eintrag löschen? Wolf, Peter"}, seen)
        Assert.Contains("Wolf, Peter", Store())
        Answer("Yes", Sub() ContextMenu(2).PerformClick())
        Assert.DoesNotContain("Wolf, Peter", Store())
        Assert.Equal({"Berger, Anna", "Krause, Jens", "Krause, Jens"}, Rows())
    End Sub

    <Fact>
    Public Sub OpenAndDeleteDoNothingWithoutASelectedRow()
        Open()
        f.Button2.PerformClick()
        Dim seen = Answer("Yes", Sub()
                                     ContextMenu(1).PerformClick()
                                     ContextMenu(2).PerformClick()
                                 End Sub)
        Assert.Empty(seen)
        Assert.Equal(4, f.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub SendQueuesCheckedItemsInTheInfraredFolder()
        Open()
        f.Button9.PerformClick()
        f.ListView1.Items(1).Checked = True
        f.ListView1.Items(2).Checked = True
        f.MenuItem25.PerformClick()
        Dim sent = File.ReadAllText(Path.Combine(Path.GetDirectoryName(StoreFile), "infrared.xml"))
        Assert.Contains("Berger, Anna", sent)
        Assert.Contains("Krause, Jens", sent)
        Assert.DoesNotContain("Wolf, Peter", sent)
    End Sub

    <Fact>
    Public Sub ReceiveSaysWhyNotFromWindowsMobile5()
        Open()
        Dim seen = Answer("OK", Sub() f.MenuItem26.PerformClick())
        Assert.Single(seen)
        Assert.Contains("WM 5.0", seen(0))
    End Sub
End Class
