Imports Microsoft.Win32
Public Class Preferences

    ''' <summary>
    ''' Saves the password as Startup_Load keeps it, each character XOR 170. An empty password saves
    ''' the user's name, which means no password.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If NewPassword.Text <> ConfirmPassword.Text Then
            MsgBox("The Passwords Do Not Match", MsgBoxStyle.Exclamation, "Change Password")
            Exit Sub
        End If
        Dim p As String = NewPassword.Text
        If p = "" Then p = My.User.Name
        Dim c(p.Length - 1) As Byte
        For k As Integer = 0 To p.Length - 1
            c(k) = Asc(p(k)) Xor 170
        Next
        Registry.CurrentUser.CreateSubKey("Software\Win manager\User").SetValue("Info", c, RegistryValueKind.Binary)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
