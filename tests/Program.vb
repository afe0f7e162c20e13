<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main window as the program does, and answers from a timer the dialogs that would
''' block a test. Run as a process, with no command line as the plain start has, it starts the main
''' window, prints the node shown, then goes to the node named on its input and presses Jump, or
''' closes the window.
''' </summary>
Public Module Program
    Sub Main()
        Dim f As Startup = Start()
        Console.WriteLine(f.TreeView1.SelectedNode.Text)
        Dim action() As String = Console.ReadLine().Split(" "c)
        If action.Length > 1 Then Go(f, action(1))
        If action(0) = "jump" Then f.Jump.PerformClick()
        Answer("Restart Explorer", DialogResult.No)
        f.Close()
    End Sub

    ''' <summary>The main window of a start with no password set.</summary>
    Function Start() As Startup
        Store_password(Win_manager.My.MyProject.User.Name)
        Return Open()
    End Function

    ''' <summary>
    ''' The main window as the start makes it: My.Forms' Startup, shown. In a test the command line
    ''' is the runner's, so Startup_Load takes the path of a start with a file, and the first node is
    ''' selected here as a plain start does.
    ''' </summary>
    Function Open() As Startup
        Startup.ok = False
        Win_manager.My.MyProject.Forms.Startup = Nothing
        Dim f As Startup = Win_manager.My.MyProject.Forms.Startup
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        f.Show()
        Return f
    End Function

    Sub Store_password(ByVal password As String)
        Dim c(password.Length - 1) As Byte
        For k As Integer = 0 To password.Length - 1
            c(k) = Asc(password(k)) Xor 170
        Next
        Registry.CurrentUser.CreateSubKey("Software\Win manager\User").SetValue("Info", c, RegistryValueKind.Binary)
    End Sub

    ''' <summary>
    ''' Closes the main window without its restart question, and disposes the dialogs that it
    ''' showed, whose finalizers would fail when the test domain unloads. Mono writes a changed key
    ''' to disk up to 3 s later, so the keys that a program run by Run writes too are written now.
    ''' </summary>
    Sub Finish(ByVal f As Startup)
        Startup.ok = False
        If Not f.IsDisposed Then f.Close()
        Key("Software\Win manager\Lastvisit").Flush()
        Registry.ClassesRoot.CreateSubKey(".melravan\shell\open\command").Flush()
        With Win_manager.My.MyProject.Forms
            .Password = Nothing
            .Preferences = Nothing
            .AboutBox1 = Nothing
        End With
    End Sub

    Sub Go(ByVal f As Startup, ByVal node As String)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(node, True)(0)
    End Sub

    ''' <summary>Answers the next window titled or named title with reply, from a timer.</summary>
    Function Answer(ByVal title As String, ByVal reply As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Text = title Or f.Name = title Then
                                       t.Dispose()
                                       reply(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Function Answer(ByVal title As String, ByVal result As DialogResult) As Timer
        Return Answer(title, Sub(f) f.DialogResult = result)
    End Function

    Function Key(ByVal path As String) As RegistryKey
        Return Registry.CurrentUser.CreateSubKey(path)
    End Function

    ''' <summary>
    ''' A key's values as another process left them: Mono keeps each key in a values.xml file.
    ''' </summary>
    Function Stored(ByVal path As String) As String
        Return IO.File.ReadAllText(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "/.mono/registry/CurrentUser/" & path.ToLower.Replace("\", "/") & "/values.xml")
    End Function

    ''' <summary>
    ''' Runs a program of this folder under Mono and returns what it and its children printed, once
    ''' the Explorer that it may have started is ended.
    ''' </summary>
    Function Run(ByVal program As String, ByVal args As String, Optional ByVal input As String = "") As String
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", Chr(34) & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, program) & Chr(34) & " " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True})
        p.StandardInput.WriteLine(input)
        If Not p.WaitForExit(30000) Then p.Kill()
        End_explorer()
        Return p.StandardOutput.ReadToEnd()
    End Function

    ''' <summary>Waits up to ten seconds for condition to hold, and tells whether it did.</summary>
    Function Within(ByVal condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 100
            If condition() Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    Function Explorers() As Process()
        Return Process.GetProcessesByName("Explorer")
    End Function

    ''' <summary>Ends the Explorer stand-in and its launcher.</summary>
    Sub End_explorer()
        Process.Start("pkill", "-f /Explorer\.[0-9]+/").WaitForExit()
    End Sub
End Module
