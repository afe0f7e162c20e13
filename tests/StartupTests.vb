''' <summary>The main window: its start, tree, menus and close (jobs 1, 2, 14, 15, 17, 19 to 21).</summary>
Public Class StartupTests

    <Fact>
    Public Sub First_start_says_the_password_is_null_then_opens_the_window()
        ' With the stored password gone, Open takes the first-start path. Passing False lets
        ' DeleteValue skip a missing value without throwing.
        Key("Software\Win manager\User").DeleteValue("Info", False)
        Dim told As Boolean
        ' The timer ticks while the message loop of the modal message runs, so told is already set
        ' when Open returns.
        Answer("Setting Password", Sub(m)
                                       told = True
                                       m.DialogResult = DialogResult.OK
                                   End Sub)
        Dim f As Startup = Open()
        Assert.True(told)
        Assert.True(f.Visible)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Preferences_sets_the_password_that_the_next_start_asks_for()
        Dim f As Startup = Start()
        ' The handler first arms the answer to "Change Password". It then presses OK with a
        ' mismatched confirmation, and presses it again once both fields read "secret".
        Answer("Preferences", Sub(d)
                                  Dim p As Preferences = d
                                  Answer("Change Password", DialogResult.OK)
                                  p.NewPassword.Text = "secret"
                                  p.ConfirmPassword.Text = "other"
                                  p.OK_Button.PerformClick()
                                  p.ConfirmPassword.Text = "secret"
                                  p.OK_Button.PerformClick()
                              End Sub)
        f.PreToolStripMenuItem.PerformClick()
        ' Finish disposes the window, so the next Open builds a new Startup, which asks for the
        ' stored password.
        Finish(f)
        Dim refused As Boolean
        Answer("Password", Sub(d)
                               Dim p As Password = d
                               Answer("Wrong Password", DialogResult.OK)
                               p.PasswordText.Text = "wrong"
                               p.OK_Button.PerformClick()
                               ' After the wrong password, the dialog must stay open and
                               ' Startup.ok must stay False.
                               refused = p.Visible And Not Startup.ok
                               p.PasswordText.Text = "secret"
                               p.OK_Button.PerformClick()
                           End Sub)
        f = Open()
        Assert.True(refused)
        Assert.True(Startup.ok)
        Assert.True(f.Visible)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Cancel_at_the_password_closes_the_window()
        Store_password("secret")
        Answer("Password", Sub(d) CType(d, Password).Cancel_Button.PerformClick())
        Dim f As Startup = Open()
        ' Pending messages are processed here, so the close caused by Cancel happens before the
        ' assertions run.
        Application.DoEvents()
        Assert.False(Startup.ok)
        Assert.False(f.Visible)
        Finish(f)
    End Sub

    <Fact>
    Public Sub A_category_lists_its_children_and_a_tweak_shows_its_panel()
        ' The stored "58 110 165" should show as Color.FromArgb(58, 110, 165) on the Desktop
        ' Colour panel.
        Key("Control Panel\Colors").SetValue("Background", "58 110 165")
        Dim f As Startup = Start()
        Go(f, "Desktop")
        Assert.True(f.subtask.Visible)
        Assert.Equal("Desktop", f.taskname.Text)
        Assert.Equal(New String() {"Wallpaper", "My Documents Folder", "Desktop Colour", "Menu Delay"}, f.tasks.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        f.tasks.Items(2).Selected = True
        ' OnItemActivate is protected, so reflection raises the activation of item 2, Desktop
        ' Colour.
        GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.tasks, {EventArgs.Empty})
        Assert.Equal("Desktop Colour", f.taskname.Text)
        Assert.Equal("The colour of the desktop behind the wallpaper.", f.info.Text)
        Assert.True(f.Colors.Visible)
        Assert.False(f.subtask.Visible)
        Assert.Equal(Color.FromArgb(58, 110, 165), f.ARGB.BackColor)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Associate_Melravan_Files_registers_the_open_command()
        Dim f As Startup = Start()
        ' The tree is deleted first so only the menu can recreate it. Passing False avoids an
        ' error when the key is absent.
        Registry.ClassesRoot.DeleteSubKeyTree(".melravan", False)
        f.AssociateMelravanFilesToolStripMenuItem.PerformClick()
        Assert.Equal(Chr(34) & Application.ExecutablePath & Chr(34) & " open,%1", Registry.ClassesRoot.OpenSubKey(".melravan\shell\open\command").GetValue(""))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Search_finds_a_node_and_shows_the_chosen_one()
        Dim f As Startup = Start()
        ' The query "colour" should match only Desktop Colour.
        f.SearchToolStripMenuItem.PerformClick()
        Dim s As Search = Win_manager.My.MyProject.Forms.Search
        s.SearchText.Text = "colour"
        s.Find_Button.PerformClick()
        Assert.Equal({"Desktop Colour"}, s.Results.Items.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' Selecting a result alone must move the main window to that node.
        s.Results.SelectedIndex = 0
        Assert.Equal("Desktop Colour", f.taskname.Text)
        Assert.True(f.Colors.Visible)
        s.Close()
        Finish(f)
    End Sub

    <Fact>
    Public Sub On_top_keeps_the_window_above_others()
        Dim f As Startup = Start()
        f.OntopToolStripMenuItem.PerformClick()
        Assert.True(f.TopMost)
        f.OntopToolStripMenuItem.PerformClick()
        Assert.False(f.TopMost)
        Finish(f)
    End Sub

    <Fact>
    Public Sub About_shows_the_name_and_version()
        Dim f As Startup = Start()
        Dim shown As String = ""
        ' Answer also matches a form's Name, and the dialog's title differs from "AboutBox1".
        Answer("AboutBox1", Sub(d)
                                        shown = d.Text & ", " & CType(d, AboutBox1).LabelVersion.Text
                                        d.Close()
                                    End Sub)
        f.AboutToolStripMenuItem1.PerformClick()
        Assert.Equal("About Win manager, Version 1.0.0.0", shown)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Unregistered_export_and_load_settings_open_no_file()
        Dim f As Startup = Start()
        Go(f, "HideRun")
        Dim asked As Boolean
        ' Both timers are disposed afterwards, since neither dialog should appear, and a live
        ' timer would answer a dialog in a later test.
        Dim timers() As Timer = {Answer("Save As", Sub(d) asked = True), Answer("Open", Sub(d) asked = True)}
        f.ExportWinmanagerFileToolStripMenuItem.PerformClick()
        f.LoadSettinsToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Array.ForEach(timers, Sub(t) t.Dispose())
        Assert.False(Startup.registred)
        Assert.False(asked)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Cancel_keeps_the_window_and_closing_works_from_any_node()
        Dim f As Startup = Start()
        Go(f, "MenuDelay")
        ' Cancel at the restart question keeps the window open and leaves its opacity at 1.0.
        Answer("Restart Explorer", DialogResult.Cancel)
        f.ExitToolStripMenuItem.PerformClick()
        Assert.True(f.Visible)
        Assert.Equal(1.0, f.Opacity)
        f.Txtbox.Text = "300"
        f.Txtapply.PerformClick()
        ' MenuShowDelay is stored as the string "300", not as a number.
        Assert.Equal("300", Key("Control Panel\Desktop").GetValue("MenuShowDelay"))
        Go(f, "MyComputer")
        Answer("Restart Explorer", DialogResult.No)
        f.ExitToolStripMenuItem1.PerformClick()
        ' Answering No closes the window, so Finish is not needed here.
        Assert.True(f.IsDisposed)
    End Sub
End Class
