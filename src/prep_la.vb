''' <summary>Labels: each builder takes the next free labels of its array, one per text.</summary>
Module prep_la
    ' The white card of the last p_l, its first label with no text: it shows a quantity.
    Friend cartellino As Label
    Private ReadOnly allineamenti As ContentAlignment() = {ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight}

    ' The common body: bordo 0 none, 1 single, 2 sunken; allinea 0 left, 1 centre, 2 right.
    Private Sub etichette(ByVal v As Label(), ByVal altezze As Object, ByVal larghezze As Object, ByVal testi As Object, ByVal xs As Object, ByVal ys As Object,
                          ByVal fonts As Object, ByVal bordi As Object, ByVal allinea As Object, ByVal scritte As Object, ByVal sfondi As Object)
        For i = 0 To testi.Length - 1
            Dim c = prossimo(v)
            mostra(c, el(xs, i), el(ys, i), el(larghezze, i), el(altezze, i), testi(i))
            c.Font = el(fonts, i)
            c.BorderStyle = el(bordi, i)
            c.TextAlign = allineamenti(el(allinea, i))
            c.ForeColor = el(scritte, i)
            c.BackColor = el(sfondi, i)
        Next
    End Sub

    ''' <summary>Labels on lt: heights, widths, texts, x, y, background colours, fonts, borders, alignments, text colours.</summary>
    Public Sub p_l(ByVal altezze As Object, ByVal larghezze As Object, ByVal testi As Object, ByVal xs As Object, ByVal ys As Object, ByVal sfondi As Object,
                   ByVal fonts As Object, ByVal bordi As Object, ByVal allinea As Object, ByVal scritte As Object)
        Dim primo = libero(lt)
        etichette(lt, altezze, larghezze, testi, xs, ys, fonts, bordi, allinea, scritte, sfondi)
        cartellino = lt(primo + Array.IndexOf(testi, ""))
    End Sub

    ''' <summary>Headings on l2_t: heights, widths, x, y, texts, font size, colours.</summary>
    Public Sub p_l2_7(ByVal altezze As Object, ByVal larghezze As Object, ByVal xs As Object, ByVal ys As Object, ByVal testi As Object, ByVal dimensione As Integer, ByVal colori As Object)
        etichette(l2_t, altezze, larghezze, testi, xs, ys, New Font("arial", dimensione * rst, FontStyle.Bold), 0, 1, Color.Black, colori)
    End Sub

    ''' <summary>
    ''' Labels on l1_t, numbered on across calls within an exercise: heights, widths, texts, x,
    ''' y, fonts, borders, alignments, text colours, background colours.
    ''' </summary>
    Public Sub p_l1_11(ByVal altezze As Object, ByVal larghezze As Object, ByVal testi As Object, ByVal xs As Object, ByVal ys As Object, ByVal fonts As Object,
                       ByVal bordi As Object, ByVal allinea As Object, ByVal scritte As Object, ByVal sfondi As Object)
        etichette(l1_t, altezze, larghezze, testi, xs, ys, fonts, bordi, allinea, scritte, sfondi)
    End Sub
End Module
