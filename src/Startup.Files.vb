' Saves and restores the values shown in the form's active settings panel. Button1_Click writes
' them as a text .reg file. The export handler writes a byte-masked file whose header holds the
' selected tree node's index path below "My Computer", followed by the panel's values.
' load_melravan unmasks that file and reselects the node through expand_tree. It then fills
' whichever panel is visible, calls that panel's apply handler and restarts Explorer. Both writers
' pick their format from cmd(0), while the loader picks by panel visibility, so the two must
' describe the same panel.
Imports System
Imports System.Management
Imports Microsoft.Win32
Imports System.Drawing
Imports DevComponents.DotNetBar
Partial Public Class Startup
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "user save and load"
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The .reg export runs only when neither subtask nor List_view is visible; otherwise the
        ' message below is shown and nothing is written.
        If subtask.Visible = False And List_view.Visible = False Then
            SFD.Filter = "Registry File|*.reg"
            SFD.FileName = TreeView1.SelectedNode.Text
            If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim file As System.IO.FileStream
                file = SFD.OpenFile
                ' Every .reg file starts with this header line followed by a blank line.
                Dim str = "Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf
                Dim quote As Char = ControlChars.Quote
                ' cmd is split per panel type: cmd(0) names the type, and the positions used for
                ' the key path, value name and data differ per case below.
                Select Case cmd(0)
                    Case "One_Check"
                        str += "[" & cmd(2) & "\" & cmd(3)
                        ' Only the part of cmd(4) before the first comma becomes a subkey, and
                        ' only when it is non-empty; cmd(4) = "Sub,x" adds "\Sub" to the key.
                        If cmd(4).Split(",")(0) <> "" Then
                            str += "\" & cmd(4).Split(",")(0)
                        End If
                        str += "]" & vbCrLf & quote & cmd(5) & quote & " ="
                        ' cmd(6) = "Str" writes a quoted string value; any other value writes
                        ' cmd(7) as a Dword.
                        If cmd(6) = "Str" Then
                            str += quote & cmd(7) & quote
                        Else
                            str += "Dword:" & cmd(7)
                        End If
                    Case "Run_control"
                        str += "[" & cmd(1) & "\" & cmd(2) & "]"
                        ' Only checked rows are exported, with the value name taken from the item
                        ' text and the data from column 1, both escaped through reg_string.
                        For Each i As ListViewItem In Runs.Items
                            If i.Checked = True Then
                                str += vbCrLf & quote & reg_string(i.Text) & quote & " = " & quote & reg_string(i.SubItems(1).Text) & quote
                            End If
                        Next
                    Case "Browes_GB"
                        str += "[" & cmd(2) & "\" & cmd(3) & "]" & vbCrLf & quote & cmd(4) & quote & " =" & quote & reg_string(Path.Text) & quote
                    Case "Colour"
                        str += "[" & cmd(2) & "\" & cmd(3) & "]" & vbCrLf & quote & cmd(4) & quote & " =" & quote & cmd(6) & quote
                    Case "Txtedit"
                        str += "[" & cmd(2) & "\" & cmd(3) & "]" & vbCrLf & quote & cmd(4) & quote & " =" & quote & reg_string(Txtbox.Text) & quote
                    Case "App_Ristriction"
                        ' Two keys are written: the parent key gets a Dword of 1 named cmd(4), and
                        ' a subkey named cmd(4) lists the entries.
                        str += "[" & cmd(1) & "\" & cmd(2) & "\" & cmd(3) & "]" & vbCrLf & quote & cmd(4) & quote & " =Dword:1" & vbCrLf & vbCrLf

                        str += "[" & cmd(1) & "\" & cmd(2) & "\" & cmd(3) & "\" & cmd(4) & "]"
                        For Each i As ListViewItem In App_list.Items
                            str += vbCrLf & quote & reg_string(i.Text) & quote & " = " & quote
                            ' The value name is the whole escaped entry and the data is its last
                            ' "\" segment, so "C:\Tools\a.exe" gets the data "a.exe".
                            Dim data() As String = i.Text.Split("\")
                            str += data(data.Length - 1) & quote
                        Next
                End Select
                ' Each character is written as the single byte Asc returns for it in the current
                ' ANSI code page, so the file is single-byte text.
                For Each character As Char In str
                    file.WriteByte(Asc(character))
                Next
                file.Close()
            End If
        Else
            MsgBox("This Option Does Not Support Recursion." & vbCrLf & "Unable To Save Registry", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Registry Tree")
        End If
    End Sub
    ''' <summary>
    ''' Text as a .reg file quotes it: "\" and a quote are escaped with a backslash.
    ''' </summary>
    Private Function reg_string(ByVal text As String) As String
        ' Backslashes are doubled before quotes are escaped; the other order would double the
        ' backslash added in front of each quote. a"b\c becomes a\"b\\c.
        Return text.Replace("\", "\\").Replace(ControlChars.Quote, "\" & ControlChars.Quote)
    End Function
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Search.Show()
    End Sub
    Private Sub BackupRegfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupRegfileToolStripMenuItem.Click
        ' The menu item reuses the button handler, including its visibility check and save dialog.
        Button1_Click(sender, e)
    End Sub
    Private Sub JumpToRegistryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JumpToRegistryToolStripMenuItem.Click
        Jump_Click(sender, e)
    End Sub
    Private Sub Startup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Space toggles the single checkbox; Enter applies it.
        Select Case Asc(e.KeyChar)
            Case Keys.Space
                If One_Check.Visible = True Then
                    ' When the checkbox itself has focus, the form leaves Space to the checkbox so
                    ' the state is not toggled twice.
                    If One_chkbx.Focused = False Then
                        If One_chkbx.Checked = False Then
                            One_chkbx.Checked = True
                        Else
                            One_chkbx.Checked = False
                        End If
                    End If
                End If
            Case Keys.Enter
                If One_Check.Visible = True Then
                    One_chk_apply_Click(sender, e)
                End If
        End Select
    End Sub
    Private Sub ExportWinmanagerFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportWinmanagerFileToolStripMenuItem.Click
        ' Associate_my_files runs first, and the export continues only if registred is True
        ' afterwards.
        Associate_my_files()
        If registred = True Then
            If subtask.Visible = False Then
                ' Day, month and year are joined with spaces and no zero padding, so the fifth of
                ' March gives day 5 and month 3.
                Dim date_suffix As String = " (" & Date.Today.Day & " " & Date.Today.Month & " " & Date.Today.Year & ")"
                SFD.Filter = "Win Manager File|*.melravan"
                SFD.FileName = TreeView1.SelectedNode.Text & date_suffix
                If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim file As System.IO.FileStream
                    file = SFD.OpenFile
                    selected_node = TreeView1.SelectedNode
                    Dim str As String
                    ' Walks up from the selected node and prepends each zero-based Index until the
                    ' "My Computer" node. The third child of that node's first child yields
                    ' "\0\2", which expand_tree later uses to find the node again.
                    Do Until selected_node.Text = "My Computer"
                        str = "\" & selected_node.Index & str
                        selected_node = selected_node.Parent
                    Loop
                    ' Chr(1) ends the header: the loader checks the part before the first "\"
                    ' against "Melravan" and passes everything before Chr(1) to expand_tree.
                    str = "Melravan" & str & Chr(1)

                    Select Case cmd(0)
                        Case "One_Check"
                            ' The Boolean is written as the text "True" or "False", which
                            ' load_melravan converts back when it assigns Checked.
                            str &= One_chkbx.Checked

                        Case "Run_control"
                            For Each i As ListViewItem In Runs.Items
                                ' Each row stores its checked flag, text and column-1 text
                                ' separated by Chr(2), and ends with Chr(3); the loader splits on
                                ' the same markers.
                                str += i.Checked & Chr(2) & i.Text & Chr(2) & i.SubItems(1).Text & Chr(3)
                            Next
                        Case "List_view"
                            For Each i As ListViewItem In Icons.Items
                                str += i.Checked & Chr(2) & i.Text & Chr(2) & i.SubItems(1).Text & Chr(3)
                            Next
                        Case "Browes_GB"
                            str += Path.Text
                        Case "Colour"
                            ' R, G and B are joined with cmd(5), and the loader splits on cmd(5),
                            ' so that separator must be the same when loading.
                            str += SRGB.BackColor.R & cmd(5) & SRGB.BackColor.G & cmd(5) & SRGB.BackColor.B
                        Case "Txtedit"
                            str += Txtbox.Text
                        Case "App_Ristriction"
                            For Each i As ListViewItem In App_list.Items
                                ' Each entry ends with Chr(3), so the last element after splitting
                                ' is empty and the loader skips it.
                                str += i.Text & Chr(3)
                            Next
                    End Select
                    For Each character As Char In str
                        ' Each character is XORed with 170 and load_melravan XORs every byte with
                        ' 170 again, which restores it; one byte per character, so only codes up
                        ' to 255 round-trip.
                        file.WriteByte(Asc(character) Xor 170)
                    Next
                    file.Close()
                End If
            Else
                MsgBox("This Option Does Not Support Recursion." & vbCrLf & "Unable To Open Registry", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Registry Tree")
            End If
        End If
    End Sub
    Private Sub LoadSettinsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSettinsToolStripMenuItem.Click
        If registred = True Then
            Ofd.Filter = "Win Manager File|*.melravan"
            Ofd.FileName = ""
            If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' close_after is False here, so the form stays open after loading.
                load_melravan(Ofd.FileName, False)

            End If
        End If
    End Sub
    Private Sub load_melravan(ByVal filename As String, ByVal close_after As Boolean)
        Dim file As New System.IO.FileStream(filename, IO.FileMode.Open)
        ' The whole file is read into one buffer sized from its length before anything is decoded.
        Dim byt(file.Length - 1) As Byte
        file.Read(byt, 0, file.Length)
        file.Close()
        Dim txt As String
        For Each ec As Byte In byt
            ' Each byte is unmasked and turned back into one character, which mirrors the
            ' one-byte-per-character export.
            txt = txt & Chr(ec Xor 170)
        Next
        ' A file whose header does not start with "Melravan" is rejected before any setting
        ' changes.
        If txt.Split("\")(0) = "Melravan" Then
            ' The header, which is everything before Chr(1), goes to expand_tree. The branch
            ' chosen next depends on which panel is visible after that node is reselected.
            expand_tree(txt.Split(Chr(1))(0))
            If One_Check.Visible = True Then
                Try
                    ' Assigning the stored text to Checked converts "True" or "False" back to a
                    ' Boolean; any other text throws and is reported as a corrupted file.
                    One_chkbx.Checked = txt.Split(Chr(1))(1)
                    One_chk_apply_Click(Me, EventArgs.Empty)

                Catch
                    MsgBox("File Currepted")
                End Try
            ElseIf Run_control.Visible = True Then
                Try
                    ' Splitting on Chr(3) leaves an empty trailing element, which the sp <> ""
                    ' test skips.
                    Dim data() As String = txt.Split(Chr(1))(1).Split(Chr(3))
                    Dim sp As String
                    Dim itm As ListViewItem
                    ' The list is cleared first, so the file's rows replace the current ones
                    ' instead of being appended.
                    Runs.Items.Clear()
                    For Each sp In data
                        If sp <> "" Then
                            itm = New ListViewItem()
                            ' A row without two Chr(2) separators throws at the index below; the
                            ' Catch then reports the file as corrupted, and the rows added so far
                            ' stay in the list.
                            itm.Checked = sp.Split(Chr(2))(0)
                            itm.Text = sp.Split(Chr(2))(1)
                            itm.SubItems.Add(sp.Split(Chr(2))(2))
                            Runs.Items.Add(itm)

                        End If
                    Next
                    Run_apply_Click(Me, EventArgs.Empty)
                Catch
                    MsgBox("File Currepted")
                End Try
            ElseIf Browes_GB.Visible = True Then
                Try
                    Path.Text = txt.Split(Chr(1))(1)
                    Apply_Browes_Click(Me, EventArgs.Empty)
                Catch
                    MsgBox("File Currepted")
                End Try
            ElseIf Colors.Visible = True Then
                Try
                    ' Each channel is parsed into its own swatch. A value outside 0 to 255 makes
                    ' FromArgb throw, which is also reported as a corrupted file.
                    RS.BackColor = Color.FromArgb(CInt(txt.Split(Chr(1))(1).Split(cmd(5))(0)), 0, 0)
                    GS.BackColor = Color.FromArgb(0, CInt(txt.Split(Chr(1))(1).Split(cmd(5))(1)), 0)
                    BS.BackColor = Color.FromArgb(0, 0, CInt(txt.Split(Chr(1))(1).Split(cmd(5))(2)))
                    ' The combined swatch is rebuilt from the three single-channel swatches before
                    ' the colour is applied.
                    SRGB.BackColor = Color.FromArgb(RS.BackColor.R, GS.BackColor.G, BS.BackColor.B)
                    Clr_def.Checked = False
                    Apply_colour_Click(Me, EventArgs.Empty)
                Catch
                    MsgBox("File Currepted")
                End Try
            ElseIf Txtedit.Visible = True Then
                Try
                    Txtbox.Text = txt.Split(Chr(1))(1)
                    Txtapply_Click(Me, EventArgs.Empty)
                Catch
                    MsgBox("File Currepted")
                End Try
            ElseIf App_Ristriction.Visible = True Then
                Try
                    Dim data() As String = txt.Split(Chr(1))(1).Split(Chr(3))
                    Dim sp As String
                    ' Entries are plain text with no flags, so each non-empty piece becomes one
                    ' item.
                    App_list.Items.Clear()
                    For Each sp In data
                        If sp <> "" Then
                            App_list.Items.Add(sp)
                        End If
                    Next
                    Btn_Apply_Click(Me, EventArgs.Empty)
                Catch
                    MsgBox("File Currepted")
                End Try
            ElseIf List_view.Visible = True Then
                Try
                    Dim data() As String = txt.Split(Chr(1))(1).Split(Chr(3))
                    Dim sp As String
                    Dim itm As ListViewItem
                    Icons.Items.Clear()
                    For Each sp In data
                        If sp <> "" Then
                            itm = New ListViewItem()

                            itm.Checked = sp.Split(Chr(2))(0)
                            itm.Text = sp.Split(Chr(2))(1)
                            itm.SubItems.Add(sp.Split(Chr(2))(2))
                            Icons.Items.Add(itm)
                        End If

                    Next
                    ' The icon rows are only applied here; the .reg export has no List_view case,
                    ' so these settings are kept only in this file format.
                    Hdd_Apply_Click(Me, EventArgs.Empty)
                Catch ex As Exception
                    MsgBox("File Currepted")
                End Try
            End If
            ' close_after closes the form once the settings are applied; restart_explorer runs
            ' afterwards either way, even when parsing failed.
            If close_after = True Then
                Me.Close()
            End If
            restart_explorer()
        Else
            MsgBox("Invalid File" & vbCrLf & "Signeture Not Found")
        End If
        file.Close()
    End Sub
#End Region
End Class
