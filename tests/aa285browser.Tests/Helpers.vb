Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the browser's forms inside a test: a clean registry key and AppData folder, message
''' loop pumping, and a watcher that answers the program's message boxes, keeping their texts, and its file dialogs.
''' </summary>
Public Class Helpers

    Public Shared ReadOnly RegistryKey As String = "Software\aao285brow"
    Public Shared ReadOnly AppDataFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "aabrw")

    ''' <summary>Texts of the message boxes shown so far; each was answered with the next answer.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared ReadOnly Answers As New Queue(Of DialogResult)
    Private Shared watcher As Timer

    Public Shared Sub ResetState()
        Registry.CurrentUser.DeleteSubKeyTree(RegistryKey, False)
        If Directory.Exists(AppDataFolder) Then Directory.Delete(AppDataFolder, True)
        Messages.Clear()
        Answers.Clear()
        If GameFolder IsNot Nothing Then Directory.Delete(GameFolder, True)
        GameFolder = Path.Combine(Path.GetTempPath(), "aa285game-" & Guid.NewGuid().ToString("N"))
        CopyFolder(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "game"), GameFolder)
        Environment.CurrentDirectory = GameFolder
        If watcher Is Nothing Then
            ' The cmd.exe stand-in is found on PATH, as the start script puts it there.
            Environment.SetEnvironmentVariable("PATH", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cmd") & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
            watcher = New Timer With {.Interval = 50}
            AddHandler watcher.Tick, AddressOf AnswerDialogs
            watcher.Start()
        End If
    End Sub

    ''' <summary>A fresh copy of stubs/game for each test; the program starts from it as its current directory.</summary>
    Public Shared Property GameFolder As String

    Private Shared Sub CopyFolder(ByVal source As String, ByVal target As String)
        Directory.CreateDirectory(target)
        For Each file In Directory.GetFiles(source)
            IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)))
        Next
        For Each folder In Directory.GetDirectories(source)
            CopyFolder(folder, Path.Combine(target, Path.GetFileName(folder)))
        Next
    End Sub

    Private Shared Sub AnswerDialogs(sender As Object, e As EventArgs)
        Dim boxType As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If open.GetType() Is boxType AndAlso open.Visible Then
                Messages.Add(CStr(boxType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                open.DialogResult = NextAnswer()
            ElseIf TypeOf open Is aa285browser.Update_msgbox AndAlso open.Visible AndAlso open.Modal Then
                Messages.Add(CType(open, aa285browser.Update_msgbox).Label1.Text)
                open.Close()
            ElseIf open.GetType().Name = "DialogForm" AndAlso open.Visible Then
                ' A file dialog's Open button is clicked, or Cancel when that is the next answer; the
                ' test has set its FileName beforehand.
                Dim button As String = If(NextAnswer() = DialogResult.Cancel, "Cancel", "Open")
                open.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>The next queued answer, or OK when none is queued.</summary>
    Private Shared Function NextAnswer() As DialogResult
        Return If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
    End Function

    ''' <summary>Pumps the message loop until the condition holds or the time is up.</summary>
    Public Shared Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 5000) As Boolean
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
        Return condition()
    End Function

    ''' <summary>Shows the form and waits until its start has fetched the list and started the UDP listener.</summary>
    Public Shared Sub ShowForm(ByVal form As aa285browser.Form1)
        form.Show()
        Pump(Function() Field(form, "Newhilo") IsNot Nothing, 20000)
    End Sub

    ''' <summary>Closes the form and waits until its listener has let go of the UDP port.</summary>
    Public Shared Sub CloseForm(ByVal form As aa285browser.Form1)
        form.Close()
        Dim listener As Threading.Thread = Field(form, "Newhilo")
        Pump(Function() listener Is Nothing OrElse Not listener.IsAlive, 3000)
    End Sub

    ''' <summary>Shows the form and waits until the stand-ins' four servers are listed.</summary>
    Public Shared Function ShowWithList(ByVal form As aa285browser.Form1) As Boolean
        ShowForm(form)
        Return Pump(Function() form.ListViewServers.Items.Count = 4, 10000)
    End Function

    ''' <summary>Selects the server's row alone and clicks it, as the user does.</summary>
    Public Shared Sub SelectServer(ByVal form As aa285browser.Form1, ByVal hostname As String)
        For Each row As ListViewItem In form.ListViewServers.Items
            row.Selected = row.SubItems(3).Text = hostname
            row.Focused = row.Selected
        Next
        CallPrivate(form, "ListViewServers_Click", form.ListViewServers, EventArgs.Empty)
    End Sub

    Public Shared Function GetValue(ByVal name As String) As Object
        Return Registry.CurrentUser.OpenSubKey(RegistryKey)?.GetValue(name)
    End Function

    Public Shared Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Public Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Public Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Public Shared Sub Click(ByVal target As Object, ByVal handler As String)
        CallPrivate(target, handler, target, EventArgs.Empty)
    End Sub

End Class

''' <summary>Starts the web and game-server stand-ins for one test and points the browser's web requests at them.</summary>
Public Class StandIns

    Public Shared Function Start(Optional ByVal withWeb As Boolean = True) As GameListService.StandIn
        Dim service As New GameListService.StandIn(AppDomain.CurrentDomain.BaseDirectory, 0, withWeb)
        ' Without the web stand-in the proxy port is closed, as when the web service is down.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", If(withWeb, service.WebPort, 9))
        Return service
    End Function

End Class
