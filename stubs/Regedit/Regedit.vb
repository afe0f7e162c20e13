' Stand-in for the Windows Registry Editor, which Linux lacks. Started plainly it prints the key that
' it opens at, LastKey. Given a .reg file, as "regedit /s file.reg", it imports the file's keys and
' their string and dword values, written as Backup Regfile writes them. stubs/bin/Regedit.exe
' starts it.
Imports Microsoft.Win32
Module Regedit
    Sub Main(ByVal args() As String)
        If args.Length = 0 Then
            ' Mono writes a program's registry changes to disk when it ends, and Jump ends its
            ' program just after starting this, so LastKey is read a second later.
            Threading.Thread.Sleep(1000)
            Console.WriteLine(Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Applets\Regedit").GetValue("LastKey"))
            Exit Sub
        End If
        Dim key As RegistryKey = Nothing
        For Each line As String In IO.File.ReadAllLines(args(args.Length - 1))
            line = line.Trim()
            If line.StartsWith("[") Then
                Dim path() As String = line.Trim("["c, "]"c).Split(New Char() {"\"c}, 2)
                key = hive(path(0)).CreateSubKey(path(1))
            ElseIf line.StartsWith("""") Then
                ' A quoted name or string escapes "\" and a quote with a backslash.
                Dim parts As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(line, "^""((?:\\.|[^""\\])*)""\s*=\s*(.*)$")
                Dim name As String = Text.RegularExpressions.Regex.Replace(parts.Groups(1).Value, "\\(.)", "$1")
                Dim data As String = parts.Groups(2).Value
                If data.StartsWith("""") Then
                    key.SetValue(name, Text.RegularExpressions.Regex.Replace(data.Substring(1, data.Length - 2), "\\(.)", "$1"))
                Else
                    key.SetValue(name, Convert.ToInt32(data.Split(":"c)(1), 16), RegistryValueKind.DWord)
                End If
            End If
        Next
    End Sub

    Private Function hive(ByVal name As String) As RegistryKey
        Select Case name
            Case "HKEY_CLASSES_ROOT" : Return Registry.ClassesRoot
            Case "HKEY_LOCAL_MACHINE" : Return Registry.LocalMachine
            Case "HKEY_USERS" : Return Registry.Users
            Case "HKEY_CURRENT_CONFIG" : Return Registry.CurrentConfig
        End Select
        Return Registry.CurrentUser
    End Function
End Module
