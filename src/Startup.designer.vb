Partial Class Startup
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents Menu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Tree_image As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents img As System.Windows.Forms.PictureBox
    Friend WithEvents taskname As System.Windows.Forms.Label
    Friend WithEvents info As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CD As System.Windows.Forms.ColorDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents subtask As System.Windows.Forms.GroupBox
    Friend WithEvents tasks As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents List_view As System.Windows.Forms.GroupBox
    Friend WithEvents Hdd_Apply As System.Windows.Forms.Button
    Friend WithEvents Icons As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents One_Check As System.Windows.Forms.GroupBox
    Friend WithEvents One_chk_apply As System.Windows.Forms.Button
    Friend WithEvents One_chkbx As System.Windows.Forms.CheckBox
    Friend WithEvents Run_control As System.Windows.Forms.GroupBox
    Friend WithEvents Run_add As System.Windows.Forms.Button
    Friend WithEvents Run_apply As System.Windows.Forms.Button
    Friend WithEvents Runs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Browes_GB As System.Windows.Forms.GroupBox
    Friend WithEvents Default_ As System.Windows.Forms.CheckBox
    Friend WithEvents lable As System.Windows.Forms.Label
    Friend WithEvents Apply_Browes As System.Windows.Forms.Button
    Friend WithEvents Browes_button As System.Windows.Forms.Button
    Friend WithEvents Path As System.Windows.Forms.TextBox
    Friend WithEvents Colors As System.Windows.Forms.GroupBox
    Friend WithEvents Clabel As System.Windows.Forms.Label
    Friend WithEvents Clr_def As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SRGB As System.Windows.Forms.Label
    Friend WithEvents ARGB As System.Windows.Forms.Label
    Friend WithEvents Apply_colour As System.Windows.Forms.Button
    Friend WithEvents Select_colour As System.Windows.Forms.Button
    Friend WithEvents BS As System.Windows.Forms.Label
    Friend WithEvents BA As System.Windows.Forms.Label
    Friend WithEvents GS As System.Windows.Forms.Label
    Friend WithEvents RS As System.Windows.Forms.Label
    Friend WithEvents GA As System.Windows.Forms.Label
    Friend WithEvents RA As System.Windows.Forms.Label
    Friend WithEvents Txtedit As System.Windows.Forms.GroupBox
    Friend WithEvents Txtapply As System.Windows.Forms.Button
    Friend WithEvents txtlabel As System.Windows.Forms.Label
    Friend WithEvents Txtbox As System.Windows.Forms.TextBox
    Friend WithEvents txt_default As System.Windows.Forms.CheckBox
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents App_Ristriction As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Add As System.Windows.Forms.Button
    Friend WithEvents Btn_remove As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hide Run", 3, 3)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Start Menu", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode1})
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Show Hidden Files", 3, 3)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Command Prompt Here", 3, 3)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Drive Icons", 3, 3)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Explorer", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Startup Programs", 3, 3)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Startup", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode7})
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wallpaper", 3, 3)
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("My Documents Folder", 3, 3)
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Desktop Colour", 3, 3)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menu Delay", 3, 3)
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Desktop", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode10, TreeNode11, TreeNode12})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Restrict Programs", 3, 3)
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Security", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode14})
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Computer Tweaks", 1, 1, New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode6, TreeNode8, TreeNode13, TreeNode15})
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("My Computer", 0, 0, New System.Windows.Forms.TreeNode() {TreeNode16})
        Me.Menu = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupRegfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportWinmanagerFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadSettinsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OntopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssociateMelravanFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JumpToRegistryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Tree_image = New System.Windows.Forms.ImageList(Me.components)
        Me.Img_big = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.img = New System.Windows.Forms.PictureBox()
        Me.taskname = New System.Windows.Forms.Label()
        Me.info = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Jump = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.subtask = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tasks = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.One_Check = New System.Windows.Forms.GroupBox()
        Me.One_chkbx = New System.Windows.Forms.CheckBox()
        Me.One_chk_apply = New System.Windows.Forms.Button()
        Me.List_view = New System.Windows.Forms.GroupBox()
        Me.Icons = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.Hdd_Apply = New System.Windows.Forms.Button()
        Me.Run_control = New System.Windows.Forms.GroupBox()
        Me.Runs = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.Run_add = New System.Windows.Forms.Button()
        Me.run_remove = New System.Windows.Forms.Button()
        Me.Run_apply = New System.Windows.Forms.Button()
        Me.Browes_GB = New System.Windows.Forms.GroupBox()
        Me.lable = New System.Windows.Forms.Label()
        Me.Path = New System.Windows.Forms.TextBox()
        Me.Browes_button = New System.Windows.Forms.Button()
        Me.Default_ = New System.Windows.Forms.CheckBox()
        Me.Apply_Browes = New System.Windows.Forms.Button()
        Me.Colors = New System.Windows.Forms.GroupBox()
        Me.Clabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RA = New System.Windows.Forms.Label()
        Me.GA = New System.Windows.Forms.Label()
        Me.BA = New System.Windows.Forms.Label()
        Me.ARGB = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RS = New System.Windows.Forms.Label()
        Me.GS = New System.Windows.Forms.Label()
        Me.BS = New System.Windows.Forms.Label()
        Me.SRGB = New System.Windows.Forms.Label()
        Me.Select_colour = New System.Windows.Forms.Button()
        Me.Clr_def = New System.Windows.Forms.CheckBox()
        Me.Apply_colour = New System.Windows.Forms.Button()
        Me.Txtedit = New System.Windows.Forms.GroupBox()
        Me.txtlabel = New System.Windows.Forms.Label()
        Me.Txtbox = New System.Windows.Forms.TextBox()
        Me.txt_default = New System.Windows.Forms.CheckBox()
        Me.Txtapply = New System.Windows.Forms.Button()
        Me.App_Ristriction = New System.Windows.Forms.GroupBox()
        Me.App_list = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Btn_Add = New System.Windows.Forms.Button()
        Me.Btn_remove = New System.Windows.Forms.Button()
        Me.Btn_Apply = New System.Windows.Forms.Button()
        Me.tray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.traymenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.Ofd = New System.Windows.Forms.OpenFileDialog()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.Fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.CD = New System.Windows.Forms.ColorDialog()
        Me.Menu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.traymenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Menu
        '
        Me.Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.Menu.Name = "Menu"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchToolStripMenuItem, Me.BackupRegfileToolStripMenuItem, Me.ExportWinmanagerFileToolStripMenuItem, Me.LoadSettinsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Text = "File"
        Me.SearchToolStripMenuItem.Text = "Search"
        Me.BackupRegfileToolStripMenuItem.Text = "Backup Regfile"
        Me.ExportWinmanagerFileToolStripMenuItem.Text = "Export Winmanager File"
        Me.LoadSettinsToolStripMenuItem.Text = "Load Settings"
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OntopToolStripMenuItem, Me.AssociateMelravanFilesToolStripMenuItem, Me.PreToolStripMenuItem, Me.JumpToRegistryToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Text = "Options"
        Me.OntopToolStripMenuItem.CheckOnClick = True
        Me.OntopToolStripMenuItem.Text = "On top"
        Me.AssociateMelravanFilesToolStripMenuItem.Text = "Associate Melravan Files"
        Me.PreToolStripMenuItem.Text = "Preferences"
        Me.JumpToRegistryToolStripMenuItem.Text = "Jump To Registry"
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem1})
        Me.AboutToolStripMenuItem.Text = "About"
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView1.ImageList = Me.Tree_image
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "HideRun"
        TreeNode1.Tag = "One_Check$Remove Run from the Start menu$HKEY_CURRENT_USER$Software\Microsoft\Windows\CurrentVersion\Policies$Explorer,$NoRun$Int$1$"
        TreeNode1.ToolTipText = "Removes Run from the Start menu."
        TreeNode2.Name = "StartMenu"
        TreeNode2.ToolTipText = "Start menu tweaks."
        TreeNode3.Name = "ShowHiddenFiles"
        TreeNode3.Tag = "One_Check$Show hidden files and folders$HKEY_CURRENT_USER$Software\Microsoft\Windows\CurrentVersion\Explorer$Advanced,$Hidden$Int$1$2"
        TreeNode3.ToolTipText = "Shows hidden files and folders in Explorer."
        TreeNode4.Name = "CommandPromptHere"
        TreeNode4.Tag = "One_Check$Show Command Prompt Here on folders$HKEY_CLASSES_ROOT$Directory\shell$Command Prompt\command,R$$Str$cmd.exe /k cd %1$"
        TreeNode4.ToolTipText = "Adds Command Prompt Here to the menu of folders."
        TreeNode5.Name = "DriveIcons"
        TreeNode5.Tag = "List_view"
        TreeNode5.ToolTipText = "Gives each fixed drive an icon of its own."
        TreeNode6.Name = "Explorer"
        TreeNode6.ToolTipText = "Explorer tweaks."
        TreeNode7.Name = "StartupPrograms"
        TreeNode7.Tag = "Run_control$HKEY_CURRENT_USER$Software\Microsoft\Windows\CurrentVersion\Run$Backup$Program$Command$Programs|*.exe"
        TreeNode7.ToolTipText = "Programs that start with Windows."
        TreeNode8.Name = "Startup"
        TreeNode8.ToolTipText = "Startup tweaks."
        TreeNode9.Name = "Wallpaper"
        TreeNode9.Tag = "Browes_GB$Wallpaper picture$HKEY_CURRENT_USER$Control Panel\Desktop$Wallpaper$$Bitmap files|*.bmp"
        TreeNode9.ToolTipText = "The picture on the desktop."
        TreeNode10.Name = "MyDocumentsFolder"
        TreeNode10.Tag = "Browes_GB$My Documents folder$HKEY_CURRENT_USER$Software\Microsoft\Windows\CurrentVersion\Explorer\User Shell Folders$Personal$%USERPROFILE%\My Documents$"
        TreeNode10.ToolTipText = "The folder that My Documents opens."
        TreeNode11.Name = "DesktopColour"
        TreeNode11.Tag = "Colour$Desktop background colour$HKEY_CURRENT_USER$Control Panel\Colors$Background$ $58 110 165"
        TreeNode11.ToolTipText = "The colour of the desktop behind the wallpaper."
        TreeNode12.Name = "MenuDelay"
        TreeNode12.Tag = "Txtedit$Menu show delay in milliseconds$HKEY_CURRENT_USER$Control Panel\Desktop$MenuShowDelay$400"
        TreeNode12.ToolTipText = "How long a menu waits before it opens."
        TreeNode13.Name = "Desktop"
        TreeNode13.ToolTipText = "Desktop tweaks."
        TreeNode14.Name = "RestrictPrograms"
        TreeNode14.Tag = "App_Ristriction$HKEY_CURRENT_USER$Software\Microsoft\Windows\CurrentVersion\Policies$Explorer$DisallowRun"
        TreeNode14.ToolTipText = "Programs that the user may not run."
        TreeNode15.Name = "Security"
        TreeNode15.ToolTipText = "Security tweaks."
        TreeNode16.Name = "ComputerTweaks"
        TreeNode16.ToolTipText = "Tweaks of this computer."
        TreeNode17.Name = "MyComputer"
        TreeNode17.ToolTipText = "Win manager tweaks Windows through the registry."
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode17})
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(220, 496)
        '
        'Tree_image and Img_big: blank placeholder images, one for each ImageIndex that the nodes use
        '
        For i As Integer = 0 To 3
            Me.Tree_image.Images.Add(New System.Drawing.Bitmap(16, 16))
            Me.Img_big.Images.Add(New System.Drawing.Bitmap(48, 48))
        Next
        Me.Img_big.ImageSize = New System.Drawing.Size(48, 48)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.img)
        Me.GroupBox1.Controls.Add(Me.taskname)
        Me.GroupBox1.Controls.Add(Me.info)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Jump)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(540, 100)
        Me.img.Location = New System.Drawing.Point(8, 18)
        Me.img.Name = "img"
        Me.img.Size = New System.Drawing.Size(48, 48)
        Me.taskname.AutoSize = True
        Me.taskname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.taskname.Location = New System.Drawing.Point(64, 18)
        Me.taskname.Name = "taskname"
        Me.info.Location = New System.Drawing.Point(64, 42)
        Me.info.Name = "info"
        Me.info.Size = New System.Drawing.Size(320, 50)
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Button1.Location = New System.Drawing.Point(400, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 25)
        Me.Button1.Text = "Backup Regfile"
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Button2.Location = New System.Drawing.Point(400, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 25)
        Me.Button2.Text = "Restart Explorer"
        Me.Jump.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Jump.Location = New System.Drawing.Point(400, 70)
        Me.Jump.Name = "Jump"
        Me.Jump.Size = New System.Drawing.Size(130, 25)
        Me.Jump.Text = "Jump To Registry"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.subtask)
        Me.GroupBox2.Controls.Add(Me.One_Check)
        Me.GroupBox2.Controls.Add(Me.List_view)
        Me.GroupBox2.Controls.Add(Me.Run_control)
        Me.GroupBox2.Controls.Add(Me.Browes_GB)
        Me.GroupBox2.Controls.Add(Me.Colors)
        Me.GroupBox2.Controls.Add(Me.Txtedit)
        Me.GroupBox2.Controls.Add(Me.App_Ristriction)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Name = "GroupBox2"
        '
        'subtask
        '
        Me.subtask.Controls.Add(Me.Label1)
        Me.subtask.Controls.Add(Me.tasks)
        Me.subtask.Name = "subtask"
        Me.subtask.Size = New System.Drawing.Size(520, 370)
        Me.subtask.Text = "Tasks"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Choose a task:"
        Me.tasks.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.tasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.tasks.LargeImageList = Me.Img_big
        Me.tasks.Location = New System.Drawing.Point(8, 38)
        Me.tasks.MultiSelect = False
        Me.tasks.Name = "tasks"
        Me.tasks.Size = New System.Drawing.Size(504, 324)
        '
        'One_Check
        '
        Me.One_Check.Controls.Add(Me.One_chkbx)
        Me.One_Check.Controls.Add(Me.One_chk_apply)
        Me.One_Check.Name = "One_Check"
        Me.One_Check.Size = New System.Drawing.Size(520, 370)
        Me.One_Check.Visible = False
        Me.One_chkbx.AutoSize = True
        Me.One_chkbx.Location = New System.Drawing.Point(16, 30)
        Me.One_chkbx.Name = "One_chkbx"
        Me.One_chk_apply.Location = New System.Drawing.Point(16, 70)
        Me.One_chk_apply.Name = "One_chk_apply"
        Me.One_chk_apply.Text = "Apply"
        '
        'List_view
        '
        Me.List_view.Controls.Add(Me.Icons)
        Me.List_view.Controls.Add(Me.Hdd_Apply)
        Me.List_view.Name = "List_view"
        Me.List_view.Size = New System.Drawing.Size(520, 370)
        Me.List_view.Text = "Drive Icons"
        Me.List_view.Visible = False
        Me.Icons.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Icons.CheckBoxes = True
        Me.Icons.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader6})
        Me.Icons.FullRowSelect = True
        Me.Icons.Location = New System.Drawing.Point(8, 18)
        Me.Icons.Name = "Icons"
        Me.Icons.Size = New System.Drawing.Size(504, 310)
        Me.Icons.View = System.Windows.Forms.View.Details
        Me.ColumnHeader3.Text = "Drive"
        Me.ColumnHeader6.Text = "Icon"
        Me.ColumnHeader6.Width = 380
        Me.Hdd_Apply.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Hdd_Apply.Location = New System.Drawing.Point(8, 336)
        Me.Hdd_Apply.Name = "Hdd_Apply"
        Me.Hdd_Apply.Text = "Apply"
        '
        'Run_control
        '
        Me.Run_control.Controls.Add(Me.Runs)
        Me.Run_control.Controls.Add(Me.Run_add)
        Me.Run_control.Controls.Add(Me.run_remove)
        Me.Run_control.Controls.Add(Me.Run_apply)
        Me.Run_control.Name = "Run_control"
        Me.Run_control.Size = New System.Drawing.Size(520, 370)
        Me.Run_control.Visible = False
        Me.Runs.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Runs.CheckBoxes = True
        Me.Runs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5})
        Me.Runs.FullRowSelect = True
        Me.Runs.Location = New System.Drawing.Point(8, 18)
        Me.Runs.Name = "Runs"
        Me.Runs.Size = New System.Drawing.Size(504, 310)
        Me.Runs.View = System.Windows.Forms.View.Details
        Me.ColumnHeader4.Width = 140
        Me.ColumnHeader5.Width = 340
        Me.Run_add.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Run_add.Location = New System.Drawing.Point(8, 336)
        Me.Run_add.Name = "Run_add"
        Me.Run_add.Text = "Add"
        Me.run_remove.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.run_remove.Location = New System.Drawing.Point(90, 336)
        Me.run_remove.Name = "run_remove"
        Me.run_remove.Text = "Remove"
        Me.Run_apply.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Run_apply.Location = New System.Drawing.Point(172, 336)
        Me.Run_apply.Name = "Run_apply"
        Me.Run_apply.Text = "Apply"
        '
        'Browes_GB
        '
        Me.Browes_GB.Controls.Add(Me.lable)
        Me.Browes_GB.Controls.Add(Me.Path)
        Me.Browes_GB.Controls.Add(Me.Browes_button)
        Me.Browes_GB.Controls.Add(Me.Default_)
        Me.Browes_GB.Controls.Add(Me.Apply_Browes)
        Me.Browes_GB.Name = "Browes_GB"
        Me.Browes_GB.Size = New System.Drawing.Size(520, 370)
        Me.Browes_GB.Visible = False
        Me.lable.AutoSize = True
        Me.lable.Location = New System.Drawing.Point(8, 24)
        Me.lable.Name = "lable"
        Me.Path.Location = New System.Drawing.Point(8, 48)
        Me.Path.Name = "Path"
        Me.Path.Size = New System.Drawing.Size(400, 20)
        Me.Browes_button.Location = New System.Drawing.Point(416, 46)
        Me.Browes_button.Name = "Browes_button"
        Me.Browes_button.Text = "Browse"
        Me.Default_.AutoSize = True
        Me.Default_.Location = New System.Drawing.Point(8, 80)
        Me.Default_.Name = "Default_"
        Me.Default_.Text = "Default"
        Me.Apply_Browes.Location = New System.Drawing.Point(8, 110)
        Me.Apply_Browes.Name = "Apply_Browes"
        Me.Apply_Browes.Text = "Apply"
        '
        'Colors
        '
        Me.Colors.Controls.Add(Me.Clabel)
        Me.Colors.Controls.Add(Me.Label5)
        Me.Colors.Controls.Add(Me.RA)
        Me.Colors.Controls.Add(Me.GA)
        Me.Colors.Controls.Add(Me.BA)
        Me.Colors.Controls.Add(Me.ARGB)
        Me.Colors.Controls.Add(Me.Label6)
        Me.Colors.Controls.Add(Me.RS)
        Me.Colors.Controls.Add(Me.GS)
        Me.Colors.Controls.Add(Me.BS)
        Me.Colors.Controls.Add(Me.SRGB)
        Me.Colors.Controls.Add(Me.Select_colour)
        Me.Colors.Controls.Add(Me.Clr_def)
        Me.Colors.Controls.Add(Me.Apply_colour)
        Me.Colors.Name = "Colors"
        Me.Colors.Size = New System.Drawing.Size(520, 370)
        Me.Colors.Visible = False
        Me.Clabel.AutoSize = True
        Me.Clabel.Location = New System.Drawing.Point(8, 24)
        Me.Clabel.Name = "Clabel"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Stored"
        Me.RA.Location = New System.Drawing.Point(80, 56)
        Me.RA.Name = "RA"
        Me.RA.Size = New System.Drawing.Size(24, 24)
        Me.GA.Location = New System.Drawing.Point(108, 56)
        Me.GA.Name = "GA"
        Me.GA.Size = New System.Drawing.Size(24, 24)
        Me.BA.Location = New System.Drawing.Point(136, 56)
        Me.BA.Name = "BA"
        Me.BA.Size = New System.Drawing.Size(24, 24)
        Me.ARGB.Location = New System.Drawing.Point(164, 56)
        Me.ARGB.Name = "ARGB"
        Me.ARGB.Size = New System.Drawing.Size(48, 24)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Selected"
        Me.RS.Location = New System.Drawing.Point(80, 90)
        Me.RS.Name = "RS"
        Me.RS.Size = New System.Drawing.Size(24, 24)
        Me.GS.Location = New System.Drawing.Point(108, 90)
        Me.GS.Name = "GS"
        Me.GS.Size = New System.Drawing.Size(24, 24)
        Me.BS.Location = New System.Drawing.Point(136, 90)
        Me.BS.Name = "BS"
        Me.BS.Size = New System.Drawing.Size(24, 24)
        Me.SRGB.Location = New System.Drawing.Point(164, 90)
        Me.SRGB.Name = "SRGB"
        Me.SRGB.Size = New System.Drawing.Size(48, 24)
        Me.Select_colour.Location = New System.Drawing.Point(8, 124)
        Me.Select_colour.Name = "Select_colour"
        Me.Select_colour.Text = "Select"
        Me.Clr_def.AutoSize = True
        Me.Clr_def.Location = New System.Drawing.Point(90, 128)
        Me.Clr_def.Name = "Clr_def"
        Me.Clr_def.Text = "Default"
        Me.Apply_colour.Location = New System.Drawing.Point(8, 156)
        Me.Apply_colour.Name = "Apply_colour"
        Me.Apply_colour.Text = "Apply"
        '
        'Txtedit
        '
        Me.Txtedit.Controls.Add(Me.txtlabel)
        Me.Txtedit.Controls.Add(Me.Txtbox)
        Me.Txtedit.Controls.Add(Me.txt_default)
        Me.Txtedit.Controls.Add(Me.Txtapply)
        Me.Txtedit.Name = "Txtedit"
        Me.Txtedit.Size = New System.Drawing.Size(520, 370)
        Me.Txtedit.Visible = False
        Me.txtlabel.AutoSize = True
        Me.txtlabel.Location = New System.Drawing.Point(8, 24)
        Me.txtlabel.Name = "txtlabel"
        Me.Txtbox.Location = New System.Drawing.Point(8, 48)
        Me.Txtbox.Name = "Txtbox"
        Me.Txtbox.Size = New System.Drawing.Size(300, 20)
        Me.txt_default.AutoSize = True
        Me.txt_default.Location = New System.Drawing.Point(8, 80)
        Me.txt_default.Name = "txt_default"
        Me.txt_default.Text = "Default"
        Me.Txtapply.Location = New System.Drawing.Point(8, 110)
        Me.Txtapply.Name = "Txtapply"
        Me.Txtapply.Text = "Apply"
        '
        'App_Ristriction
        '
        Me.App_Ristriction.Controls.Add(Me.App_list)
        Me.App_Ristriction.Controls.Add(Me.Btn_Add)
        Me.App_Ristriction.Controls.Add(Me.Btn_remove)
        Me.App_Ristriction.Controls.Add(Me.Btn_Apply)
        Me.App_Ristriction.Name = "App_Ristriction"
        Me.App_Ristriction.Size = New System.Drawing.Size(520, 370)
        Me.App_Ristriction.Text = "Programs that may not run"
        Me.App_Ristriction.Visible = False
        Me.App_list.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.App_list.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.App_list.FullRowSelect = True
        Me.App_list.Location = New System.Drawing.Point(8, 18)
        Me.App_list.Name = "App_list"
        Me.App_list.Size = New System.Drawing.Size(504, 310)
        Me.App_list.View = System.Windows.Forms.View.Details
        Me.ColumnHeader2.Text = "Program"
        Me.ColumnHeader2.Width = 480
        Me.Btn_Add.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Btn_Add.Location = New System.Drawing.Point(8, 336)
        Me.Btn_Add.Name = "Btn_Add"
        Me.Btn_Add.Text = "Add"
        Me.Btn_remove.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Btn_remove.Location = New System.Drawing.Point(90, 336)
        Me.Btn_remove.Name = "Btn_remove"
        Me.Btn_remove.Text = "Remove"
        Me.Btn_Apply.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Btn_Apply.Location = New System.Drawing.Point(172, 336)
        Me.Btn_Apply.Name = "Btn_Apply"
        Me.Btn_Apply.Text = "Apply"
        '
        'tray
        '
        Me.tray.ContextMenuStrip = Me.traymenu
        Me.tray.Icon = Me.Icon
        Me.tray.Text = "Win manager"
        Me.tray.Visible = True
        Me.traymenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem1})
        Me.traymenu.Name = "traymenu"
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'Startup
        '
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Menu)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.Menu
        Me.Name = "Startup"
        Me.Text = "Win manager"
        Me.Menu.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.traymenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
