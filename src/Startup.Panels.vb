' Event handlers for the Startup form's editing panels, each of which reads and writes registry
' values described by the shared cmd array. The layout of cmd differs by panel, with cmd(0) naming
' the panel. A VisibleChanged handler loads the current value through reg_parser into the
' controls, and an Apply handler writes the edited value back. The shared reg field is reassigned
' by most handlers, so each apply handler reopens its own key rather than relying on an earlier
' one. The file also handles drive icons, startup entries with a backup under "Win
' manager\Run_manager", an application list behind a flag value, the Regedit jump, and the closing
' sequence that saves the last visited node and offers an Explorer restart.
Imports System.IO
Imports Microsoft.Win32
Partial Public Class Startup
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Single Control"
    ''' <summary>
    ''' cmd here holds hive (2), key path (3), "subkey,mode" (4), value name (5), type "Str" or
    ''' "Int" (6), checked value (7) and unchecked value (8). For example, cmd(4) = "Sub,R" makes a
    ''' checked box write cmd(7) under Sub, and an unchecked box delete the Sub tree.
    ''' </summary>
    Private Sub One_chk_apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles One_chk_apply.Click
        reg = reg_parser(cmd(2), cmd(3))
        If One_chkbx.Checked Then
            ' An empty part before the comma writes straight into the cmd(3) key. CreateSubKey
            ' opens the subkey if it already exists.
            If cmd(4).Split(",")(0) <> "" Then reg = reg.CreateSubKey(cmd(4).Split(",")(0), RegistryKeyPermissionCheck.ReadWriteSubTree)
            Select Case cmd(6)
                Case "Str"
                    reg.SetValue(cmd(5), cmd(7), RegistryValueKind.String)
                Case "Int"
                    ' CInt throws on non-numeric text. A type other than "Str" or "Int" writes
                    ' nothing.
                    reg.SetValue(cmd(5), CInt(cmd(7)), RegistryValueKind.DWord)
            End Select
        Else
            ' Reading part (1) needs a comma in cmd(4). Without one, indexing past the single
            ' split element throws.
            If cmd(4).Split(",")(1) = "R" Then
                Try
                    reg = reg_parser(cmd(2), cmd(3))
                    ' Any failure, such as the subkey being absent, is swallowed, so unchecking a
                    ' missing tree does nothing.
                    reg.DeleteSubKeyTree(cmd(4).Split("\")(0))
                Catch
                End Try
            Else
                reg = reg.OpenSubKey(cmd(4).Split(",")(0), True)
                ' An empty unchecked value means the off state is the value's absence, so the
                ' value is deleted instead of written.
                If cmd(8) = "" Then
                    Try
                        reg.DeleteValue(cmd(5))
                    Catch
                    End Try
                Else
                    Select Case cmd(6)
                        Case "Str"
                            reg.SetValue(cmd(5), cmd(8), RegistryValueKind.String)
                        Case "Int"
                            reg.SetValue(cmd(5), CInt(cmd(8)), RegistryValueKind.DWord)
                    End Select
                End If
            End If
        End If
        ' The button stays disabled until the checkbox changes again and One_chkbx_CheckedChanged
        ' re-enables it.
        One_chk_apply.Enabled = False
    End Sub

    Private Sub One_chkbx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles One_chkbx.CheckedChanged
        One_chk_apply.Enabled = True
    End Sub

    Private Sub List_view_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_view.TextChanged
        ' Builds one row per fixed drive. Column 0 holds the drive name and column 1 holds the
        ' icon path or the sentinel.
        Dim driveclass() As DriveInfo = DriveInfo.GetDrives
        For Each drivename As DriveInfo In driveclass
            If drivename.DriveType = DriveType.Fixed Then
                Dim itm As New ListViewItem
                ' Keeps the drive letter only, so "C:\" becomes "C", matching the DriveIcons
                ' subkey name. Under Mono a drive is a mount point such as "/", which its registry
                ' would take as a path out of the registry, so "/" becomes "_".
                itm.Text = drivename.Name.Split(":")(0).Replace("/", "_")
                ' "Not Selected" is the sentinel for no icon chosen. Hdd_Apply_Click and ItemCheck
                ' both compare against this exact text.
                itm.SubItems.Add("Not Selected")
                Icons.Items.Add(itm)
            End If
        Next
    End Sub

    Private Sub Icons_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icons.ItemActivate
        ' Opens the icon chooser for the first selected row, which is the activated one.
        open_icons(Icons.SelectedItems.Item(0).Index)

    End Sub
    ''' <summary>
    ''' Picking a file stores its path and checks the row, while cancelling resets the row to the
    ''' sentinel and unchecks it. The Try/Catch covers a row that has no second column yet, which is
    ''' then added.
    ''' </summary>
    Private Sub open_icons(ByVal index As Integer)
        Ofd.Filter = "Icon files|*.ico"
        If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Icons.Items(index).SubItems(1).Text = Ofd.FileName
            Catch
                Icons.Items(index).SubItems.Add(Ofd.FileName)
            End Try
            Icons.Items(index).Checked = True
        Else
            Try
                Icons.Items(index).SubItems(1).Text = "Not Selected"
            Catch
                Icons.Items(index).SubItems.Add("Not Selected")
            End Try
            ' Clearing Checked fires Icons_ItemCheck, which also writes the sentinel.
            Icons.Items(index).Checked = False
        End If
    End Sub

    ''' <summary>
    ''' A checked row with a real path sets the default value of
    ''' DriveIcons\&lt;letter&gt;\DefaultIcon. For example, row "C" with "D:\i\a.ico" writes that
    ''' path there. Checked rows still holding the sentinel are left untouched, and unchecked rows
    ''' have their drive subtree removed.
    ''' </summary>
    Private Sub Hdd_Apply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Hdd_Apply.Click
        For Each item As ListViewItem In Icons.Items
            If item.Checked Then
                If item.SubItems(1).Text <> "Not Selected" Then
                    ' This write under HKEY_LOCAL_MACHINE is outside any Try, so a refused open or
                    ' create propagates out of the handler.
                    reg = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer", True)
                    reg = reg.CreateSubKey("DriveIcons\" & item.Text & "\DefaultIcon")
                    reg.SetValue("", item.SubItems(1).Text)
                End If
            Else
                Try
                    reg = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer", True)
                    reg = reg.CreateSubKey("DriveIcons")
                    ' Errors are swallowed, so a drive that never had a custom icon is skipped.
                    reg.DeleteSubKeyTree(item.Text)
                Catch
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' ItemCheck fires before Checked changes, so True here means the box is being cleared. The
    ''' path then resets to the sentinel that Hdd_Apply_Click skips.
    ''' </summary>
    Private Sub Icons_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles Icons.ItemCheck
        If Icons.Items(e.Index).Checked Then Icons.Items(e.Index).SubItems(1).Text = "Not Selected"
    End Sub

    ''' <summary>
    ''' cmd here holds hive (1), key path (2), "Backup" flag (3), column headers (4, 5) and an
    ''' open-file filter (6).
    ''' </summary>
    Private Sub Run_control_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Run_control.VisibleChanged
        If Run_control.Visible Then
            Runs.Items.Clear()
            If Run_control.Visible Then
                Runs.Columns(0).Text = cmd(4)
                Runs.Columns(1).Text = cmd(5)
                reg = reg_parser(cmd(1), cmd(2))
                Dim data() As String = reg.GetValueNames
                For Each str As String In data
                    Runs.Items.Add(str)
                    Runs.Items(Runs.Items.Count - 1).SubItems.Add(reg_parser(cmd(1), cmd(2)).GetValue(str))
                    ' Live entries start checked, which marks them as enabled.
                    Runs.Items(Runs.Items.Count - 1).Checked = True
                Next
                ' Backed-up entries are added unchecked, so the list shows disabled items beside
                ' the active ones.
                If cmd(3) = "Backup" Then
                    Dim all_exists As Boolean = False
                    ' The backup lives under <hive>\software\Win manager\Run_manager, in the same
                    ' hive as the run key.
                    reg = reg_parser(cmd(1), "software")
                    reg = reg.CreateSubKey("Win manager\Run_manager")
                    Dim data2() As String = reg.GetValueNames
                    For Each str As String In data2
                        Runs.Items.Add(str)
                        Runs.Items(Runs.Items.Count - 1).SubItems.Add(reg.GetValue(str))
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub run_remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles run_remove.Click
        Try
            Runs.Items.Remove(Runs.SelectedItems.Item(0))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The list is the source of truth. The backup key and every existing run value are cleared
    ''' first, then checked rows are written back as run values and unchecked rows move to the
    ''' backup. Because of this order, a row removed with run_remove disappears from both places.
    ''' </summary>
    Private Sub Run_apply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Run_apply.Click
        reg = reg_parser(cmd(1), cmd(2))
        Dim back As RegistryKey = reg_parser(cmd(1), "software")
        back = back.CreateSubKey("Win manager")
        ' All deletions share one Try, so a failure on one value skips the deletion of the values
        ' after it.
        Try
            back.DeleteSubKey("Run_manager", False)
            Dim names() As String = reg.GetValueNames
            For Each str As String In names
                reg.DeleteValue(str)
            Next
        Catch
        End Try

        ' The backup key is recreated empty even when cmd(3) isn't "Backup".
        back = back.CreateSubKey("Run_manager")
        For Each itm As ListViewItem In Runs.Items
            If itm.Checked Then
                Try
                    reg.SetValue(itm.Text, itm.SubItems(1).Text)
                Catch
                End Try
            Else
                Try
                    ' The backup write comes before the delete because the run value was usually
                    ' already removed above. In that case DeleteValue throws and the exception is
                    ' caught.
                    If cmd(3) = "Backup" Then back.SetValue(itm.Text, itm.SubItems(1).Text)
                    reg.DeleteValue(itm.Text)
                Catch
                End Try
            End If
        Next
    End Sub

    Private Sub Run_add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Run_add.Click
        ' The row's name is the file name after the last "\". For example, "C:\Tools\app.exe"
        ' becomes "app.exe" with the full path in column 1. The row starts checked, so the next
        ' Apply adds it to the run key.
        Ofd.Filter = cmd(6)
        If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim segments() As String = Ofd.FileName.Split("\")
            Runs.Items.Add(segments(segments.Length - 1))
            Runs.Items(Runs.Items.Count - 1).SubItems.Add(Ofd.FileName)
            Runs.Items(Runs.Items.Count - 1).Checked = True
        End If
    End Sub

#End Region

#Region "Drop Down Menu"


    ''' <summary>
    ''' Shows the about dialog modally.
    ''' </summary>
    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        AboutBox1.ShowDialog()
    End Sub
#End Region
#Region "Browes group box visibility changed"

    ''' <summary>
    ''' cmd here holds the panel name (0), label (1), hive (2), key path (3), value name (4),
    ''' default value (5) and a file filter (6), where an empty filter means a folder is chosen.
    ''' </summary>
    Private Sub Browes_GB_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Browes_GB.VisibleChanged
        If Browes_GB.Visible Then
            If cmd(0) = "Browes_GB" Then
                lable.Text = cmd(1)
                reg = reg_parser(cmd(2), cmd(3))
                Path.Text = reg.GetValue(cmd(4))
                ' An empty default has nothing to reset to, so the default checkbox is disabled.
                If cmd(5) = "" Then
                    Default_.Enabled = False
                Else
                    ' The checkbox shows whether the stored path matches the default exactly.
                    If Path.Text = cmd(5) Then
                        Default_.Checked = True
                    Else
                        Default_.Checked = False
                    End If
                    Default_.Enabled = True
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' An empty cmd(6) switches from the file dialog to the folder browser. Any chosen path clears
    ''' the default checkbox.
    ''' </summary>
    Private Sub Browes_button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browes_button.Click
        If cmd(6) <> "" Then
            Ofd.Filter = cmd(6)
            If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Path.Text = Ofd.FileName
                Default_.Checked = False
            End If
        Else
            If Fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Path.Text = Fbd.SelectedPath
                Default_.Checked = False
            End If
        End If
    End Sub
#End Region
#Region "Group Box Browes Events"
    ''' <summary>
    ''' Always writes a String value, either the default cmd(5) or the text in Path.
    ''' </summary>
    Private Sub Apply_Browes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply_Browes.Click
        reg = reg_parser(cmd(2), cmd(3))
        If Default_.Checked Then
            reg.SetValue(cmd(4), cmd(5), RegistryValueKind.String)
        Else
            reg.SetValue(cmd(4), Path.Text, RegistryValueKind.String)
        End If
    End Sub
    Private Sub Default__CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Default_.CheckStateChanged
        ' Checking the box fills Path with the default, while unchecking leaves the text as it is.
        If sender.checked = True Then Path.Text = cmd(5)
    End Sub
#End Region
#Region "Color group box visibility"
    ''' <summary>
    ''' cmd here holds label (1), hive (2), key path (3), value name (4), component separator (5)
    ''' and default string (6). The stored value holds red, green and blue separated by cmd(5), so
    ''' with a space separator "0 128 255" gives R 0, G 128 and B 255.
    ''' </summary>
    Private Sub Colors_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Colors.VisibleChanged
        If Colors.Visible Then
            Clabel.Text = cmd(1)
            ' This local reg hides the shared field, so the shared key is left unchanged.
            Dim reg As RegistryKey = reg_parser(cmd(2), cmd(3))
            Dim str As String = reg.GetValue(cmd(4))
            ' Each component is converted implicitly to an integer and must be 0–255, or FromArgb
            ' throws.
            RA.BackColor = Color.FromArgb(str.Split(cmd(5))(0), 0, 0)
            GA.BackColor = Color.FromArgb(0, str.Split(cmd(5))(1), 0)
            BA.BackColor = Color.FromArgb(0, 0, str.Split(cmd(5))(2))
            ' The "A" swatches show the stored colour and the "S" swatches show the selection, and
            ' both start equal.
            RS.BackColor = RA.BackColor
            GS.BackColor = GA.BackColor
            BS.BackColor = BA.BackColor
            ARGB.BackColor = Color.FromArgb(RA.BackColor.R, GA.BackColor.G, BA.BackColor.B)
            SRGB.BackColor = ARGB.BackColor

            If cmd(6) <> "" Then
                Clr_def.Enabled = True
                ' The string comparison is exact, so a stored value that differs only in spacing
                ' leaves the box unchecked.
                If cmd(6) = str Then
                    Clr_def.Checked = True
                Else
                    Clr_def.Checked = False
                End If
            Else
                Clr_def.Enabled = False
            End If
        End If
    End Sub
#End Region
#Region "Colors group box Events"
    Private Sub Select_colour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_colour.Click
        If CD.ShowDialog = Windows.Forms.DialogResult.OK Then
            SRGB.BackColor = CD.Color
            ' Splits the picked colour into its component swatches. The picked colour no longer
            ' counts as the default.
            RS.BackColor = Color.FromArgb(SRGB.BackColor.R, 0, 0)
            GS.BackColor = Color.FromArgb(0, SRGB.BackColor.G, 0)
            BS.BackColor = Color.FromArgb(0, 0, SRGB.BackColor.B)
            Clr_def.Checked = False
        End If
    End Sub

    Private Sub Apply_colour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply_colour.Click
        reg = reg_parser(cmd(2), cmd(3))
        If Clr_def.Checked Then
            reg.SetValue(cmd(4), cmd(6), RegistryValueKind.String)
        Else
            ' Joins the selected swatch's components with the separator. For example, R 10, G 20
            ' and B 30 with ";" give "10;20;30".
            Dim st As String = SRGB.BackColor.R & cmd(5) & SRGB.BackColor.G & cmd(5) & SRGB.BackColor.B
            reg.SetValue(cmd(4), st, RegistryValueKind.String)
        End If
    End Sub

    Private Sub Clr_def_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Clr_def.CheckedChanged
        If Clr_def.Checked Then
            ' Checking the default loads cmd(6) into the selection swatches. Unchecking leaves
            ' them unchanged.
            RS.BackColor = Color.FromArgb(cmd(6).Split(cmd(5))(0), 0, 0)
            GS.BackColor = Color.FromArgb(0, cmd(6).Split(cmd(5))(1), 0)
            BS.BackColor = Color.FromArgb(0, 0, cmd(6).Split(cmd(5))(2))
            SRGB.BackColor = Color.FromArgb(RS.BackColor.R, GS.BackColor.G, BS.BackColor.B)
        End If
    End Sub
#End Region
#Region "Close Event"
    ''' <summary>
    ''' Walks up from the selected node to "My Computer", saving the node path that expand_tree
    ''' walks at the next start.
    ''' </summary>
    Private Sub Startup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The last visit is stored under HKEY_CURRENT_USER\Software\Win manager\Lastvisit\Path.
        reg = reg_parser("HKEY_CURRENT_USER", "Software")
        reg = reg.CreateSubKey("Win manager\Lastvisit")
        selected_node = TreeView1.SelectedNode
        Dim index As String
        ' Needs a selected node that has an ancestor titled "My Computer". For example, child 1 of
        ' child 2 of "My Computer" gives "\2\1", saved as "Melravan\2\1".
        Do Until selected_node.Text = "My Computer"
            index = "\" & selected_node.Index & index
            selected_node = selected_node.Parent
        Loop
        ' The form fades before the prompt, and cancelling restores Opacity to 1.
        Fading_Effect.fadeout(Me, 5)
        ' The path is saved before the prompt, so it is kept even when closing is cancelled.
        reg.SetValue("Path", "Melravan" & index)
        ' The restart prompt appears only when the shared ok flag is True. Cancel keeps the form
        ' open and shows it again.
        If ok = True Then
            Select Case MsgBox("Do You Want Settings To Take Effect immediatly (Restart Explorer Only) ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Restart Explorer")
                Case MsgBoxResult.Yes
                    restart_explorer()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Opacity = 1
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Kills the first Explorer process, or starts one if none was found. The second check starts
    ''' Explorer when no Explorer process is running afterwards.
    ''' </summary>
    Private Sub restart_explorer()
        Try
            Dim instance As Process = Process.GetProcessesByName("Explorer")(0)
            instance.Kill()
        Catch
            Process.Start("Explorer.exe")
        End Try
        Try
            Dim instance As Process = Process.GetProcessesByName("Explorer")(0)
        Catch
            Process.Start("Explorer.exe")
        End Try
    End Sub
#End Region

#Region "Text Edit Group Box"
    ''' <summary>
    ''' cmd here holds label (1), hive (2), key path (3), value name (4) and default text (5). A
    ''' failed read leaves the box unchanged.
    ''' </summary>
    Private Sub Txtedit_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Txtedit.VisibleChanged
        If Txtedit.Visible Then
            txtlabel.Text = cmd(1)
            reg = reg_parser(cmd(2), cmd(3))
            Try
                Txtbox.Text = reg.GetValue(cmd(4))
            Catch
            End Try
            If cmd(5) <> "" Then
                txt_default.Enabled = True
                ' The box is checked only on an exact match with the default.
                If cmd(5) = Txtbox.Text Then txt_default.Checked = True
            Else
                txt_default.Enabled = False
            End If
        End If
    End Sub

    Private Sub Txtapply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtapply.Click
        reg = reg_parser(cmd(2), cmd(3))
        ' Empty text deletes the value. The False argument makes an absent value no error.
        If Txtbox.Text <> "" Then
            reg.SetValue(cmd(4), Txtbox.Text)
        Else
            reg.DeleteValue(cmd(4), False)
        End If
    End Sub

    Private Sub txt_default_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_default.CheckedChanged
        If txt_default.Checked Then
            Txtbox.Text = cmd(5)
        End If
    End Sub

    Private Sub Txtbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtbox.KeyPress
        ' Any keystroke means the text is no longer the default, so the default box is cleared.
        txt_default.Checked = False
    End Sub

#End Region
#Region "Ontop CheckBox"

    ''' <summary>
    ''' The form's TopMost setting follows the menu item's check state.
    ''' </summary>
    Private Sub OntopToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OntopToolStripMenuItem.CheckedChanged
        If sender.checked = True Then
            TopMost = True
        Else
            TopMost = False
        End If
    End Sub
#End Region
    Private Sub PreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreToolStripMenuItem.Click
        Preferences.ShowDialog()
    End Sub

    ''' <summary>
    ''' cmd here holds hive (1), key path (2), subkey (3) and a name (4) used both as a flag value
    ''' and as a subkey. The list loads only when the flag equals 1. A missing flag value doesn't
    ''' compare equal to 1.
    ''' </summary>
    Private Sub App_Ristriction_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles App_Ristriction.VisibleChanged
        If App_Ristriction.Visible Then
            App_list.Items.Clear()
            reg = reg_parser(cmd(1), cmd(2))
            reg = reg.CreateSubKey(cmd(3))
            If reg.GetValue(cmd(4)) = 1 Then
                reg = reg.CreateSubKey(cmd(4))
                Dim itms() As String = reg.GetValueNames
                For Each itm In itms
                    App_list.Items.Add(itm)
                Next

            End If
        End If
    End Sub

    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        Ofd.Filter = "Application Files|*.exe"
        If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then App_list.Items.Add(Ofd.FileName)
    End Sub

    Private Sub Btn_remove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_remove.Click
        If App_list.SelectedItems.Count > 0 Then
            App_list.Items.Remove(App_list.SelectedItems(0))
        End If
    End Sub

    ''' <summary>
    ''' A non-empty list sets the flag to 1 and rebuilds the cmd(4) subkey from scratch, so removed
    ''' rows are dropped. An empty list removes the flag and the subkey.
    ''' </summary>
    Private Sub Btn_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Apply.Click
        reg = reg_parser(cmd(1), cmd(2))
        reg = reg.CreateSubKey(cmd(3))
        If App_list.Items.Count > 0 Then
            reg.SetValue(cmd(4), 1, RegistryValueKind.DWord)
            Try
                reg.DeleteSubKeyTree(cmd(4))
            Catch
            End Try
            reg = reg.CreateSubKey(cmd(4))
            For Each item As ListViewItem In App_list.Items
                Dim str() As String = item.Text.Split("\")
                ' The value name is the full path and the data is the file name, so
                ' "C:\Apps\x.exe" stores "x.exe".
                reg.SetValue(item.Text, str(str.Length - 1), RegistryValueKind.String)
            Next
        Else
            Try
                reg.DeleteValue(cmd(4))
                reg.DeleteSubKeyTree(cmd(4))
            Catch
            End Try
        End If
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, ExitToolStripMenuItem1.Click
        ' Closing goes through FormClosing, which saves the last visit and may offer the restart.
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Restarts Explorer at once, without the closing prompt.
        restart_explorer()
    End Sub

    ''' <summary>
    ''' LastKey makes Regedit open at the shown tweak's key. End then stops the application at
    ''' once, so FormClosing and its last-visit save do not run.
    ''' </summary>
    Private Sub Jump_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Jump.Click
        reg = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Applets\Regedit", True)
        ' For example, a Run_control panel on HKEY_CURRENT_USER\Software\Run gives "My
        ' Computer\HKEY_CURRENT_USER\Software\Run".
        reg.SetValue("LastKey", "My Computer\" & shown_key(), RegistryValueKind.String)
        Process.Start("Regedit.exe")
        End
    End Sub

    ''' <summary>
    ''' The key that the shown tweak reads and writes, named as Backup Regfile names it. A category
    ''' has none.
    ''' </summary>
    Private Function shown_key() As String
        ' A visible subtask panel means a category is shown, so Regedit opens at "My Computer\".
        If subtask.Visible Then Return ""
        Select Case cmd(0)
            Case "One_Check"
                ' An empty subkey part falls through to the general hive-and-path form below.
                If cmd(4).Split(",")(0) <> "" Then Return cmd(2) & "\" & cmd(3) & "\" & cmd(4).Split(",")(0)
            Case "Run_control"
                Return cmd(1) & "\" & cmd(2)
            Case "App_Ristriction"
                Return cmd(1) & "\" & cmd(2) & "\" & cmd(3) & "\" & cmd(4)
            Case "List_view"
                Return "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\DriveIcons"
        End Select
        ' This fits the panels that keep the hive in cmd(2) and the path in cmd(3), such as the
        ' browse, colour and text panels.
        Return cmd(2) & "\" & cmd(3)
    End Function

    ''' <summary>
    ''' Registers .melravan files to open with this program, which reads "open,<file>" from its
    ''' command line.
    ''' </summary>
    Private Sub Associate_my_files() Handles AssociateMelravanFilesToolStripMenuItem.Click
        ' The executable path is quoted so a path with spaces stays one argument. The shell
        ' replaces %1 with the opened file's path.
        Registry.ClassesRoot.CreateSubKey(".melravan\shell\open\command").SetValue("", ControlChars.Quote & Application.ExecutablePath & ControlChars.Quote & " open,%1")
    End Sub
End Class
