''' <summary>The tweak panels, driven as a user drives them (jobs 3 to 10).</summary>
Public Class PanelTests

    ''' <summary>
    ''' Shared by the NoRun and DisallowRun tests, both under the current user hive.
    ''' </summary>
    Private Const Policies As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"

    ''' <summary>
    ''' Clearing the box and applying deletes NoRun rather than writing 0.
    ''' </summary>
    <Fact>
    Public Sub One_check_writes_an_Int_and_deletes_it_when_cleared()
        ' Passing False makes DeleteValue silent when NoRun is already absent, so the box always
        ' starts unchecked.
        Key(Policies).DeleteValue("NoRun", False)
        Dim f As Startup = Start()
        Go(f, "HideRun")
        Assert.False(f.One_chkbx.Checked)
        f.One_chkbx.Checked = True
        f.One_chk_apply.PerformClick()
        Assert.Equal(1, Key(Policies).GetValue("NoRun"))
        f.One_chkbx.Checked = False
        f.One_chk_apply.PerformClick()
        Assert.Null(Key(Policies).GetValue("NoRun"))
        Finish(f)
    End Sub

    ''' <summary>
    ''' Hidden = 2 loads as unchecked and 1 is written when checked. Leaving for HideRun and coming
    ''' back reloads the box, proving the stored 1 now reads as checked.
    ''' </summary>
    <Fact>
    Public Sub One_check_shows_the_value_and_Space_and_Enter_set_and_reset_it()
        Dim advanced As RegistryKey = Key("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced")
        advanced.SetValue("Hidden", 2)
        Dim f As Startup = Start()
        Go(f, "ShowHiddenFiles")
        Assert.False(f.One_chkbx.Checked)
        f.TreeView1.Focus()
        ' Space toggles the box and Enter applies, as the Hidden values asserted after each pair
        ' show.
        Press(f, " "c)
        Press(f, ChrW(13))
        Assert.Equal(1, advanced.GetValue("Hidden"))
        Go(f, "HideRun")
        Go(f, "ShowHiddenFiles")
        Assert.True(f.One_chkbx.Checked)
        Press(f, " "c)
        Press(f, ChrW(13))
        Assert.Equal(2, advanced.GetValue("Hidden"))
        Finish(f)
    End Sub

    ''' <summary>
    ''' Checking writes the default value, named "", of the command subkey. Clearing deletes the
    ''' whole Command Prompt tree, not just command.
    ''' </summary>
    <Fact>
    Public Sub One_check_writes_a_Str_in_a_subkey_and_removes_the_subkey_tree()
        Dim f As Startup = Start()
        Go(f, "CommandPromptHere")
        f.One_chkbx.Checked = True
        f.One_chk_apply.PerformClick()
        Assert.Equal("cmd.exe /k cd %1", Registry.ClassesRoot.OpenSubKey("Directory\shell\Command Prompt\command").GetValue(""))
        f.One_chkbx.Checked = False
        f.One_chk_apply.PerformClick()
        Assert.Null(Registry.ClassesRoot.OpenSubKey("Directory\shell\Command Prompt"))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Drive_icons_are_written_for_checked_rows_and_removed_for_cleared_ones()
        Dim f As Startup = Start()
        Go(f, "DriveIcons")
        ' Rows start with "Not Selected" as their path. The drive's Text names the subkey that
        ' holds the DefaultIcon key.
        Dim drive As ListViewItem = f.Icons.Items(0)
        Assert.Equal("Not Selected", drive.SubItems(1).Text)
        drive.SubItems(1).Text = "/icons/drive.ico"
        drive.Checked = True
        f.Hdd_Apply.PerformClick()
        Dim icon As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\DriveIcons\" & drive.Text & "\DefaultIcon"
        Assert.Equal("/icons/drive.ico", Registry.LocalMachine.OpenSubKey(icon).GetValue(""))
        drive.Checked = False
        ' Unchecking resets the path text at once, before Apply, and the next Apply removes the
        ' DefaultIcon key.
        Assert.Equal("Not Selected", drive.SubItems(1).Text)
        f.Hdd_Apply.PerformClick()
        Assert.Null(Registry.LocalMachine.OpenSubKey(icon))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Startup_programs_keep_checked_rows_in_Run_and_unchecked_ones_in_the_backup()
        ' Both keys are emptied and reseeded so the list holds exactly these three rows. Entries
        ' from Run load checked, entries from the backup unchecked.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Windows\CurrentVersion\Run", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Win manager\Run_manager", False)
        Key("Software\Microsoft\Windows\CurrentVersion\Run").SetValue("Live", "live.exe")
        Key("Software\Win manager\Run_manager").SetValue("Saved", "saved.exe")
        Key("Software\Win manager\Run_manager").SetValue("Dropped", "dropped.exe")
        Dim f As Startup = Start()
        Go(f, "StartupPrograms")
        ' Rows are keyed by their text so the assertions do not depend on list order.
        Dim rows As Dictionary(Of String, ListViewItem) = f.Runs.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
        Assert.Equal({"Dropped False", "Live True", "Saved False"}, rows.Values.Select(Function(i) i.Text & " " & i.Checked).OrderBy(Function(t) t))
        rows("Live").Checked = False
        rows("Saved").Checked = True
        rows("Dropped").Selected = True
        f.run_remove.PerformClick()
        ' Apply moves checked rows into Run and unchecked ones, with their commands, into the
        ' backup. The removed row lands in neither.
        f.Run_apply.PerformClick()
        Dim run As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        Dim backup As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Win manager\Run_manager")
        Assert.Equal({"Saved"}, run.GetValueNames())
        Assert.Equal({"Live"}, backup.GetValueNames())
        Assert.Equal("live.exe", backup.GetValue("Live"))
        ' Removing the backup key first shows Apply copes with it missing and still empties Run.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Win manager\Run_manager")
        rows("Saved").Selected = True
        f.run_remove.PerformClick()
        f.Run_apply.PerformClick()
        Assert.Empty(run.GetValueNames())
        Finish(f)
    End Sub

    <Fact>
    Public Sub Path_settings_write_the_path_or_the_default()
        Key("Control Panel\Desktop").SetValue("Wallpaper", "")
        Dim f As Startup = Start()
        Go(f, "Wallpaper")
        ' Wallpaper offers no default, so Default_ is disabled. MyDocumentsFolder's default is
        ' written unexpanded, %USERPROFILE% included.
        Assert.False(f.Default_.Enabled)
        f.Path.Text = "/pictures/sea.bmp"
        f.Apply_Browes.PerformClick()
        Assert.Equal("/pictures/sea.bmp", Key("Control Panel\Desktop").GetValue("Wallpaper"))
        Go(f, "MyDocumentsFolder")
        f.Default_.CheckState = CheckState.Checked
        Assert.Equal("%USERPROFILE%\My Documents", f.Path.Text)
        f.Apply_Browes.PerformClick()
        Assert.Equal("%USERPROFILE%\My Documents", Key("Software\Microsoft\Windows\CurrentVersion\Explorer\User Shell Folders").GetValue("Personal"))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Colour_writes_the_selected_colour_as_R_G_B_or_the_default()
        ' Seeding this value makes Clr_def load checked, and applying with Clr_def checked writes
        ' it back. A picked colour is written as decimal R G B separated by spaces, so 10, 20, 30
        ' gives "10 20 30".
        Key("Control Panel\Colors").SetValue("Background", "58 110 165")
        Dim f As Startup = Start()
        Go(f, "DesktopColour")
        Assert.True(f.Clr_def.Checked)
        f.SRGB.BackColor = Color.FromArgb(10, 20, 30)
        f.Clr_def.Checked = False
        f.Apply_colour.PerformClick()
        Assert.Equal("10 20 30", Key("Control Panel\Colors").GetValue("Background"))
        f.Clr_def.Checked = True
        f.Apply_colour.PerformClick()
        Assert.Equal("58 110 165", Key("Control Panel\Colors").GetValue("Background"))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Text_setting_writes_the_text_and_deletes_it_when_empty()
        Key("Control Panel\Desktop").SetValue("MenuShowDelay", "400")
        Dim f As Startup = Start()
        Go(f, "MenuDelay")
        Assert.Equal("400", f.Txtbox.Text)
        Assert.True(f.txt_default.Checked)
        f.Txtbox.Text = "200"
        f.Txtapply.PerformClick()
        Assert.Equal("200", Key("Control Panel\Desktop").GetValue("MenuShowDelay"))
        ' Empty text deletes MenuShowDelay. The third Apply, with the value already gone, must not
        ' throw.
        f.Txtbox.Text = ""
        f.Txtapply.PerformClick()
        Assert.Null(Key("Control Panel\Desktop").GetValue("MenuShowDelay"))
        f.Txtapply.PerformClick()
        Finish(f)
    End Sub

    <Fact>
    Public Sub Restrict_programs_writes_the_flag_and_list_and_removes_both_when_empty()
        Dim f As Startup = Start()
        Go(f, "RestrictPrograms")
        ' Apply stores DisallowRun = 1 plus a subkey whose value is named by the full path and
        ' holds the file name.
        f.App_list.Items.Add("C:\Games\game.exe")
        f.Btn_Apply.PerformClick()
        Assert.Equal(1, Key(Policies).GetValue("DisallowRun"))
        Assert.Equal("game.exe", Key(Policies & "\DisallowRun").GetValue("C:\Games\game.exe"))
        Go(f, "HideRun")
        ' Leaving and returning reloads the list from the registry, so Items(0) is the entry read
        ' back. Removing it and applying deletes both the flag and the subkey.
        Go(f, "RestrictPrograms")
        f.App_list.Items(0).Selected = True
        f.Btn_remove.PerformClick()
        f.Btn_Apply.PerformClick()
        Assert.Null(Key(Policies).GetValue("DisallowRun"))
        Assert.Null(Registry.CurrentUser.OpenSubKey(Policies & "\DisallowRun"))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Backup_Regfile_saves_the_shown_tweak_and_on_a_category_says_it_cannot()
        Dim f As Startup = Start()
        ' On a category node, Button1 raises a dialog titled "Registry Tree", which the test
        ' answers with OK.
        Go(f, "Desktop")
        Dim told As Boolean
        Answer("Registry Tree", Sub(m)
                                    told = True
                                    m.DialogResult = DialogResult.OK
                                End Sub)
        f.Button1.PerformClick()
        Assert.True(told)
        Go(f, "MenuDelay")
        f.Txtbox.Text = "250"
        ' GetTempFileName creates a file, so ".d" is appended to get an unused directory name. The
        ' export is named after the node text, such as "Menu Delay.reg".
        f.SFD.InitialDirectory = IO.Directory.CreateDirectory(IO.Path.GetTempFileName() & ".d").FullName
        Answer("Save As", Sub(d) Click(d, "Save"))
        f.BackupRegfileToolStripMenuItem.PerformClick()
        Assert.Equal("Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf & "[HKEY_CURRENT_USER\Control Panel\Desktop]" & vbCrLf & """MenuShowDelay"" =""250""", IO.File.ReadAllText(IO.Path.Combine(f.SFD.InitialDirectory, "Menu Delay.reg")))
        Go(f, "Wallpaper")
        f.Path.Text = "C:\Pictures\sea.bmp"
        Answer("Save As", Sub(d) Click(d, "Save"))
        f.BackupRegfileToolStripMenuItem.PerformClick()
        ' String data is written with each backslash doubled.
        Assert.EndsWith("""Wallpaper"" =""C:\\Pictures\\sea.bmp""", IO.File.ReadAllText(IO.Path.Combine(f.SFD.InitialDirectory, "Wallpaper.reg")))
        Key("Software\Microsoft\Windows\CurrentVersion\Run").SetValue("Tool", """C:\Tools\tool.exe"" /min")
        Go(f, "StartupPrograms")
        Answer("Save As", Sub(d) Click(d, "Save"))
        f.BackupRegfileToolStripMenuItem.PerformClick()
        ' Startup entries are written with spaces on both sides of "=", and embedded quotes are
        ' escaped with a backslash.
        Assert.Contains("""Tool"" = ""\""C:\\Tools\\tool.exe\"" /min""", IO.File.ReadAllText(IO.Path.Combine(f.SFD.InitialDirectory, "Startup Programs.reg")))
        Finish(f)
    End Sub

    ''' <summary>Clicks the button of a dialog that has that text.</summary>
    Private Sub Click(ByVal c As Control, ByVal text As String)
        ' Searches depth-first: a matching button is clicked, and any other control has its
        ' children searched. Every matching button found is clicked.
        For Each child As Control In c.Controls
            If TypeOf child Is Button And child.Text = text Then CType(child, Button).PerformClick() Else Click(child, text)
        Next
    End Sub

    Private Sub Press(ByVal f As Startup, ByVal key As Char)
        ' Calls the protected Control.OnKeyPress by reflection, raising the form's KeyPress as if
        ' a key were typed, with no real keyboard or window focus needed.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyPressEventArgs(key)})
    End Sub
End Class
