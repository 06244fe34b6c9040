''' <summary>The choices: check boxes the pupil ticks.</summary>
Module prep_cb
    ' The choices on screen, in the order of their texts.
    Friend scelte As New List(Of CheckBox)

    ''' <summary>Check boxes: heights, widths, x, y, font size, texts.</summary>
    Public Sub p_c_6(ByVal altezze As Object, ByVal larghezze As Object, ByVal xs As Object, ByVal ys As Object, ByVal dimensione As Integer, ByVal testi As Object)
        scelte.Clear()
        For i = 0 To testi.Length - 1
            Dim c As New CheckBox With {.Font = New Font("arial", dimensione * rst * 0.75F, FontStyle.Bold)}
            extra.Add(c)
            MainForm.Controls.Add(c)
            mostra(c, el(xs, i), el(ys, i), el(larghezze, i), el(altezze, i), testi(i))
            scelte.Add(c)
        Next
    End Sub
End Module
