Imports System.Management
Imports Microsoft.Win32
Partial Public Class Startup
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Becomes True only when the stored serial matches the value built from the processor id. It
    ''' stays False if any step of that check throws.
    ''' </summary>
    Public Shared registred As Boolean = False
    ''' <summary>
    ''' Set True when the stored user name matches the current user; otherwise the Password dialog
    ''' must set it. Startup_Load closes the form if it is still False after that dialog.
    ''' </summary>
    Public Shared ok As Boolean = False
    Private Sub Startup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        img.Image = Tree_image.Images(0)
        ' Every panel fills the same area, so at any time the visible one is chosen by displayinfo
        ' or tag_parser setting Visible.
        subtask.Dock = DockStyle.Fill
        One_Check.Dock = DockStyle.Fill
        List_view.Dock = DockStyle.Fill
        Run_control.Dock = DockStyle.Fill
        Browes_GB.Dock = DockStyle.Fill
        Colors.Dock = DockStyle.Fill
        Txtedit.Dock = DockStyle.Fill
        App_Ristriction.Dock = DockStyle.Fill
        ' With an empty command line the last visited tree position is restored. Otherwise the
        ' second comma-separated field goes to load_melravan, and the sub returns before the
        ' registration and password checks.
        If Command = "" Then
            reg = reg_parser("HKEY_CURRENT_USER", "Software")
            ' CreateSubKey opens or creates the key, so on a first run GetValue("Path") gets
            ' Nothing instead of failing on a missing key.
            reg = reg.CreateSubKey("Win manager\Lastvisit")
            TreeView1.SelectedNode = TreeView1.Nodes(0)
            Try
                ' A missing Path, or one naming a node that no longer exists, throws; the tree
                ' then falls back to a collapsed root.
                expand_tree(reg.GetValue("Path"))
            Catch
                TreeView1.Nodes(0).Collapse(True)
            End Try
            Associate_my_files()
        Else
            Try
                ' For "x,file" this loads "file". A command line with no comma throws on index 1
                ' and jumps on to run the registration and password checks as for a plain start.
                load_melravan(Command.Split(",")(1), True)
            Catch
                GoTo jump
            End Try
            Exit Sub
        End If
jump:
        Dim i As Integer
        Dim svld As String
        Try
            svld = "REPLACEWITHSERIALSALT"
            Dim a(15) As Byte
            Dim c(15) As Char 'registered serial
            'for registration key
            reg = Registry.LocalMachine.CreateSubKey("SOFTWARE\Win manager\Registration")
            ' If Serial is absent, a is Nothing and the Xor loop throws, which leaves registred
            ' False.
            a = reg.GetValue("Serial")
            Dim mos As New Management.ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            Dim b(15) As Char 'processor serial
            ' With more than one processor, the last id read is the one used.
            For Each Proc As Management.ManagementObject In mos.Get()
                b = Proc("ProcessorId").ToString.ToCharArray
            Next
            For i = 0 To 15
                ' Each of the first 16 id characters goes through Registration.GDEC to pick an
                ' index into svld. An id shorter than 16 characters throws and leaves registred
                ' False.
                b(i) = svld(CInt(Registration.GDEC(b(i))))
            Next
            For i = 0 To 15
                ' Each stored byte is XORed with 170. The user name below is kept with the same
                ' per-byte XOR, and applying it twice gives back the original.
                c(i) = Chr(a(i) Xor 170)
            Next
            ' CStr of a Char array builds a string, so this compares the two 16-character strings.
            If CStr(c) = CStr(b) Then
                registred = True
            End If
        Catch
        End Try

        'restoring password
        Try
            reg = Registry.CurrentUser.OpenSubKey("software", True)
            reg = reg.CreateSubKey("Win manager\User")
            ' When Info is missing, p is Nothing and p.Length throws, landing in the Catch that
            ' writes Info for the first time.
            Dim p() As Byte = reg.GetValue("Info")
            Dim b1(p.Length - 1) As Char
            For j As Integer = 0 To p.Length - 1
                b1(j) = Chr(p(j) Xor 170)
            Next
            ' A stored name that differs from the current user asks for the password; a match sets
            ' ok and skips the dialog.
            If CStr(b1) <> My.User.Name Then
                Password.ShowDialog()
                If ok = False Then
                    Me.Close()
                End If
            Else
                ok = True
            End If

        Catch
            ' On a first run the encoded user name is stored, so the next start matches it and
            ' sets ok without asking. For the name "ab", 97 Xor 170 = 203 and 98 Xor 170 = 200 are
            ' written.
            MsgBox("Setting Your Password As Bydeafult Null" & vbCrLf & "You Can Change Your Password In Preference Option ", MsgBoxStyle.Information, "Setting Password")
            Dim b() As Char = My.User.Name.ToCharArray
            Dim c(b.Length - 1) As Byte
            For k As Integer = 0 To b.Length - 1
                c(k) = Asc(b(k)) Xor 170
            Next
            reg.SetValue("Info", c, RegistryValueKind.Binary)
        End Try
    End Sub
    ''' <summary>
    ''' str holds backslash-separated child indices. The first element is skipped as the root, each
    ''' middle index is expanded and selected in turn, and the last is selected only. For "0\2\1"
    ''' root child 2 is expanded, then its child 1 selected; for "0\3" the loop does not run, i ends
    ''' at 1, and root child 3 is selected.
    ''' </summary>
    Public Sub expand_tree(ByVal str As String)
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        Dim a() As String = str.Split("\")
        Dim i As Integer
        For i = 1 To a.Length - 2
            TreeView1.SelectedNode.Nodes(CInt(a(i))).Expand()
            TreeView1.SelectedNode = TreeView1.SelectedNode.Nodes(CInt(a(i)))
        Next
        TreeView1.SelectedNode = TreeView1.SelectedNode.Nodes(CInt(a(i)))
    End Sub
    ''' <summary>
    ''' A node with children shows the subtask list of its children with their icons; a leaf passes
    ''' its Tag to tag_parser to pick a panel. selected_node is recorded for tasks_ItemActivate, and
    ''' Img_big is indexed by the tree's ImageIndex, so both image lists need matching order.
    ''' </summary>
    Private Sub displayinfo(ByVal node As TreeNode)
        tasks.Items.Clear()
        taskname.Text = node.Text
        info.Text = node.ToolTipText
        selected_node = node
        img.Image = Img_big.Images(node.ImageIndex)
        If node.Nodes.Count > 0 Then
            One_Check.Visible = False
            List_view.Visible = False
            Run_control.Visible = False
            App_Ristriction.Visible = False
            Browes_GB.Visible = False
            Colors.Visible = False
            Txtedit.Visible = False
            subtask.Visible = True
            Dim i As Integer
            For i = 0 To node.Nodes.Count - 1
                tasks.Items.Add(node.Nodes(i).Text)
                ' List item i is child node i, which tasks_ItemActivate relies on to map an
                ' activated item back to its node.
                tasks.Items(i).ImageIndex = node.Nodes(i).ImageIndex
            Next
        Else
            subtask.Visible = False
            tag_parser(TreeView1.SelectedNode.Tag)
        End If

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        displayinfo(e.Node)
    End Sub

    Private Sub tasks_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tasks.ItemActivate
        TreeView1.SelectedNode.Expand()
        ' The activated item's index picks the child node. Selecting it raises AfterSelect, which
        ' calls displayinfo again.
        selected_node = selected_node.Nodes(tasks.SelectedItems(0).Index)
        TreeView1.SelectedNode = selected_node
    End Sub
    Private Sub tag_parser(ByVal tag As String)
        ' The tag is "$"-separated: field 0 names the panel, and the remaining fields stay in cmd
        ' for that panel's VisibleChanged handler. An unknown name shows no panel.
        cmd = tag.Split("$")
        Select Case cmd(0)
            ' In each case except List_view the chosen panel is hidden before being shown. Moving
            ' between two leaves that share a panel still turns Visible from False to True and
            ' fires its VisibleChanged handler.
            Case "One_Check"
                subtask.Visible = False
                One_Check.Visible = False
                List_view.Visible = False
                Browes_GB.Visible = False
                Run_control.Visible = False
                App_Ristriction.Visible = False
                Txtedit.Visible = False
                Colors.Visible = False
                One_Check.Visible = True
            Case "List_view"
                subtask.Visible = False
                One_Check.Visible = False
                Browes_GB.Visible = False
                Run_control.Visible = False
                App_Ristriction.Visible = False
                Colors.Visible = False
                Txtedit.Visible = False
                List_view.Visible = True
            Case "Run_control"
                subtask.Visible = False
                One_Check.Visible = False
                List_view.Visible = False
                Run_control.Visible = False
                App_Ristriction.Visible = False
                Browes_GB.Visible = False
                Colors.Visible = False
                Txtedit.Visible = False
                Run_control.Visible = True
            Case "Browes_GB"
                subtask.Visible = False
                One_Check.Visible = False
                List_view.Visible = False
                Run_control.Visible = False
                App_Ristriction.Visible = False
                Browes_GB.Visible = False
                Colors.Visible = False
                Txtedit.Visible = False
                Browes_GB.Visible = True
            Case "Colour"
                subtask.Visible = False
                One_Check.Visible = False
                List_view.Visible = False
                App_Ristriction.Visible = False
                Run_control.Visible = False
                Colors.Visible = False
                Browes_GB.Visible = False
                Txtedit.Visible = False
                Colors.Visible = True
            Case "Txtedit"
                subtask.Visible = False
                One_Check.Visible = False
                App_Ristriction.Visible = False
                List_view.Visible = False
                Run_control.Visible = False
                Colors.Visible = False
                Browes_GB.Visible = False
                Colors.Visible = False
                Txtedit.Visible = False
                Txtedit.Visible = True
            Case "App_Ristriction"
                subtask.Visible = False
                App_Ristriction.Visible = False
                One_Check.Visible = False
                List_view.Visible = False
                Browes_GB.Visible = False
                Run_control.Visible = False
                Txtedit.Visible = False
                Colors.Visible = False
                App_Ristriction.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' VisibleChanged fires on hide as well as show, so it only loads when shown and cmd belongs to
    ''' this panel. Fields used: 1 caption before a comma, 2 hive, 3 base path, 4 subkey, 5 value
    ''' name, 6 "Str" or "Int", 7 the value that means checked.
    ''' </summary>
    Private Sub One_Check_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles One_Check.VisibleChanged

        If One_Check.Visible = True Then
            If cmd(0) = "One_Check" Then
                Try
                    One_chkbx.Text = cmd(1).Split(",")(0)
                    reg = reg_parser(cmd(2), cmd(3))
                    Try
                        ' OpenSubKey returns Nothing for a missing subkey; the GetValue that
                        ' follows then throws and the inner Catch clears the box.
                        reg = reg.OpenSubKey(cmd(4).Split(",")(0))
                        If (cmd(6) = "Str") Then
                            Dim a As String = reg.GetValue(cmd(5))
                            If (a = cmd(7)) Then
                                One_chkbx.Checked = True
                            Else
                                One_chkbx.Checked = False
                            End If
                        ElseIf cmd(6) = "Int" Then
                            ' A missing value comes back as Nothing and converts to 0, so an
                            ' expected "0" reads as checked when the value is absent.
                            Dim a As Integer = reg.GetValue(cmd(5))
                            If a = CInt(cmd(7)) Then
                                One_chkbx.Checked = True
                            Else
                                One_chkbx.Checked = False
                            End If
                        End If
                    Catch
                        One_chkbx.Checked = False
                    End Try
                Catch
                End Try
                ' Runs after Checked is set, and also after a failed load, so the panel opens with
                ' Apply disabled.
                One_chk_apply.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a hive name to its root and opens or creates regpath with read-write access, so even
    ''' reading creates the keys. An unrecognised hive name returns Nothing, and the caller's next
    ''' member call on it throws.
    ''' </summary>
    Private Function reg_parser(ByVal regstr As String, ByVal regpath As String) As RegistryKey
        Select Case regstr
            Case "HKEY_CLASSES_ROOT"
                Return Registry.ClassesRoot.CreateSubKey(regpath, RegistryKeyPermissionCheck.ReadWriteSubTree)
            Case "HKEY_LOCAL_MACHINE"
                Return Registry.LocalMachine.CreateSubKey(regpath, RegistryKeyPermissionCheck.ReadWriteSubTree)
            Case "HKEY_CURRENT_CONFIG"
                Return Registry.CurrentConfig.CreateSubKey(regpath, RegistryKeyPermissionCheck.ReadWriteSubTree)
            Case "HKEY_CURRENT_USER"
                Return Registry.CurrentUser.CreateSubKey(regpath, RegistryKeyPermissionCheck.ReadWriteSubTree)
            Case "HKEY_USERS"
                Return Registry.Users.CreateSubKey(regpath, RegistryKeyPermissionCheck.ReadWriteSubTree)

        End Select
        Return Nothing
    End Function

End Class
