Module Fading_Effect

    ''' <summary>
    ''' Fades the form out, lowering its Opacity to 0 by speed percent a step.
    ''' </summary>
    Public Sub fadeout(ByVal form As Form, ByVal speed As Integer)
        For i As Integer = 100 To 0 Step -speed
            form.Opacity = i / 100
            form.Refresh()
            Threading.Thread.Sleep(10)
        Next
    End Sub
End Module
