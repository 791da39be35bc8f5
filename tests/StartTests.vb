''' <summary>
''' Checks the window's start state in German and English, the toolbar, and the menu commands that
''' close the window, power off, show the info box and start mail and browser. It also checks the
''' layout after a resize.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub OpensOnStartPanelInGerman()
        Open()
        Assert.True(f.Panel1.Visible)
        Assert.False(f.ListView1.Visible)
        ' The five view buttons sit on the start panel and share one German caption.
        For Each b As Button In {f.Button1, f.Button2, f.Button3, f.Button9, f.Button4}
            Assert.True(f.Panel1.Controls.Contains(b))
            Assert.Equal("Öffnen", b.Text)
        Next
        Assert.Equal("Datei", f.MenuItem1.Text)
        Assert.Equal({"Neu", "Öffnen", "Löschen"}, f.ListView1.ContextMenu.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text))
    End Sub

    <Fact>
    Public Sub EnglishCultureShowsEnglishTexts()
        Open("en-US")
        Assert.True(f.Panel1.Visible)
        Assert.Equal("Calendar", f.Label2.Text)
        Assert.Equal("Open", f.Button1.Text)
        Assert.Equal("File", f.MenuItem1.Text)
        Assert.Equal("Search...", f.MenuItem14.Text)
        Assert.Equal({"New", "Open", "Delete"}, f.ListView1.ContextMenu.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text))
    End Sub

    <Fact>
    Public Sub ToolbarReturnsToStartPanelAndCloses()
        Open()
        f.Button1.PerformClick()
        ' ToolBarButton has no PerformClick, so the toolbar's protected OnButtonClick is called by
        ' reflection with the button in the event arguments.
        Dim click = GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        click.Invoke(f.ToolBar1, {New ToolBarButtonClickEventArgs(f.ToolBarButton1)})
        Assert.True(f.Panel1.Visible)
        Assert.False(f.ListView1.Visible)
        Assert.False(f.MenuItem14.Enabled)
        click.Invoke(f.ToolBar1, {New ToolBarButtonClickEventArgs(f.ToolBarButton2)})
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Open()
        f.MenuItem4.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitWindowsReachesThePowerOffCall()
        Open()
        ' Only checks that the click lets no exception out of its handler.
        Assert.Null(Record.Exception(Sub() f.MenuItem7.PerformClick()))
    End Sub

    <Fact>
    Public Sub InfoShowsNameAndVersion()
        Open()
        Dim seen = Answer("OK", Sub() f.MenuItem16.PerformClick())
        ' Caption and message both come from Programminfo2: the caption is app, and the message is
        ' app and ver.
        Assert.Equal({"IR/BT Manager.NET: IR/BT Manager.NET 1.3"}, seen)
    End Sub

    <Fact>
    Public Sub MailAndInternetStartTheDevicePrograms()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        For Each program In {"tmail.exe", "iexplore.exe"}
            ' Each fake program is a shell script that writes its arguments to a file named after
            ' itself plus .args, and chmod and the colon-separated PATH need a Unix system.
            File.WriteAllText(Path.Combine(folder, program), "#!/bin/sh" & vbLf & "echo ""$*"" > ""$0.args""" & vbLf)
            Diagnostics.Process.Start("chmod", "+x " & Path.Combine(folder, program)).WaitForExit()
        Next
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' With the folder first in PATH, Process.Start finds the fakes before any other program of
        ' the same name.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & oldPath)
        Try
            Open()
            f.MenuItem17.PerformClick()
            f.MenuItem18.PerformClick()
            Assert.Contains("@example.org", WaitForFile(Path.Combine(folder, "tmail.exe.args")))
            Assert.Contains("www.example.org", WaitForFile(Path.Combine(folder, "iexplore.exe.args")))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    ''' <summary>
    ''' Process.Start does not wait for the script, so the file is polled up to 50 times, 100 ms
    ''' apart, about 5 seconds in all; on timeout the empty result fails the Contains assertions.
    ''' </summary>
    Private Function WaitForFile(ByVal file As String) As String
        For i = 1 To 50
            If IO.File.Exists(file) AndAlso IO.File.ReadAllText(file) <> "" Then Return IO.File.ReadAllText(file)
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub ResizeKeepsListAndPanelsAligned()
        Open()
        f.Size = New Drawing.Size(400, 300)
        Assert.Equal(400, f.ListView1.Width)
        Assert.Equal(300 - f.ListView1.Top, f.ListView1.Height)
        ' The start panel is centred across and the category panel down; if Panel1 were 200 wide,
        ' its Left would be 100.
        Assert.Equal((400 - f.Panel1.Width) \ 2, f.Panel1.Left)
        Assert.Equal((300 - f.Panel2.Height) \ 2, f.Panel2.Top)
    End Sub
End Class
