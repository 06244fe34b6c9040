''' <summary>
''' Text boxes: each builder takes the next free boxes of its array, one per text. A size,
''' position, colour or font array shorter than the texts repeats its last value.
''' </summary>
Module prep_tx
    ''' <summary>Element i of a per-item array; a shorter array repeats its last value, a single value serves all.</summary>
    Friend Function el(ByVal v As Object, ByVal i As Integer) As Object
        If Not TypeOf v Is Array Then Return v
        Dim arr As Array = v
        Return arr.GetValue(Math.Min(i, arr.Length - 1))
    End Function

    ''' <summary>Places a control at an 800 x 600 position, scaled to the screen, and shows it on top.</summary>
    Friend Sub mostra(ByVal c As Control, ByVal x As Integer, ByVal y As Integer, ByVal larghezza As Integer, ByVal altezza As Integer, ByVal testo As Object)
        c.SetBounds(x * rs, y * rsh, larghezza * rs, altezza * rsh)
        c.Text = testo
        If TypeOf c Is TextBox Then CType(c, TextBox).Multiline = True
        c.Visible = True
        c.BringToFront()
    End Sub

    ' The common body of the builders: texts on the next boxes of v.
    Private Sub caselle(ByVal v As TextBox(), ByVal altezze As Object, ByVal larghezze As Object, ByVal xs As Object, ByVal ys As Object, ByVal testi As Object,
                        ByVal fonts As Object, ByVal sfondi As Object, ByVal scritte As Object)
        For i = 0 To testi.Length - 1
            Dim c = prossimo(v)
            mostra(c, el(xs, i), el(ys, i), el(larghezze, i), el(altezze, i), testi(i))
            c.Font = el(fonts, i)
            c.BackColor = el(sfondi, i)
            If scritte IsNot Nothing Then c.ForeColor = el(scritte, i)
        Next
    End Sub

    Private Function carattere(ByVal dimensione As Object) As Font
        Return New Font("arial", CSng(dimensione) * rst, FontStyle.Bold)
    End Function

    ''' <summary>Text boxes on tt: heights, widths, x, y, texts, font size, colours.</summary>
    Public Sub p_t_7(ByVal altezze As Object, ByVal larghezze As Object, ByVal xs As Object, ByVal ys As Object, ByVal testi As Object, ByVal dimensione As Integer, ByVal colori As Object)
        caselle(tt, altezze, larghezze, xs, ys, testi, carattere(dimensione), colori, Nothing)
    End Sub

    ''' <summary>As p_t_7, with a height and a font size for each box.</summary>
    Public Sub p_t_7_bis(ByVal altezze As Object, ByVal larghezze As Object, ByVal xs As Object, ByVal ys As Object, ByVal testi As Object, ByVal dimensioni As Object, ByVal colori As Object)
        Dim fonts(testi.Length - 1) As Font
        For i = 0 To fonts.Length - 1
            fonts(i) = carattere(el(dimensioni, i))
        Next
        caselle(tt, altezze, larghezze, xs, ys, testi, fonts, colori, Nothing)
    End Sub

    ''' <summary>The white cards on t2_t, one for each y: widths, heights, x, y, colours, texts, font size.</summary>
    Public Sub p_t2_7(ByVal larghezze As Object, ByVal altezze As Object, ByVal xs As Object, ByVal ys As Object, ByVal colori As Object, ByVal testi As Object, ByVal dimensione As Integer)
        Dim testi_carte = Enumerable.Range(0, ys.Length).Select(Function(i) el(testi, i)).ToArray()
        caselle(t2_t, altezze, larghezze, xs, ys, testi_carte, carattere(dimensione), colori, Nothing)
    End Sub

    ''' <summary>Text boxes on tt: heights, widths, texts, x, y, text colours, background colours, fonts.</summary>
    Public Sub p_t(ByVal altezze As Object, ByVal larghezze As Object, ByVal testi As Object, ByVal xs As Object, ByVal ys As Object, ByVal scritte As Object, ByVal sfondi As Object, ByVal fonts As Object)
        caselle(tt, altezze, larghezze, xs, ys, testi, fonts, sfondi, scritte)
    End Sub

    ''' <summary>As p_t, on t6_t.</summary>
    Public Sub p_t6(ByVal altezze As Object, ByVal larghezze As Object, ByVal testi As Object, ByVal xs As Object, ByVal ys As Object, ByVal scritte As Object, ByVal sfondi As Object, ByVal fonts As Object)
        caselle(t6_t, altezze, larghezze, xs, ys, testi, fonts, sfondi, scritte)
    End Sub

    ''' <summary>As p_t, on t5_t.</summary>
    Public Sub p_t5_10(ByVal altezze As Object, ByVal larghezze As Object, ByVal testi As Object, ByVal xs As Object, ByVal ys As Object, ByVal scritte As Object, ByVal sfondi As Object, ByVal fonts As Object)
        caselle(t5_t, altezze, larghezze, xs, ys, testi, fonts, sfondi, scritte)
    End Sub
End Module
