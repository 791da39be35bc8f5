' Stand-in for InTheHand.PocketOutlook, the library that reads the device's Pocket Outlook store.
' It keeps the store in one XML file named by the environment variable PIM_STORE, one element per
' item (Appointment, Contact or Task) with its fields as attributes. The infrared folder is the
' file infrared.xml beside the store. Only the members that the program calls are here.
Namespace InTheHand.PocketOutlook

    Public Enum ItemType
        Appointment = 1
        Contact = 2
        Task = 3
    End Enum

    Public Enum Folders
        Infrared
    End Enum

    Public Class OutlookApplication
        Friend Items As New List(Of OutlookItem)

        ' Each new application reads the store as it stands in the file.
        Public Sub New()
            Items.AddRange(ReadItems(StorePath))
        End Sub

        Friend ReadOnly Property StorePath() As String
            Get
                Return Environment.GetEnvironmentVariable("PIM_STORE")
            End Get
        End Property

        Friend ReadOnly Property InfraredPath() As String
            Get
                Return Path.Combine(Path.GetDirectoryName(Path.GetFullPath(StorePath)), "infrared.xml")
            End Get
        End Property

        Friend Function ReadItems(ByVal file As String) As List(Of OutlookItem)
            Dim list As New List(Of OutlookItem)
            If System.IO.File.Exists(file) Then
                For Each node As XElement In XDocument.Load(file).Root.Elements()
                    list.Add(OutlookItem.Create(Me, node))
                Next
            End If
            Return list
        End Function

        Friend Sub WriteItems(ByVal file As String, ByVal list As IEnumerable(Of OutlookItem))
            Dim root As New XElement("PocketOutlook")
            For Each item As OutlookItem In list
                root.Add(New XElement(item.Node))
            Next
            root.Save(file)
        End Sub

        Public ReadOnly Property Calendar() As Folder
            Get
                Return New Folder(Me, ItemType.Appointment)
            End Get
        End Property

        Public ReadOnly Property Contacts() As Folder
            Get
                Return New Folder(Me, ItemType.Contact)
            End Get
        End Property

        Public ReadOnly Property Tasks() As Folder
            Get
                Return New Folder(Me, ItemType.Task)
            End Get
        End Property

        ' The distinct category strings of all items in the store.
        Public ReadOnly Property Categories() As String()
            Get
                Return Items.Select(Function(i) i.Categories).Where(Function(c) c <> "").Distinct().ToArray()
            End Get
        End Property

        Public Function GetItemFromOid(ByVal oid As Integer, ByVal type As ItemType) As OutlookItem
            Return Items.FirstOrDefault(Function(i) i.Oid = oid AndAlso i.Type = type)
        End Function

        Public Function GetDefaultFolder(ByVal folder As Folders) As Folder
            ' The folder argument is ignored here and the folder gets item type 0, which no
            ' ItemType member has, while the library returns the folder that was asked for, here
            ' the infrared one.
            Return New Folder(Me, 0)
        End Function

        ' Adds the items found in the infrared folder to the store, each as a new item.
        Public Sub ReceiveFromInfrared()
            For Each item As OutlookItem In ReadItems(InfraredPath)
                item.Node.SetAttributeValue("Oid", Nothing)
                item.Save()
            Next
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

    Public Class Folder
        Private ReadOnly App As OutlookApplication
        Private ReadOnly Type As ItemType
        Private ReadOnly Queue As New List(Of OutlookItem)

        Friend Sub New(ByVal app As OutlookApplication, ByVal type As ItemType)
            Me.App = app
            Me.Type = type
        End Sub

        Public ReadOnly Property Items() As OutlookItemCollection
            Get
                Return New OutlookItemCollection(App, Type, App.Items.Where(Function(i) i.Type = Type))
            End Get
        End Property

        Public Sub AddItemToInfraredFolder(ByVal type As ItemType, ByVal item As OutlookItem)
            Queue.Add(item)
        End Sub

        ' Sends the queued items together: they are written to the infrared folder's file.
        Public Sub SendToInfrared()
            App.WriteItems(App.InfraredPath, Queue)
            Queue.Clear()
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

    Public Class OutlookItemCollection
        Implements IEnumerable
        Private ReadOnly App As OutlookApplication
        Private ReadOnly Type As ItemType
        Private Entries As List(Of OutlookItem)

        Friend Sub New(ByVal app As OutlookApplication, ByVal type As ItemType, ByVal items As IEnumerable(Of OutlookItem))
            Me.App = app
            Me.Type = type
            Entries = items.ToList()
        End Sub

        ' A new item of the folder's type. It joins the store when it is saved.
        Public Function Add() As OutlookItem
            Return OutlookItem.Create(App, New XElement(Type.ToString()))
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return Entries.Count
            End Get
        End Property

        ' property is "[Name]"; the items are ordered by the value of that property.
        Public Sub Sort(ByVal [property] As String, ByVal descending As Boolean)
            Dim name As String = [property].Trim("["c, "]"c)
            Dim sorted = Entries.OrderBy(Function(i) CallByName(i, name, CallType.Get), Comparer(Of Object).Default)
            Entries = If(descending, sorted.Reverse(), sorted).ToList()
        End Sub

        ' filter is "[Name] = ""value""" or "[Name] <> ""value""".
        Public Function Restrict(ByVal filter As String) As OutlookItemCollection
            ' Only a single comparison of one property with a quoted string is read in this stub,
            ' while the library's Restrict also takes conditions joined with AND or OR.
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(filter, "^\[(\w+)\]\s*(=|<>)\s*""(.*)""$")
            Dim name As String = m.Groups(1).Value
            Dim value As String = m.Groups(3).Value
            Dim equal As Boolean = m.Groups(2).Value = "="
            Return New OutlookItemCollection(App, Type, Entries.Where(Function(i) (CStr(CallByName(i, name, CallType.Get)) = value) = equal))
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Entries.GetEnumerator()
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    Public Class OutlookItem
        Friend App As OutlookApplication
        Friend Node As XElement

        Friend Shared Function Create(ByVal app As OutlookApplication, ByVal node As XElement) As OutlookItem
            Dim item As OutlookItem
            Select Case node.Name.LocalName
                Case "Appointment" : item = New Appointment()
                Case "Contact" : item = New Contact()
                Case Else : item = New Task()
            End Select
            item.App = app
            item.Node = node
            Return item
        End Function

        Friend ReadOnly Property Type() As ItemType
            Get
                Return CType([Enum].Parse(GetType(ItemType), Node.Name.LocalName), ItemType)
            End Get
        End Property

        Protected Property Text(ByVal name As String) As String
            Get
                Return If(CStr(Node.Attribute(name)), "")
            End Get
            Set(ByVal value As String)
                Node.SetAttributeValue(name, value)
            End Set
        End Property

        ' An unset date is DateTime.MinValue.
        Protected Property Datum(ByVal name As String) As DateTime
            Get
                If Node.Attribute(name) Is Nothing Then Return DateTime.MinValue
                Return DateTime.Parse(Node.Attribute(name).Value, Globalization.CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As DateTime)
                Node.SetAttributeValue(name, value.ToString("s"))
            End Set
        End Property

        Public ReadOnly Property Oid() As Integer
            Get
                Return CInt(If(CStr(Node.Attribute("Oid")), "0"))
            End Get
        End Property

        Public Property Categories() As String
            Get
                Return Text("Categories")
            End Get
            Set(ByVal value As String)
                Text("Categories") = value
            End Set
        End Property

        ' A new item gets the next free Oid and joins the store; then the store is written.
        Public Sub Save()
            If Oid = 0 Then
                Node.SetAttributeValue("Oid", App.Items.Select(Function(i) i.Oid).DefaultIfEmpty(0).Max() + 1)
                App.Items.Add(Me)
            End If
            App.WriteItems(App.StorePath, App.Items)
        End Sub

        Public Sub Delete()
            App.Items.Remove(Me)
            App.WriteItems(App.StorePath, App.Items)
        End Sub

        ' Shows the item's fields; Pocket Outlook's own item form is not rebuilt.
        Public Sub Display()
            System.Windows.Forms.MessageBox.Show(String.Join(vbCrLf, Node.Attributes().Select(Function(a) a.Name.LocalName & ": " & a.Value)), Node.Name.LocalName)
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

    ' RecurrenceType is the number of the pattern's kind, e.g. 1 for weekly.
    Public Class RecurrencePattern
        Public RecurrenceType As Integer
    End Class

    Public Class Appointment
        Inherits OutlookItem

        Public Property Subject() As String
            Get
                Return Text("Subject")
            End Get
            Set(ByVal value As String)
                Text("Subject") = value
            End Set
        End Property

        Public Property Start() As DateTime
            Get
                Return Datum("Start")
            End Get
            Set(ByVal value As DateTime)
                Datum("Start") = value
            End Set
        End Property

        Public Property [End]() As DateTime
            Get
                Return Datum("End")
            End Get
            Set(ByVal value As DateTime)
                Datum("End") = value
            End Set
        End Property

        ' An appointment without recurrence has no pattern.
        Public ReadOnly Property RecurrencePattern() As RecurrencePattern
            Get
                If Text("Recurrence") = "" Then Return Nothing
                Return New RecurrencePattern With {.RecurrenceType = CInt(Text("Recurrence"))}
            End Get
        End Property
    End Class

    Public Class Contact
        Inherits OutlookItem

        Public Property FirstName() As String
            Get
                Return Text("FirstName")
            End Get
            Set(ByVal value As String)
                Text("FirstName") = value
            End Set
        End Property

        Public Property FileAs() As String
            Get
                Return Text("FileAs")
            End Get
            Set(ByVal value As String)
                Text("FileAs") = value
            End Set
        End Property

        Public ReadOnly Property Email1Address() As String
            Get
                Return Text("Email1Address")
            End Get
        End Property

        Public ReadOnly Property Email2Address() As String
            Get
                Return Text("Email2Address")
            End Get
        End Property

        Public ReadOnly Property Email3Address() As String
            Get
                Return Text("Email3Address")
            End Get
        End Property

        Public ReadOnly Property Birthday() As DateTime
            Get
                Return Datum("Birthday")
            End Get
        End Property
    End Class

    Public Class Task
        Inherits OutlookItem

        Public Property Subject() As String
            Get
                Return Text("Subject")
            End Get
            Set(ByVal value As String)
                Text("Subject") = value
            End Set
        End Property

        Public Property StartDate() As DateTime
            Get
                Return Datum("StartDate")
            End Get
            Set(ByVal value As DateTime)
                Datum("StartDate") = value
            End Set
        End Property

        Public Property DueDate() As DateTime
            Get
                Return Datum("DueDate")
            End Get
            Set(ByVal value As DateTime)
                Datum("DueDate") = value
            End Set
        End Property
    End Class

End Namespace
