<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Search
    Inherits System.Windows.Forms.Form

    Friend WithEvents SearchText As System.Windows.Forms.TextBox
    Friend WithEvents Find_Button As System.Windows.Forms.Button
    Friend WithEvents Results As System.Windows.Forms.ListBox

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SearchText = New System.Windows.Forms.TextBox()
        Me.Find_Button = New System.Windows.Forms.Button()
        Me.Results = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        Me.SearchText.Location = New System.Drawing.Point(12, 12)
        Me.SearchText.Size = New System.Drawing.Size(190, 20)
        Me.Find_Button.Location = New System.Drawing.Point(210, 10)
        Me.Find_Button.Text = "Find"
        Me.Results.DisplayMember = "Text"
        Me.Results.Location = New System.Drawing.Point(12, 40)
        Me.Results.Size = New System.Drawing.Size(273, 160)
        Me.AcceptButton = Me.Find_Button
        Me.ClientSize = New System.Drawing.Size(297, 212)
        Me.Controls.Add(Me.SearchText)
        Me.Controls.Add(Me.Find_Button)
        Me.Controls.Add(Me.Results)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Search"
        Me.Text = "Search"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
