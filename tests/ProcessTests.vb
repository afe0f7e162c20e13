''' <summary>
''' What a test can only see from another process: a plain start, a start on a .melravan file, Jump
''' with its End, and Explorer (jobs 13, 14, 16, 18 and 21).
''' </summary>
Public Class ProcessTests

    <Fact>
    Public Sub A_plain_start_associates_melravan_files_and_shows_the_node_of_the_last_close()
        ' Each Run feeds Program.Main a line naming an action and a node, and the next run prints
        ' the node shown at its start. So closing at DesktopColour makes the second run print
        ' "Desktop Colour", and closing at MyComputer makes the third print "My Computer".
        Run("Winmanager.Tests.exe", "", "close DesktopColour")
        Assert.Equal("Desktop Colour", Run("Winmanager.Tests.exe", "", "close MyComputer").Trim())
        Assert.Equal("My Computer", Run("Winmanager.Tests.exe", "", "close").Trim())
        ' Mono keeps ClassesRoot under MONO_REGISTRY_PATH, and the quote around the path is stored
        ' there as &quot;.
        Dim command As String = IO.File.ReadAllText(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH") & "/ClassesRoot/.melravan/shell/open/command/values.xml")
        Assert.Contains("Winmanager.Tests.exe&quot; open,%1", command)
    End Sub

    <Fact>
    Public Sub A_melravan_file_on_the_command_line_applies_its_setting()
        Dim advanced As RegistryKey = Key("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced")
        ' Hidden is flushed so the child process reads 2 and not an older value.
        advanced.SetValue("Hidden", 2)
        advanced.Flush()
        Dim file As String = IO.Path.GetTempFileName()
        ' The file's bytes are its text with each character XORed with 170, the same way
        ' Store_password encodes.
        IO.File.WriteAllBytes(file, ("Melravan\0\1\0" & Chr(1) & "True").Select(Function(c) CByte(Asc(c) Xor 170)).ToArray())
        Run("Winmanager.exe", "open," & file)
        ' The child's write is read from Mono's values.xml file.
        Assert.Contains("name=""Hidden""" & vbLf & "type=""int"">1<", Stored("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced"))
    End Sub

    <Fact>
    Public Sub Jump_starts_Regedit_at_the_shown_tweaks_key()
        Dim output As String = Run("Winmanager.Tests.exe", "", "jump DesktopColour")
        ' The Regedit path comes from the child's children, whose output Run also returns.
        Assert.Contains("My Computer\HKEY_CURRENT_USER\Control Panel\Colors", output)
    End Sub

    <Fact>
    Public Sub Restart_Explorer_leaves_a_new_Explorer_running()
        Process.Start("Explorer.exe")
        ' Other tests must see exactly one Explorer, so the test waits for it before taking its
        ' Id.
        Assert.True(Within(Function() Explorers().Length = 1))
        Dim old As Integer = Explorers()(0).Id
        Dim f As Startup = Start()
        f.Button2.PerformClick()
        ' Any other Id means the old Explorer ended and a new one started.
        Assert.True(Within(Function() Explorers().Length = 1 AndAlso Explorers()(0).Id <> old))
        End_explorer()
        Finish(f)
    End Sub
End Class
