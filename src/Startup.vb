' Declares the Startup form, which is built on the DotNetBar Office 2007 form, along with the
' controls it hosts. It also holds three private working fields and handles construction and
' disposal. The constructor calls InitializeComponent before anything else, because the control
' fields stay Nothing until then.
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Startup
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, with no
    ''' AddHandler calls.
    ''' </summary>
    Friend WithEvents Btn_Apply As System.Windows.Forms.Button
    Friend WithEvents App_list As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Jump As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BackupRegfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OntopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JumpToRegistryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents run_remove As System.Windows.Forms.Button
    Friend WithEvents Img_big As System.Windows.Forms.ImageList
    Friend WithEvents ExportWinmanagerFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadSettinsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssociateMelravanFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tray As System.Windows.Forms.NotifyIcon
    Friend WithEvents traymenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager

    ''' <summary>
    ''' These Dim fields are Private and start as Nothing, so code using them must handle the unset
    ''' case; reg holds a Microsoft.Win32 registry key.
    ''' </summary>
    Dim selected_node As TreeNode
    Dim reg As RegistryKey
    Dim cmd() As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The guard skips the container when it is Nothing, and when called with disposing False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed last, after the component container.
        MyBase.Dispose(disposing)
    End Sub
End Class
