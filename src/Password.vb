Imports Microsoft.Win32
''' <summary>
''' Checks the typed password against the one saved in the registry. A match sets Startup's shared
''' ok flag and closes the dialog. A mismatch keeps the dialog open.
''' </summary>
Public Class Password

    ''' <summary>
    ''' The stored password is the Info value that Startup_Load reads, each character XOR 170.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim p() As Byte = Registry.CurrentUser.OpenSubKey("Software\Win manager\User").GetValue("Info")
        Dim stored As String = ""
        For Each b As Byte In p
            ' XOR with 170 a second time restores each character.
            stored &= Chr(b Xor 170)
        Next
        ' The comparison is exact and case-sensitive.
        If PasswordText.Text = stored Then
            Startup.ok = True
            Me.Close()
        Else
            MsgBox("The Password Is Wrong", MsgBoxStyle.Critical, "Wrong Password")
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
