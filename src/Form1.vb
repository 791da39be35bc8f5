' Lists Pocket Outlook calendar entries, contacts, tasks, contact e-mail addresses or contact
' birthdays in one ListView, and lets the user search, check, open, create, delete or beam the
' listed items over infrared. Each read routine sets mIndex to the current view and fills the list
' with rows whose subitem 1 holds the item's Oid. Every later action uses mIndex to pick the item
' type to fetch by that Oid. The cat field carries an optional category filter into the next read
' only and is cleared afterwards, and an unfiltered read refreshes the category combo box through
' readcat3. Search, bulk delete and send act on the rows' checked state, so a view must be loaded
' before they have anything to work on.
Imports InTheHand.PocketOutlook

Public Class Form1

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#Region "Main"
    ''' <summary>
    ''' Entry point: Application.Run shows a new Form1 and returns only after that form has closed.
    ''' </summary>
    Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub
#End Region

    Public item As Contact
    Public items As OutlookItemCollection
    ''' <summary>
    ''' Search input for suchen, which lowercases it; the values "*", "#" and "~" switch to special
    ''' modes instead of a substring match.
    ''' </summary>
    Public suchstr As String
    ''' <summary>
    ''' Last term the user entered, offered again as the default text in the search prompt.
    ''' </summary>
    Public findstr As String
    ''' <summary>
    ''' Category filter for the next read only; empty or "*.*" means no filter, and every read
    ''' routine resets it to empty when it finishes, so a plain refresh is always unfiltered.
    ''' </summary>
    Public cat As String
    ''' <summary>
    ''' Current view code set by the read routines: 1 calendar, 2 contacts, 3 tasks, 4 contact
    ''' e-mail addresses, 5 birthdays. Delete, open, send, search, refresh and the label texts all
    ''' branch on this value.
    ''' </summary>
    Public mIndex As Object
    ''' <summary>
    ''' Set to 1 by menucheck whenever a view is loaded and to 2 when suchen finishes.
    ''' </summary>
    Public tIndex As Object

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next lets startup continue past any failing step instead of aborting the
        ' load.
        On Error Resume Next
        app = "IR/BT Manager.NET"
        ver = "1.3"
        exe = "IR+BT Manager.exe"
        Dim f2 As New Font("Tahoma", 8, FontStyle.Regular)
        Me.ListView1.Font = f2
        ' The list fills the form below a 20-pixel strip, Panel1 is centred horizontally and the
        ' progress bar is right-aligned with a 3-pixel margin; Form1_Resize repeats the same
        ' layout when the form size changes.
        Me.ListView1.Left = 0
        Me.ListView1.Top = 20
        Me.ListView1.Height = Me.Height - Me.ListView1.Top
        Me.ListView1.Width = Me.Width
        ' Example: a form 240 wide and a panel 200 wide give Left = (240 - 200) / 2 = 20.
        Me.Panel1.Left = (Me.Width - Me.Panel1.Width) / 2
        Me.Panel1.Top = 0
        Me.ProgressBar1.Left = Me.Width - Me.ProgressBar1.Width - 3
        ' Captions and the context menu texts both depend on Sprache, so initSprache must run
        ' before AddContextmenu builds the menu.
        initSprache()
        AddContextmenu()
        Me.Show()
        Me.Refresh()
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton2.ImageIndex = 1
    End Sub
    ''' <summary>
    ''' Reads the Sprache setting, then for any value other than 0 overwrites the designer captions
    ''' with English texts; with 0 the designer texts are kept unchanged.
    ''' </summary>
    Sub initSprache()
        readSprache()
        If Sprache = 0 Then
        Else
            Label2.Text = "Calendar"
            Label3.Text = "Contacts"
            Label4.Text = "Tasks"
            Label10.Text = "eMail-Contacts"
            Label6.Text = "Birthdays"
            Button1.Text = "Open"
            Button2.Text = "Open"
            Button3.Text = "Open"
            Button9.Text = "Open"
            Button4.Text = "Open"
            MenuItem1.Text = "File"
            MenuItem4.Text = "Exit"
            MenuItem7.Text = "Exit Windows"
            MenuItem8.Text = "Action"
            MenuItem21.Text = "Refresh"
            MenuItem14.Text = "Search..."
            MenuItem25.Text = "Send per IR/BT..."
            MenuItem26.Text = "Receive per IR..."
            MenuItem19.Text = "Select all"
            MenuItem3.Text = "Deselect all"
            MenuItem5.Text = "Categories..."
            Label7.Text = "Category:"
            Button7.Text = "Refresh"
            MenuItem15.Text = "Help"
            ListView1.Columns(0).Text = "Entry"
        End If
    End Sub
    ''' <summary>
    ''' Loads every calendar appointment, sorted by start ascending, one row each: text is the short
    ''' start date plus subject, then subitems Oid, end date, recurrence type name and categories.
    ''' suchen relies on the end date at index 2 and the recurrence value at index 3, and every
    ''' action reads the Oid at index 1.
    ''' </summary>
    Sub readKalender()
        On Error Resume Next
        Me.MenuItem14.Enabled = True
        Me.MenuItem3.Enabled = True
        Me.MenuItem19.Enabled = True
        Label1.Visible = True
        ' Unlike the other views, the list stays hidden while rows are added and is shown again
        ' only after the count label is set.
        ListView1.Visible = False
        Me.Panel1.Visible = False
        Me.ProgressBar1.Visible = True
        Me.Refresh()
        ' mIndex must be set before menucheck so the label shows this view's name.
        mIndex = 1
        menucheck()
        ListView1.Items.Clear()
        Me.ListView1.Focus()
        Me.Refresh()
        Dim Datum, Enddatum, rest, i, j, patt As Object
        Dim poapp As New OutlookApplication()
        Dim appointments As OutlookItemCollection = poapp.Calendar.Items
        appointments.Sort("[Start]", False)
        ' The doubled quotes produce a filter such as [Categories] = "Work"; the restricted
        ' collection replaces the sorted one for the loop below.
        If cat <> "" And cat <> "*.*" Then
            appointments = appointments.Restrict("[Categories] = """ & cat & """")
        End If
        i = 0
        Dim item As Appointment
        Dim citem As ListViewItem, strMarker As Object
        For Each item In appointments
            strMarker = item.Subject
            Datum = FormatDateTime(item.Start, DateFormat.ShortDate)
            Enddatum = FormatDateTime(item.End, DateFormat.ShortDate)
            citem = New ListViewItem
            ListView1.Items.Add(citem)
            citem.ImageIndex = 0
            citem.Text = Datum & " " & strMarker
            citem.SubItems.Add(item.Oid)
            citem.SubItems.Add(Enddatum)
            ' Preset to "-1" so that, under On Error Resume Next, a failing read of the recurrence
            ' pattern skips the assignment and leaves "-1" in the column, which is the value
            ' suchen's "~" mode tests for.
            patt = "-1"
            patt = item.RecurrencePattern.RecurrenceType.ToString
            citem.SubItems.Add(patt)
            citem.SubItems.Add(item.Categories)
            i = i + 1
            ' The division yields a Double, and Mod 1 keeps only its fractional part, so the bar
            ' is updated only at whole percentages. Example with 8 items: i = 2 gives 25 and sets
            ' the bar, i = 3 gives 37.5 and is skipped.
            j = ((i * 100) / appointments.Count)
            rest = j Mod 1
            If rest = 0 Then
                Me.ProgressBar1.Value = j
            End If
        Next
        labelcheck(appointments.Count)
        item.Dispose()
        appointments.Dispose()
        poapp.Dispose()
        Me.ListView1.Visible = True
        ' Only an unfiltered load refreshes the category combo, so its choices come from the whole
        ' folder rather than the filtered subset.
        If cat = "" Or cat = "*.*" Then
            readcat3()
        End If
        ' Clearing the filter here makes it apply to this one load only.
        cat = ""
    End Sub
    ''' <summary>
    ''' Loads all contacts sorted by FileAs, one row per contact with the FileAs text, subitem Oid,
    ''' two empty placeholders and categories; the placeholders keep Categories at index 4 as in the
    ''' other views.
    ''' </summary>
    Sub readKontakte()
        On Error Resume Next
        Me.MenuItem14.Enabled = True
        Me.MenuItem3.Enabled = True
        Me.MenuItem19.Enabled = True
        Label1.Visible = True
        Panel1.Visible = False
        Me.ProgressBar1.Visible = True
        Me.Refresh()
        mIndex = 2
        menucheck()
        ListView1.Items.Clear()
        Me.ListView1.Visible = True
        Me.ListView1.Focus()
        Me.Refresh()
        Dim i, j, rest As Object
        Dim poapp As New OutlookApplication()
        Dim contacts As OutlookItemCollection = poapp.Contacts.Items
        ' False sorts ascending.
        contacts.Sort("[FileAs]", False)
        If cat <> "" And cat <> "*.*" Then
            contacts = contacts.Restrict("[Categories] = """ & cat & """")
        End If
        i = 0
        Dim item As Contact
        Dim citem As ListViewItem, strMarker As Object
        For Each item In contacts
            strMarker = item.FileAs
            citem = New ListViewItem
            ListView1.Items.Add(citem)
            citem.ImageIndex = 1
            citem.Text = strMarker
            citem.SubItems.Add(item.Oid)
            citem.SubItems.Add("")
            citem.SubItems.Add("")
            citem.SubItems.Add(item.Categories)
            i = i + 1
            j = ((i * 100) / contacts.Count)
            rest = j Mod 1
            If rest = 0 Then
                Me.ProgressBar1.Value = j
            End If
        Next
        labelcheck(contacts.Count)
        item.Dispose()
        contacts.Dispose()
        poapp.Dispose()
        If cat = "" Or cat = "*.*" Then
            readcat3()
        End If
        cat = ""
    End Sub
    ''' <summary>
    ''' Loads all tasks sorted by subject, one row each with start date plus subject, then subitems
    ''' Oid, due date, an empty placeholder and categories.
    ''' </summary>
    Sub readAufgaben()
        On Error Resume Next
        Me.Panel1.Visible = False
        Me.ProgressBar1.Visible = True
        Me.MenuItem14.Enabled = True
        Me.MenuItem3.Enabled = True
        Me.MenuItem19.Enabled = True
        Label1.Visible = True
        Me.Refresh()
        mIndex = 3
        menucheck()
        ListView1.Items.Clear()
        Me.ListView1.Visible = True
        Me.ListView1.Focus()
        Me.Refresh()
        Dim Datum, Enddatum, i, j, rest As Object
        Dim poapp As New OutlookApplication()
        Dim tasks As OutlookItemCollection = poapp.Tasks.Items
        tasks.Sort("[Subject]", False)
        If cat <> "" And cat <> "*.*" Then
            tasks = tasks.Restrict("[Categories] = """ & cat & """")
        End If
        i = 0
        Dim item As Task
        Dim PMAitem As ListViewItem, strMarker As Object
        For Each item In tasks
            strMarker = item.Subject
            Datum = FormatDateTime(item.StartDate, DateFormat.ShortDate)
            Enddatum = FormatDateTime(item.DueDate, DateFormat.ShortDate)
            ' When the start date falls on 1 January of year 1, the DateTime minimum, both date
            ' columns are left blank so the row text shows only the subject.
            If DateDiff(DateInterval.Day, CDate(Datum), CDate("01/01/0001")) = 0 Then
                Datum = ""
                Enddatum = ""
            End If
            PMAitem = New ListViewItem
            ListView1.Items.Add(PMAitem)
            PMAitem.ImageIndex = 2
            PMAitem.Text = Datum & " " & strMarker
            PMAitem.SubItems.Add(item.Oid.ToString)
            PMAitem.SubItems.Add(Enddatum)
            PMAitem.SubItems.Add("")
            PMAitem.SubItems.Add(item.Categories)
            i = i + 1
            j = ((i * 100) / tasks.Count)
            rest = j Mod 1
            If rest = 0 Then
                Me.ProgressBar1.Value = j
            End If
        Next
        labelcheck(tasks.Count)
        item.Dispose()
        tasks.Dispose()
        poapp.Dispose()
        If cat = "" Or cat = "*.*" Then
            readcat3()
        End If
        cat = ""
    End Sub
    ''' <summary>
    ''' Lists contacts' e-mail addresses, one row per non-empty address and up to three rows per
    ''' contact, each tagged with the contact's FileAs and carrying the contact's Oid; deleting or
    ''' opening such a row therefore acts on the whole contact.
    ''' </summary>
    Sub readMail()
        On Error Resume Next
        Me.MenuItem14.Enabled = True
        Me.MenuItem3.Enabled = True
        Me.MenuItem19.Enabled = True
        Label1.Visible = True
        Panel1.Visible = False
        Me.ProgressBar1.Visible = True
        Me.Refresh()
        mIndex = 4
        menucheck()
        ListView1.Items.Clear()
        Me.ListView1.Visible = True
        Me.ListView1.Focus()
        Me.Refresh()
        Dim mail1, mail2, mail3, MName, rest As Object
        Dim i, nrows, j, address As Object
        Dim poapp As New OutlookApplication()
        Dim contacts As OutlookItemCollection = poapp.Contacts.Items
        contacts.Sort("[FileAs]", False)
        If cat <> "" And cat <> "*.*" Then
            contacts = contacts.Restrict("[Categories] = """ & cat & """")
        End If
        i = 0
        nrows = 0
        Dim item As Contact
        Dim citem As ListViewItem
        For Each item In contacts
            MName = item.FileAs
            mail1 = ""
            mail2 = ""
            mail3 = ""
            mail1 = item.Email1Address
            mail2 = item.Email2Address
            mail3 = item.Email3Address
            Dim n As Integer
            ' The three passes pick Email1, Email2 and Email3 in turn. Example: a contact with
            ' only the first and third addresses set yields two rows and raises nrows by 2.
            For n = 1 To 3
                address = ""
                If n = 1 And mail1 <> "" Then address = mail1
                If n = 2 And mail2 <> "" Then address = mail2
                If n = 3 And mail3 <> "" Then address = mail3
                If address <> "" Then
                    citem = New ListViewItem
                    ListView1.Items.Add(citem)
                    citem.ImageIndex = 4
                    citem.Text = address & " [" & MName & "]"
                    citem.SubItems.Add(item.Oid)
                    citem.SubItems.Add("")
                    citem.SubItems.Add("")
                    citem.SubItems.Add(item.Categories)
                    nrows = nrows + 1
                End If
            Next n
            i = i + 1
            ' Progress counts contacts, while the label below counts rows, so the two numbers can
            ' differ.
            j = ((i * 100) / contacts.Count)
            rest = j Mod 1
            If rest = 0 Then
                Me.ProgressBar1.Value = j
            End If
        Next
        ' The label shows address rows, not contacts.
        labelcheck(nrows)
        item.Dispose()
        contacts.Dispose()
        poapp.Dispose()
        If cat = "" Or cat = "*.*" Then
            readcat3()
        End If
        cat = ""
    End Sub
    ''' <summary>
    ''' Lists contacts that have a birthday set, sorted by FileAs, as rows of short birthday date
    ''' plus FileAs in brackets; contacts whose birthday lies in year 1 are skipped.
    ''' </summary>
    Sub readBirthdays()
        On Error Resume Next
        Me.MenuItem14.Enabled = True
        Me.MenuItem3.Enabled = True
        Me.MenuItem19.Enabled = True
        Label1.Visible = True
        Panel1.Visible = False
        Me.ProgressBar1.Visible = True
        Me.Refresh()
        mIndex = 5
        menucheck()
        ListView1.Items.Clear()
        Me.ListView1.Visible = True
        Me.ListView1.Focus()
        Me.Refresh()
        Dim Datum, jahr, rest, j As Object
        Dim i, nrows As Object
        Dim poapp As New OutlookApplication()
        Dim birthcol As OutlookItemCollection = poapp.Contacts.Items
        birthcol.Sort("[FileAs]", False)
        If cat <> "" And cat <> "*.*" Then
            birthcol = birthcol.Restrict("[Categories] = """ & cat & """")
        End If
        i = 0
        nrows = 0
        Dim item As Contact
        Dim citem As ListViewItem, strMarker As Object
        For Each item In birthcol
            strMarker = item.FileAs
            Datum = FormatDateTime(item.Birthday, DateFormat.ShortDate)
            ' A birthday in year 1 is the DateTime minimum, so such contacts get no row; IsDate
            ' guards against a value that does not parse.
            jahr = Year(CDate(Datum))
            If IsDate(Datum) And jahr <> 1 Then
                Datum = FormatDateTime(CDate(Datum), DateFormat.ShortDate)
                citem = New ListViewItem
                ListView1.Items.Add(citem)
                citem.ImageIndex = 5
                citem.Text = Datum & " [" & strMarker & "]"
                citem.SubItems.Add(item.Oid)
                citem.SubItems.Add("")
                citem.SubItems.Add("")
                citem.SubItems.Add(item.Categories)
                ' nrows counts only listed contacts, while i drives the progress over all
                ' contacts.
                nrows = nrows + 1
            End If
            i = i + 1
            j = ((i * 100) / birthcol.Count)
            rest = j Mod 1
            If rest = 0 Then
                Me.ProgressBar1.Value = j
            End If
        Next
        labelcheck(nrows)
        item.Dispose()
        birthcol.Dispose()
        poapp.Dispose()
        If cat = "" Or cat = "*.*" Then
            readcat3()
        End If
        cat = ""
    End Sub
    ''' <summary>
    ''' Checks rows in the loaded list according to suchstr and updates the label to
    ''' "checked/total"; it never adds or removes rows. All previous checks are cleared first, so
    ''' each search replaces the last selection.
    ''' </summary>
    Sub suchen()
        On Error Resume Next
        Dim index As Integer
        Dim Name1, Name2
        Dim counter As Object
        Dim Daten1, TimeDiff
        Dim rest As Object
        Power = False
        ' Lowercased once here and compared against lowercased row texts below, which makes the
        ' match case-insensitive.
        suchstr = LCase(suchstr)
        mouse(11)
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
        counter = 0
        Select Case suchstr
            ' "*" only clears all checks and leaves the label unchanged.
            Case "*"
                mouse(0)
                Exit Sub
            ' Duplicate mode: each row is compared with the next one by lowercased text, and the
            ' second of each equal pair is checked. This depends on the list being sorted, as
            ' every read routine sorts before filling. Example: rows "anna", "Anna", "bob" check
            ' row 1 only and count 1.
            Case "#"
                Dim j As Integer
                For j = 0 To ListView1.Items.Count - 2
                    Name1 = ""
                    Name2 = ""
                    Name1 = LCase(ListView1.Items(j).Text)
                    Name2 = LCase(ListView1.Items(j + 1).Text)
                    If Name1 = Name2 Then
                        counter = counter + 1
                        ListView1.Items(j + 1).Checked = True
                    End If
                    Dim i1 As Object
                    ' Divides by Count - 2, the last value j reaches, so the bar reaches 100 on
                    ' the final pass.
                    i1 = (j * 100) / (ListView1.Items.Count - 2)
                    rest = i1 Mod 1
                    If rest = 0 Then
                        Me.ProgressBar1.Value = i1
                    End If
                Next
            ' In the contact view this mode only sets Power and returns; otherwise it checks rows
            ' whose date in subitem 2 lies before today.
            Case "~"
                If mIndex = 2 Then
                    Power = True
                    mouse(0)
                    Exit Sub
                Else
                    Dim long1 As Integer
                    For long1 = 0 To ListView1.Items.Count - 1
                        Name1 = LCase(ListView1.Items(long1).Text)
                        Daten1 = ListView1.Items(long1).SubItems(2).Text
                        ' For calendar rows index comes from the recurrence column; for tasks it
                        ' is forced to -1 so only the due date counts. In the e-mail and birthday
                        ' views index keeps its initial 0, so no row there passes the test below.
                        If mIndex = 1 Then index = ListView1.Items(long1).SubItems(3).Text
                        If mIndex = 3 Then index = -1
                        ' DateDiff is positive when the row's date lies before the current date.
                        ' Example: a due date three days ago gives 3 and the row is checked.
                        TimeDiff = DateDiff(DateInterval.Day, CDate(Daten1), Now())
                        If TimeDiff > 0 And index = -1 Then
                            counter = counter + 1
                            ListView1.Items(long1).Checked = True
                        End If
                        Dim i3 As Object
                        i3 = ((long1 * 100) / (ListView1.Items.Count - 1))
                        rest = i3 Mod 1
                        If rest = 0 Then
                            Me.ProgressBar1.Value = i3
                        End If
                    Next
                End If
            ' Any other input is a substring match: InStr returns the 1-based position of the term
            ' in the lowercased row text, or 0 when it is absent.
            Case Else
                Dim aus, i2 As Object
                For aus = 0 To ListView1.Items.Count - 1
                    Name1 = LCase(ListView1.Items(aus).Text)
                    i2 = InStr(1, Name1, suchstr)
                    If i2 > 0 Then
                        counter = counter + 1
                        ListView1.Items(aus).Checked = True
                    End If
                Next
                Dim i1 As Object
                i1 = ((aus * 100) / ListView1.Items.Count - 1)
                rest = i1 Mod 1
                If rest = 0 Then
                    Me.ProgressBar1.Value = i1
                End If
        End Select
        ' The birthday view (mIndex 5) has no case here, so its label keeps the count set by the
        ' last load.
        If Sprache = 0 Then
            If mIndex = 1 Then
                Label1.Text = "Kalender [" & counter & "/" & Me.ListView1.Items.Count & "]"
            End If
            If mIndex = 2 Then
                Label1.Text = "Kontakte [" & counter & "/" & Me.ListView1.Items.Count & "]"
            End If
            If mIndex = 3 Then
                Label1.Text = "Aufgaben [" & counter & "/" & Me.ListView1.Items.Count & "]"
            End If
            If mIndex = 4 Then
                Label1.Text = "eMail (Kontakte) [" & counter & "/" & Me.ListView1.Items.Count & "]"
            End If
        Else
            If mIndex = 1 Then
                Label1.Text = "Calandar [" & counter & "/" & Me.ListView1.Items.Count & "]"
            End If
            If mIndex = 2 Then
                Label1.Text = "Contacts [" & counter & "/" & Me.ListView1.Items.Count & "]"
            End If
            If mIndex = 3 Then
                Label1.Text = "Tasks [" & counter & "/" & Me.ListView1.Items.Count & "]"
            End If
            If mIndex = 4 Then
                Label1.Text = "eMail (Contacts) [" & counter & "/" & Me.ListView1.Items.Count & "]"
            End If
        End If
        Power = True
        tIndex = 2
        Me.MenuItem3.Enabled = True
        mouse(0)
    End Sub
    ''' <summary>
    ''' Clears the filter and loads the contact view.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cat = ""
        readKontakte()
    End Sub
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Me.Refresh()
        Me.InputPanel1.Enabled = True
        Dim ind As Object
        If Sprache = 0 Then
            ' InputBox returns an empty string on cancel; with Sprache neither 0 nor 1, ind stays
            ' Nothing, which also compares equal to "" below, so nothing happens.
            ind = InputBox("Geben Sie ein Suchbegriff ein.", "Suchen...", findstr)
        End If
        If Sprache = 1 Then
            ind = InputBox("Please enter a search string.", "Search...", findstr)
        End If
        If ind = "" Then
        Else
            Me.InputPanel1.Enabled = False
            Me.Refresh()
            ' suchstr is the value suchen consumes and lowercases; findstr keeps the user's
            ' original text for the next prompt.
            suchstr = ind
            findstr = ind
            suchen()
        End If
    End Sub

    ''' <summary>
    ''' Clears the filter and loads the calendar view.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cat = ""
        readKalender()
    End Sub

    ''' <summary>
    ''' Runs suchen in duplicate mode.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Refresh()
        suchstr = "#"
        Me.Refresh()
        suchen()
    End Sub

    ''' <summary>
    ''' Clears the filter and loads the task view.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cat = ""
        readAufgaben()
    End Sub

    ''' <summary>
    ''' Sets the list heading to the current view's name in the language chosen by Sprache and
    ''' re-enables the search, deselect and category menu items.
    ''' </summary>
    Sub menucheck()
        tIndex = 1
        MenuItem14.Enabled = True
        MenuItem3.Enabled = True
        MenuItem5.Enabled = True
        If Sprache = 0 Then
            If mIndex = 1 Then Label1.Text = "Kalender"
            If mIndex = 2 Then Label1.Text = "Kontakte"
            If mIndex = 3 Then Label1.Text = "Aufgaben"
            If mIndex = 4 Then Label1.Text = "eMail (Kontakte)"
            If mIndex = 5 Then Label1.Text = "Geburtstage"
        Else
            If mIndex = 1 Then Label1.Text = "Calendar"
            If mIndex = 2 Then Label1.Text = "Contacts"
            If mIndex = 3 Then Label1.Text = "Tasks"
            If mIndex = 4 Then Label1.Text = "eMail (Contacts)"
            If mIndex = 5 Then Label1.Text = "Birthdays"
        End If
    End Sub

    ''' <summary>
    ''' Sets the heading to the view's name followed by the given count in brackets; a value of
    ''' mIndex outside 1 to 5 leaves the label unchanged.
    ''' </summary>
    Sub labelcheck(ByVal count)
        If Sprache = 0 Then
            If mIndex = 1 Then Label1.Text = "Kalender [" & count & "]"
            If mIndex = 2 Then Label1.Text = "Kontakte [" & count & "]"
            If mIndex = 3 Then Label1.Text = "Aufgaben [" & count & "]"
            If mIndex = 4 Then Label1.Text = "eMail (Kontakte) [" & count & "]"
            If mIndex = 5 Then Label1.Text = "Geburtstage [" & count & "]"
        Else
            If mIndex = 1 Then Label1.Text = "Calendar[" & count & "]"
            If mIndex = 2 Then Label1.Text = "Contacts [" & count & "]"
            If mIndex = 3 Then Label1.Text = "Tasks [" & count & "]"
            If mIndex = 4 Then Label1.Text = "eMail (Contacts) [" & count & "]"
            If mIndex = 5 Then Label1.Text = "Birthdays [" & count & "]"
        End If
    End Sub

    ''' <summary>
    ''' Runs suchen in "~" mode, which checks rows whose date has passed.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Refresh()
        suchstr = "~"
        Me.Refresh()
        suchen()
    End Sub


    ''' <summary>
    ''' Deletes every checked item of the current view from Pocket Outlook after one confirmation,
    ''' then reloads the view so the list matches the store.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mouse(11)
        Dim index As Object, searchV1, searchV3, searchV4, aus As Object
        Dim listarray As ListView
        Dim myOutlookApp As New OutlookApplication()
        If Me.ListView1.Visible = True Then
            listarray = ListView1
        End If
        ' Counts checked rows first so the prompt can name the number; with none checked the
        ' method returns at once.
        For index = 0 To Me.ListView1.Items.Count - 1
            If Me.ListView1.Items(index).Checked = True Then
                searchV3 = searchV3 + 1
            End If
        Next index
        If searchV3 = 0 Then
            Exit Sub
        Else
            If mIndex = 1 Then
                If Sprache = 0 Then
                    searchV4 = MsgBox("Wollen Sie alle markierten " & searchV3 & " Kalendereinträge in der aktuellen Ansicht löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Löschen...")
                End If
                If Sprache = 1 Then
                    searchV4 = MsgBox("Would you like delete all checked " & searchV3 & " Appointments in the view?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete...")
                End If
                If searchV4 = MsgBoxResult.No Then
                    mouse(0)
                    Exit Sub
                End If
                ' Each checked row's Oid at subitem 1 fetches the appointment, which is then
                ' deleted; the list itself is rebuilt by readKalender afterwards.
                For searchV1 = listarray.Items.Count - 1 To 0 Step -1
                    If listarray.Items(searchV1).Checked Then
                        aus = listarray.Items(searchV1).SubItems(1).Text
                        Dim myappointment As Appointment = myOutlookApp.GetItemFromOid(aus, ItemType.Appointment)
                        myappointment.Delete()
                    End If
                Next searchV1
                readKalender()
            End If
            ' The contact, e-mail and birthday views all hold contact Oids, so checking an e-mail
            ' or birthday row deletes the entire contact.
            If mIndex = 2 Or mIndex = 4 Or mIndex = 5 Then
                If Sprache = 0 Then
                    searchV4 = MsgBox("Wollen Sie alle markierten " & searchV3 & " Kontakteinträge in der aktuellen Ansicht löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Löschen...")
                End If
                If Sprache = 1 Then
                    searchV4 = MsgBox("Would you like delete all checked " & searchV3 & " contacts in this view?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete...")
                End If
                If searchV4 = MsgBoxResult.No Then
                    mouse(0)
                    Exit Sub
                End If
                For searchV1 = listarray.Items.Count - 1 To 0 Step -1
                    If listarray.Items(searchV1).Checked Then
                        aus = listarray.Items(searchV1).SubItems(1).Text
                        Dim mycontact As Contact = myOutlookApp.GetItemFromOid(aus, ItemType.Contact)
                        mycontact.Delete()
                    End If
                Next searchV1
                If mIndex = 2 Then
                    readKontakte()
                End If
                If mIndex = 4 Then
                    readMail()
                End If
                If mIndex = 5 Then
                    readBirthdays()
                End If
            End If
            If mIndex = 3 Then
                If Sprache = 0 Then
                    searchV4 = MsgBox("Wollen Sie alle markierten " & searchV3 & " Aufgaben in der aktuellen Ansicht löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Löschen...")
                End If
                If Sprache = 1 Then
                    searchV4 = MsgBox("Would you like delete all checked " & searchV3 & " Tasks in this view?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete...")
                End If
                If searchV4 = MsgBoxResult.No Then
                    mouse(0)
                    Exit Sub
                End If
                For searchV1 = listarray.Items.Count - 1 To 0 Step -1
                    If listarray.Items(searchV1).Checked Then
                        aus = listarray.Items(searchV1).SubItems(1).Text
                        Dim myappointment As Task = myOutlookApp.GetItemFromOid(aus, ItemType.Task)
                        myappointment.Delete()
                    End If
                Next searchV1
                readAufgaben()
            End If

        End If
        ' The shared OutlookApplication is released only on this path; the No and zero-checked
        ' exits return earlier.
        myOutlookApp.Dispose()
        mouse(0)
    End Sub

    ''' <summary>
    ''' Shows the list again and resets the heading and menu state through menucheck.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ListView1.Visible = True
        menucheck()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        readKalender()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        readKontakte()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        readAufgaben()

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Programminfo2()

    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        mailTorvirel()

    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        wwwTorvirel()

    End Sub

    ''' <summary>
    ''' Logs out through pOutlook before closing the form.
    ''' </summary>
    Private Sub MenuItem4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        pOutlook.poLogOut()
        Me.Close()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.ListView1.Visible = True

    End Sub
    ''' <summary>
    ''' Builds the list's context menu with New, Open and Delete entries in the language chosen by
    ''' Sprache and wires each one to its handler.
    ''' </summary>
    Sub AddContextmenu()
        Dim cm As New ContextMenu()
        ListView1.ContextMenu = cm
        Dim m1, m2, m3 As MenuItem
        m1 = New MenuItem
        m2 = New MenuItem
        m3 = New MenuItem
        If Sprache = 0 Then
            m1.Text = "Neu"
            m2.Text = "Öffnen"
            m3.Text = "Löschen"
        Else
            m1.Text = "New"
            m2.Text = "Open"
            m3.Text = "Delete"
        End If

        cm.MenuItems.Add(m1)
        cm.MenuItems.Add(m2)
        cm.MenuItems.Add(m3)
        AddHandler m1.Click, AddressOf Me.cmenuItem1_Click
        AddHandler m2.Click, AddressOf Me.cmenuItem2_Click
        AddHandler m3.Click, AddressOf Me.cmenuItem3_Click
    End Sub
    ''' <summary>
    ''' Creates a new item of the current view's type through pOutlook, then reloads the view so it
    ''' appears in the list.
    ''' </summary>
    Private Sub cmenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pOutlook.setNeu(mIndex)
        aktualisieren()
    End Sub
    ''' <summary>
    ''' Opens the first selected row's item in its Pocket Outlook form, fetched by the Oid at
    ''' subitem 1; with no selection nothing happens.
    ''' </summary>
    Private Sub cmenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim listarray As ListView
        If Me.ListView1.Visible = True Then
            listarray = ListView1
        End If
        If listarray.SelectedIndices.Count = 0 Then Exit Sub
        Dim index As Object = listarray.SelectedIndices(0)
        Dim pid As Object = listarray.Items(index).SubItems(1).Text
        Dim myOutlookApp As New OutlookApplication()

        ' Views 2, 4 and 5 all open the underlying contact, as their rows carry contact Oids.
        Select Case mIndex
            Case 1
                Dim myAppointment As Appointment = myOutlookApp.GetItemFromOid(pid, ItemType.Appointment)
                myAppointment.Display()
                myAppointment.Dispose()
                myOutlookApp.Dispose()
            Case 2, 4, 5
                Dim myContact As Contact = myOutlookApp.GetItemFromOid(pid, ItemType.Contact)
                myContact.Display()
                myContact.Dispose()
                myOutlookApp.Dispose()
            Case 3
                Dim myTask As Task = myOutlookApp.GetItemFromOid(pid, ItemType.Task)
                myTask.Display()
                myTask.Dispose()
                myOutlookApp.Dispose()
        End Select

    End Sub
    ''' <summary>
    ''' Deletes the first selected row's item after a confirmation that quotes the row text, then
    ''' reloads the current view.
    ''' </summary>
    Private Sub cmenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim listarray As ListView
        Dim myOutlookApp As New OutlookApplication()
        If Me.ListView1.Visible = True Then
            listarray = ListView1
        End If
        If listarray.SelectedIndices.Count = 0 Then
            myOutlookApp.Dispose()
            Exit Sub
        End If
        Dim index As Object = listarray.SelectedIndices(0)
        Dim pid As Object = listarray.Items(index).SubItems(1).Text
        Dim s As Object = listarray.Items(index).Text
        Dim mDel As Object
        If Sprache = 0 Then
            mDel = MsgBox("Wollen Sie diesen Eintrag löschen? " & s, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Löschen...")
        End If
        If Sprache = 1 Then
            mDel = MsgBox("Would you like delete the entry: " & s & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete...")
        End If
        ' The OutlookApplication is disposed on both the No path and the delete path.
        If mDel = MsgBoxResult.No Then
            myOutlookApp.Dispose()
            Exit Sub
        Else
            Select Case mIndex
                Case 1
                    Dim myAppointment As Appointment = myOutlookApp.GetItemFromOid(pid, ItemType.Appointment)
                    myAppointment.Delete()
                Case 2, 4, 5
                    Dim myContact As Contact = myOutlookApp.GetItemFromOid(pid, ItemType.Contact)
                    myContact.Delete()
                Case 3
                    Dim myTask As Task = myOutlookApp.GetItemFromOid(pid, ItemType.Task)
                    myTask.Delete()
            End Select
            myOutlookApp.Dispose()
            Me.aktualisieren()
        End If

    End Sub
    ''' <summary>
    ''' Reloads whichever view mIndex names. Because cat is empty after every read, this is an
    ''' unfiltered load that also refreshes the category combo.
    ''' </summary>
    Private Sub aktualisieren()
        If mIndex = 1 Then
            readKalender()
        End If
        If mIndex = 2 Then
            readKontakte()
        End If
        If mIndex = 3 Then
            readAufgaben()
        End If
        If mIndex = 4 Then
            readMail()
        End If
        If mIndex = 5 Then
            readBirthdays()
        End If
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        aktualisieren()
    End Sub

    Private Sub MenuItem7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        BeendenXP()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The toolbar button with image 0 returns to the start panel: it hides the list, heading and
    ''' progress bar and disables the menu items that need a loaded list. The button with image 1
    ''' closes the form.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button.ImageIndex = 0 Then
            Me.ListView1.Visible = False
            Me.MenuItem14.Enabled = False
            Me.MenuItem3.Enabled = False
            Me.MenuItem19.Enabled = False
            Me.Panel1.Visible = True
            Me.ProgressBar1.Visible = False
            Me.Label1.Text = ""
            Me.Label1.Visible = False
            Me.Refresh()
        End If
        If e.Button.ImageIndex = 1 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' On closing, logs out through pOutlook and posts WM_CLOSE to a top-level window of class
    ''' "PolApp Window" if FindWindow returns a nonzero handle; On Error Resume Next keeps any
    ''' failure from blocking the close.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        pOutlook.poLogOut()
        Dim CLASSNAME As String
        Dim WINDOWNAME As String
        CLASSNAME = "PolApp Window"
        WINDOWNAME = ""
        Dim hwnd As Object
        hwnd = FindWindow(CLASSNAME, WINDOWNAME)
        If hwnd <> 0 Then
            PostMessage(hwnd, WM_CLOSE, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Collects every checked item of the current view into the infrared folder, fetching each by
    ''' its Oid, then sends the whole batch with one SendToInfrared call.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim i As Object, pid2 As Object
        Dim listarray As ListView
        Dim myAppointment As Appointment
        Dim myContact As Contact
        Dim myTask As Task
        On Error Resume Next
        If Me.ListView1.Visible = True Then
            listarray = ListView1
        End If
        Dim myOutlookApp As New OutlookApplication()
        ' The default infrared folder acts as the outgoing queue that AddItemToInfraredFolder
        ' fills.
        Dim myFolder As Folder = myOutlookApp.GetDefaultFolder(Folders.Infrared)
        Select Case mIndex
            Case 1
                For i = 0 To listarray.Items.Count - 1
                    If listarray.Items(i).Checked Then
                        pid2 = listarray.Items(i).SubItems(1).Text
                        myAppointment = myOutlookApp.GetItemFromOid(pid2, ItemType.Appointment)
                        myFolder.AddItemToInfraredFolder(ItemType.Appointment, myAppointment)
                    End If
                Next i
            ' The contact, e-mail and birthday views beam the underlying contacts.
            Case 2, 4, 5
                For i = 0 To listarray.Items.Count - 1
                    If listarray.Items(i).Checked Then
                        pid2 = listarray.Items(i).SubItems(1).Text
                        myContact = myOutlookApp.GetItemFromOid(pid2, ItemType.Contact)
                        myFolder.AddItemToInfraredFolder(ItemType.Contact, myContact)
                    End If
                Next i
            Case 3
                For i = 0 To listarray.Items.Count - 1
                    If listarray.Items(i).Checked Then
                        pid2 = listarray.Items(i).SubItems(1).Text
                        myTask = myOutlookApp.GetItemFromOid(pid2, ItemType.Task)
                        myFolder.AddItemToInfraredFolder(ItemType.Task, myTask)
                    End If
                Next i
        End Select
        myFolder.SendToInfrared()
        myAppointment.Dispose()
        myContact.Dispose()
        myTask.Dispose()
        myOutlookApp.Dispose()
        myFolder.Dispose()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with "*.*" followed by each distinct Categories value found on items of the
    ''' current view's folder, then selects "*.*". A multi-category string is treated as one entry.
    ''' </summary>
    Public Sub readcat3()
        On Error Resume Next
        mouse(11)
        Dim oldcat As String
        Dim Appointment As Appointment, Contact As Contact, Task As Task
        Dim pmcollection As OutlookItemCollection
        Dim poapp As New OutlookApplication()
        Select Case mIndex
            Case 1
                pmcollection = poapp.Calendar.Items
            Case 2, 4, 5
                pmcollection = poapp.Contacts.Items
            Case 3
                pmcollection = poapp.Tasks.Items
        End Select
        ' Only items with a non-empty Categories value take part, so the array below holds no
        ' blank entries.
        pmcollection = pmcollection.Restrict("[Categories] <> """"")
        pmcollection.Sort("[Categories]", False)
        ' VB array bounds are upper limits, so this holds Count + 1 slots; filling starts at index
        ' 1 and slot 0 stays Nothing.
        Dim catArray(pmcollection.Count), test, z, ncat, a As Object
        ncat = 0
        Select Case mIndex
            Case 1
                For Each Appointment In pmcollection
                    a = Appointment.Categories
                    ncat = ncat + 1
                    catArray(ncat) = a
                Next
            Case 2, 4, 5
                For Each Contact In pmcollection
                    a = Contact.Categories
                    ncat = ncat + 1
                    catArray(ncat) = a
                Next
            Case 3
                For Each Task In pmcollection
                    a = Task.Categories
                    ncat = ncat + 1
                    catArray(ncat) = a
                Next
        End Select
        ' Nothing entries sort before strings, so after sorting the filled values occupy the slots
        ' from index 1 on, in alphabetical order.
        Array.Sort(catArray)
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("*.*")
        oldcat = ""
        ' Equal values are adjacent after sorting, so comparing with the previous one removes
        ' repeats. Example: "Work", "Home", "Work" sort to "Home", "Work", "Work" and give the
        ' combo "*.*", "Home", "Work".
        For z = 1 To ncat
            test = catArray(z)
            If test <> oldcat Then
                ComboBox1.Items.Add(test)
                oldcat = test
            End If
        Next
        Appointment.Dispose()
        Contact.Dispose()
        Task.Dispose()
        pmcollection.Dispose()
        poapp.Dispose()
        ComboBox1.Text = "*.*"
        mouse(0)
    End Sub

    ''' <summary>
    ''' Walks the application's category list, keeping the last name in test, and computes the first
    ''' and last day of the current month as short date strings.
    ''' </summary>
    Public Sub readCat2()
        Dim mat As New OutlookApplication()
        Dim test As String, test1, test2 As String, Tag As Long
        mouse(11)
        Dim x As Array = mat.Categories
        Dim Name As String
        For Each Name In x
            test = Name
        Next
        mouse(0)
        ' Day 1 of the next month minus one day is the last day of this month; for February of a
        ' leap year this gives 29. Month + 1 past 12 rolls into January of the next year through
        ' DateSerial.
        Tag = Microsoft.VisualBasic.Day(DateAdd(DateInterval.Day, -1, DateSerial(Year(Now), Month(Now) + 1, 1)))
        test1 = FormatDateTime(DateSerial(Year(Now), Month(Now), 1), DateFormat.ShortDate)
        test2 = FormatDateTime(DateSerial(Year(Now), Month(Now), CInt(Tag)), DateFormat.ShortDate)
        mat.Dispose()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        readcat3()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Refresh()
        aktualisieren()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' When VersionOS reports 2005 or higher, an information message is shown instead of opening
    ''' the receive dialog; otherwise ReceiveFromInfrared opens it.
    ''' </summary>
    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        If VersionOS() >= 2005 Then
            If Sprache = 0 Then
                MsgBox("Der Infrarotempfang-Dialog wird ab WM 5.0 nicht mehr unterstützt. Sie können aber IR Signale empfangen.", MsgBoxStyle.Information, "Infrarot...")
            End If
            If Sprache = 1 Then
                MsgBox("The Infrared receive dialog don't support at WM 5.0, but you can receive IR signals.", MsgBoxStyle.Information, "Infrared...")
            End If
        Else
            Dim myOutlookApp As New OutlookApplication()
            myOutlookApp.ReceiveFromInfrared()
            myOutlookApp.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Repeats the load-time layout for a new size and also centres Panel2 both horizontally and
    ''' vertically.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.ListView1.Height = Me.Height - Me.ListView1.Top
        Me.ListView1.Width = Me.Width
        Me.Panel1.Left = (Me.Width - Me.Panel1.Width) / 2
        Me.Panel1.Top = 0
        Me.ProgressBar1.Left = Me.Width - Me.ProgressBar1.Width - 3
        Me.Panel2.Left = (Me.Width - Me.Panel2.Width) / 2
        Me.Panel2.Top = (Me.Height - Me.Panel2.Height) / 2
    End Sub

    ''' <summary>
    ''' Checks every row, which is what search-free delete and send act on.
    ''' </summary>
    Private Sub MenuItem19_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim x
        For x = 0 To ListView1.Items.Count - 1
            ListView1.Items(x).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every row.
    ''' </summary>
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim x
        For x = 0 To ListView1.Items.Count - 1
            ListView1.Items(x).Checked = False
        Next
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        readMail()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        readBirthdays()
    End Sub

    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        readcat3()
    End Sub

    ''' <summary>
    ''' Applies the combo's category as the filter for one reload of the current view; choosing
    ''' "*.*" gives an unfiltered load that also rebuilds the combo's list.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        cat = Me.ComboBox1.Text
        Me.Panel2.Visible = False
        Me.Refresh()
        If mIndex = 1 Then
            readKalender()
        End If
        If mIndex = 2 Then
            readKontakte()
        End If
        If mIndex = 3 Then
            readAufgaben()
        End If
        If mIndex = 4 Then
            readMail()
        End If
        If mIndex = 5 Then
            readBirthdays()
        End If

    End Sub

    ''' <summary>
    ''' Shows the category filter panel.
    ''' </summary>
    Private Sub MenuItem5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Me.Panel2.Visible = True

    End Sub

    ''' <summary>
    ''' Hides the category filter panel without changing the filter.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Panel2.Visible = False
    End Sub
End Class
