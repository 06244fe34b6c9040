''' <summary>Pictures, and the containers of the pouring exercises.</summary>
Module prep_imm
    ' The common body: picture k on the next box of v, at x, y, of the given size, behind the texts.
    Private Function figura(ByVal v As PictureBox(), ByVal x As Integer, ByVal y As Integer, ByVal larghezza As Integer, ByVal altezza As Integer,
                            ByVal immagine As Image, ByVal bordo As Integer) As PictureBox
        Dim p = prossimo(v)
        mostra(p, x, y, larghezza, altezza, "")
        p.Image = immagine
        p.SizeMode = PictureBoxSizeMode.StretchImage
        p.BorderStyle = bordo
        p.SendToBack()
        Return p
    End Function

    ''' <summary>Pictures on pt: heights, widths, x, y, images, size modes, borders.</summary>
    Public Sub p_im(ByVal altezze As Object, ByVal larghezze As Object, ByVal xs As Object, ByVal ys As Object, ByVal immagini As Object, ByVal modi As Object, ByVal bordi As Object)
        For i = 0 To immagini.Length - 1
            figura(pt, el(xs, i), el(ys, i), el(larghezze, i), el(altezze, i), immagini(i), el(bordi, i)).SizeMode = el(modi, i)
        Next
    End Sub

    ' Numbered pictures at their own size times the scale.
    Private Sub numerate(ByVal v As PictureBox(), ByVal xs As Object, ByVal ys As Object, ByVal numeri As Object, ByVal scale As Object, ByVal bordi As Object, ByVal visibili As Object)
        For i = 0 To numeri.Length - 1
            Dim immagine = mag_imm(numeri(i)).Image
            figura(v, el(xs, i), el(ys, i), immagine.Width * el(scale, i), immagine.Height * el(scale, i), immagine, el(bordi, i)).Visible = el(visibili, i)
        Next
    End Sub

    ''' <summary>Numbered pictures on p2_t: x, y, numbers, scales, borders.</summary>
    Public Sub p_im2(ByVal xs As Object, ByVal ys As Object, ByVal numeri As Object, ByVal scale As Object, ByVal bordi As Object)
        numerate(p2_t, xs, ys, numeri, scale, bordi, True)
    End Sub

    ''' <summary>Numbered pictures on p3_t: x, y, numbers, scales, borders, whether each shows.</summary>
    Public Sub p_im3_6(ByVal xs As Object, ByVal ys As Object, ByVal numeri As Object, ByVal scale As Object, ByVal bordi As Object, ByVal visibili As Object)
        numerate(p3_t, xs, ys, numeri, scale, bordi, visibili)
    End Sub

    ''' <summary>As p_im3_6.</summary>
    Public Sub p_im3_6_bis(ByVal xs As Object, ByVal ys As Object, ByVal numeri As Object, ByVal scale As Object, ByVal bordi As Object, ByVal visibili As Object)
        numerate(p3_t, xs, ys, numeri, scale, bordi, visibili)
    End Sub

    Public Sub p_recip1(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object)
    End Sub

    Public Sub p_recip1_bott(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object)
    End Sub

    Public Sub p_recip2(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object, ByVal a7 As Object, ByVal a8 As Object, ByVal a9 As Object)
    End Sub
End Module
