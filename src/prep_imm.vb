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

    ' The big container of the pouring: its picture, whether it is a bottle, its wall and colour.
    Friend recipiente As PictureBox
    Private bottiglia As Boolean
    Private spessore As Integer
    Private colore As Color
    ' The small containers, each of two pieces, in the order of p_recip2.
    Friend recipienti As New List(Of PictureBox())

    ' The big container on pt: x, bottom, width and height.
    Private Sub grande(ByVal x As Integer, ByVal fondo As Integer, ByVal larghezza As Integer, ByVal altezza As Integer, ByVal forma_bottiglia As Boolean,
                       ByVal parete As Integer, ByVal col As Color)
        bottiglia = forma_bottiglia
        spessore = parete
        colore = col
        recipiente = prossimo(pt)
        mostra(recipiente, x, fondo - altezza, larghezza, altezza, "")
        livello(0)
    End Sub

    ''' <summary>Draws the big container filled to the given part, from 0 (empty) to 1 (full).</summary>
    Friend Sub livello(ByVal parte As Double)
        Dim w = recipiente.Width, h = recipiente.Height
        Dim b As New Bitmap(w, h)
        Using g = Graphics.FromImage(b), penna As New Pen(colore, spessore)
            Dim collo = If(bottiglia, h \ 4, 0)
            Dim pieno = CInt((h - collo - spessore) * parte)
            g.FillRectangle(Brushes.DeepSkyBlue, spessore, h - spessore - pieno, w - 2 * spessore, pieno)
            g.DrawLines(penna, {New Point(0, collo), New Point(0, h - 1), New Point(w - 1, h - 1), New Point(w - 1, collo)})
            If bottiglia Then g.DrawLines(penna, {New Point(0, collo), New Point(w \ 3, 0), New Point(w * 2 \ 3, 0), New Point(w - 1, collo)})
        End Using
        recipiente.Image = b
    End Sub

    ''' <summary>The big container: x, bottom, width, height, wall thickness, colour.</summary>
    Public Sub p_recip1(ByVal x As Integer, ByVal fondo As Integer, ByVal larghezza As Integer, ByVal altezza As Integer, ByVal parete As Integer, ByVal col As Color)
        grande(x, fondo, larghezza, altezza, False, parete, col)
    End Sub

    ''' <summary>The one-litre bottle: x, bottom, width (three times as tall), wall thickness, colour.</summary>
    Public Sub p_recip1_bott(ByVal x As Integer, ByVal fondo As Integer, ByVal larghezza As Integer, ByVal parete As Integer, ByVal col As Color)
        grande(x, fondo, larghezza, larghezza * 3, True, parete, col)
    End Sub

    ''' <summary>
    ''' The rows of small containers on pt: x of the first, bottom of the first row, columns,
    ''' rows, scale, the pictures of the upper and of the lower piece, the pitch across and down.
    ''' </summary>
    Public Sub p_recip2(ByVal x As Integer, ByVal fondo As Integer, ByVal colonne As Integer, ByVal righe As Integer, ByVal scala As Double,
                        ByVal sopra As Object, ByVal sotto As Object, ByVal passo_x As Integer, ByVal passo_y As Integer)
        recipienti.Clear()
        Dim w = passo_x * scala, h = passo_y * scala
        For r = 0 To righe - 1
            For c = 0 To colonne - 1
                Dim x1 = x + c * passo_x, y1 = fondo + r * passo_y - h
                Dim alto = figura(pt, x1, y1, w, h * 0.4, mag_imm(el(sopra, 0)).Image, 1)
                Dim basso = figura(pt, x1, y1 + h * 0.4, w, h * 0.6, mag_imm(el(sotto, 0)).Image, 1)
                recipienti.Add({alto, basso})
            Next
        Next
    End Sub
End Module
