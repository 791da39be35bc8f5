<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: writes a store for the Pocket Outlook stand-in, opens the program's window
''' on it, answers the dialogs the program opens, and closes the window after the test.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected f As Form1
    Protected StoreFile As String

    ' Appointments, contacts and tasks, in an order that their views sort differently.
    Protected Shared ReadOnly Items As String =
        "<Appointment Oid='1' Subject='Zahnarzt' Start='" & Tag(-10) & "' End='" & Tag(-10) & "' Categories='Privat' />" &
        "<Appointment Oid='2' Subject='Meeting' Start='" & Tag(-20) & "' End='" & Tag(-20) & "' Categories='Firma' Recurrence='1' />" &
        "<Appointment Oid='3' Subject='Review' Start='" & Tag(10) & "' End='" & Tag(10) & "' Categories='Firma' />" &
        "<Contact Oid='4' FileAs='Krause, Jens' Email1Address='jens@example.com' Categories='Firma' />" &
        "<Contact Oid='5' FileAs='Berger, Anna' Email1Address='anna@example.org' Email3Address='a@example.com' Birthday='1980-05-12T00:00:00' Categories='Privat' />" &
        "<Contact Oid='6' FileAs='Krause, Jens' Birthday='1975-11-02T00:00:00' />" &
        "<Contact Oid='7' FileAs='Wolf, Peter' />" &
        "<Task Oid='8' Subject='Steuer' StartDate='" & Tag(-30) & "' DueDate='" & Tag(-5) & "' Categories='Privat' />" &
        "<Task Oid='9' Subject='Bestellen' />"

    Private Shared Function Tag(ByVal days As Integer) As String
        Return Now.Date.AddDays(days).AddHours(9).ToString("s")
    End Function

    Protected Sub WriteStore(ByVal content As String)
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        StoreFile = Path.Combine(folder, "store.xml")
        File.WriteAllText(StoreFile, "<PocketOutlook>" & content & "</PocketOutlook>")
        Environment.SetEnvironmentVariable("PIM_STORE", StoreFile)
    End Sub

    Protected Sub Open(Optional ByVal culture As String = "de-DE")
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(culture)
        If StoreFile Is Nothing Then WriteStore(Items)
        f = New Form1()
        f.Show()
    End Sub

    Protected Function Rows() As String()
        Return f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    Protected Function CheckedRows() As String()
        Return f.ListView1.Items.Cast(Of ListViewItem)().Where(Function(i) i.Checked).Select(Function(i) i.Text).ToArray()
    End Function

    ' Runs act while a timer answers each dialog it opens: answer goes into the dialog's text box,
    ' then its button of that text is clicked. Returns each dialog's caption and message.
    Protected Function Answer(ByVal button As String, ByVal act As Action, Optional ByVal text As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each d As Form In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.Modal).ToList()
                    Dim message = d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    seen.Add(d.Text & ": " & If(message Is Nothing, "", CStr(message.GetValue(d))))
                    If text IsNot Nothing Then d.Controls.OfType(Of TextBox)().First().Text = text
                    Dim b As Button = d.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text = button)
                    If b Is Nothing Then d.Close() Else b.PerformClick()
                Next
            End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return seen
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Close()
    End Sub
End Class
