''' <summary>
''' The program's shared settings and calls: language, cursor, help, power-off, window calls and
''' the OS version.
''' </summary>
Module Allgemein
    ' 0 German, 1 English.
    Public Sprache As Integer
    Public app As String
    Public ver As String
    Public exe As String
    Public Power As Boolean

    ' The author's address and page are not in the program: these are placeholders.
    Public Const MailAdresse As String = "author@example.org"
    Public Const WebSeite As String = "http://www.example.org/"

    Public Const WM_CLOSE As Integer = &H10
    ' FindWindow returns an Integer: Form1_Closing compares the handle with 0 in an Object.
    Public Declare Function FindWindow Lib "coredll.dll" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Public Declare Function PostMessage Lib "coredll.dll" (ByVal hWnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Sub GwesPowerOffSystem Lib "coredll.dll" ()

    ' German UI culture gives 0, any other 1.
    Public Sub readSprache()
        If Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "de" Then
            Sprache = 0
        Else
            Sprache = 1
        End If
    End Sub

    ' 11 shows the wait cursor, 0 the normal one.
    Public Sub mouse(ByVal n As Integer)
        If n = 11 Then
            Cursor.Current = Cursors.WaitCursor
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Public Sub Programminfo2()
        MsgBox(app & " " & ver, MsgBoxStyle.Information, app)
    End Sub

    Public Sub mailTorvirel()
        Process.Start("tmail.exe", "-to " & MailAdresse)
    End Sub

    Public Sub wwwTorvirel()
        Process.Start("iexplore.exe", WebSeite)
    End Sub

    ' Switches the device off.
    Public Sub BeendenXP()
        GwesPowerOffSystem()
    End Sub

    ' The Windows Mobile year of the running system: 2003 below Windows CE 5, 2005 from 5 on.
    Public Function VersionOS() As Integer
        If Environment.OSVersion.Version.Major < 5 Then
            Return 2003
        End If
        Return 2005
    End Function
End Module
