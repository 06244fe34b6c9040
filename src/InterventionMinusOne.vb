''' <summary>
''' The menu (unit -1): one ct button for each unit that comincia opens, captioned with the
''' unit's objective. A click opens that unit.
''' </summary>
Module InterventionMinusOne
    Public ReadOnly unita As Integer() = {3, 7, 8, 9, 10, 11, 16, 17, 18, 19, 20, 25, 27, 29, 31, 36, 37, 39, 49, 53, 56}

    Public Sub prep_int()
        ExerciseGenerator.scarica_tutto()
        MainForm.rit.Visible = False
        MainForm.continua.Visible = False
        MainForm.messaggio.Visible = False
        MainForm.conta_es.Text = ""
        For i = 1 To unita.Length
            Dim b = ct(i)
            b.Tag = unita(i - 1)
            b.Text = contenuto(unita(i - 1))
            b.TextAlign = ContentAlignment.MiddleLeft
            b.SetBounds(10 * rs, (5 + (i - 1) * 27) * rsh, 780 * rs, 25 * rsh)
            RemoveHandler b.Click, AddressOf apri
            AddHandler b.Click, AddressOf apri
            b.Visible = True
        Next
    End Sub

    Public Sub ritorno_int()
        prep_int()
    End Sub

    Private Sub apri(ByVal sender As Object, ByVal e As EventArgs)
        n_intervento = CType(sender, Button).Tag
        comincia()
    End Sub
End Module
