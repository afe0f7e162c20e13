''' <summary>
''' Searches the main window's tree for the typed text and lists every matching node. Choosing a
''' result selects that node in the main window.
''' </summary>
Public Class Search

    ''' <summary>
    ''' Lists the nodes of the main window's tree whose text holds the typed text, in any case.
    ''' </summary>
    Private Sub Find_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Find_Button.Click
        ' The list is cleared even when no text is typed.
        Results.Items.Clear()
        If SearchText.Text = "" Then
            MsgBox("Type The Text To Find", MsgBoxStyle.Information, "Search")
        Else
            find_nodes(My.Forms.Startup.TreeView1.Nodes)
        End If
    End Sub

    ''' <summary>
    ''' Depth-first, so each node is tested before its children and results come out in tree order.
    ''' </summary>
    Private Sub find_nodes(ByVal nodes As TreeNodeCollection)
        For Each node As TreeNode In nodes
            ' The TreeNode itself is stored, so a selected result can be handed straight back to
            ' the tree.
            If node.Text.IndexOf(SearchText.Text, StringComparison.OrdinalIgnoreCase) >= 0 Then Results.Items.Add(node)
            find_nodes(node.Nodes)
        Next
    End Sub

    Private Sub Results_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Results.SelectedIndexChanged
        If Results.SelectedItem IsNot Nothing Then My.Forms.Startup.TreeView1.SelectedNode = Results.SelectedItem
    End Sub
End Class
