Imports InTheHand.PocketOutlook
Imports System.Windows.Forms
Module pOutlook
    Public cat As String
    Public Sub setNeu(ByVal was)
        Dim time1, time2, name As Object

        If Sprache = 0 Then
            name = "Neu..."
        Else
            name = "New..."
        End If
        ' Times are built as text from today's short date plus a fixed 24-hour clock time, which
        ' needs no AM/PM designator. They become dates only when assigned, so the short date must
        ' parse back in the device culture.
        time1 = FormatDateTime(Now, vbShortDate) & " 08:00:00"
        time2 = FormatDateTime(Now, vbShortDate) & " 16:00:00"

        Dim poa As New OutlookApplication()
        ' Only 1 (appointment), 3 (task) and 2, 4 or 5 (contact) add an item. Any other value adds
        ' nothing.
        Select Case was
            Case 1
                Dim App As Appointment = DirectCast(poa.Calendar.Items.Add(), Appointment)
                App.Subject = name
                App.Start = time1
                App.End = time2
                App.Save()
                App.Display()
                App.Dispose()
                poa.Dispose()
                App = Nothing
                poa = Nothing
            Case 2, 4, 5
                Dim newContact As Contact = DirectCast(poa.Contacts.Items.Add(), Contact)
                newContact.FirstName = name
                newContact.FileAs = name
                newContact.Save()
                newContact.Display()
                newContact.Dispose()
                poa.Dispose()
                newContact = Nothing
                poa = Nothing
            Case 3
                Dim newTask As Task = DirectCast(poa.Tasks.Items.Add(), Task)
                newTask.Subject = name
                newTask.StartDate = time1
                newTask.DueDate = time2
                newTask.Save()
                newTask.Display()
                newTask.Dispose()
                poa.Dispose()
                newTask = Nothing
                poa = Nothing
        End Select

    End Sub

    Public Sub poLogOut()
        On Error Resume Next


    End Sub


End Module
