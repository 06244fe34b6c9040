''' <summary>
''' Matching: a column of cards and, beside it, a column of items (labels or pictures) that
''' the pupil drags beside the card each one belongs to.
''' </summary>
Module prep_ass
    ' The cards and the items of the matching on screen, and where each item started.
    Friend carte As New List(Of Control)
    Friend voci As New List(Of Control)
    Friend partenze As New Dictionary(Of Control, Point)

    ' A new matching: its cards on l2_t, one under the other.
    Private Sub nuove_carte(ByVal x As Integer, ByVal y As Integer, ByVal larghezza As Integer, ByVal altezza As Integer, ByVal passo As Integer,
                            ByVal f As Font, ByVal testi As Object, ByVal colori As Object)
        carte.Clear()
        voci.Clear()
        partenze.Clear()
        For i = 0 To testi.Length - 1
            Dim carta = prossimo(l2_t)
            mostra(carta, x, y + i * passo, larghezza, altezza, testi(i))
            carta.Font = f
            carta.BackColor = el(colori, i)
            carta.BorderStyle = BorderStyle.FixedSingle
            carte.Add(carta)
        Next
    End Sub

    ''' <summary>
    ''' Cards and items on l2_t: the cards' x, the first row's y, the cards' and items' widths,
    ''' the height, the items' x from the cards' x, the row pitch, the font size, the cards'
    ''' and the items' texts, the cards' and the items' colours.
    ''' </summary>
    Public Sub p_ass_vert_l2_12(ByVal x As Integer, ByVal y As Integer, ByVal larghezza As Integer, ByVal larghezza_voci As Integer, ByVal altezza As Integer,
                                ByVal scarto As Integer, ByVal passo As Integer, ByVal dimensione As Integer, ByVal testi As Object, ByVal testi_voci As Object,
                                ByVal colori As Object, ByVal colori_voci As Object)
        Dim f = New Font("arial", dimensione * rst * 0.75F, FontStyle.Bold)
        nuove_carte(x, y, larghezza, altezza, passo, f, testi, colori)
        For i = 0 To testi_voci.Length - 1
            Dim voce = prossimo(l2_t)
            mostra(voce, x + scarto, y + i * passo, larghezza_voci, altezza, testi_voci(i))
            voce.Font = f
            voce.BackColor = el(colori_voci, i)
            voci.Add(voce)
            partenze(voce) = voce.Location
        Next
    End Sub

    ''' <summary>
    ''' Cards on l2_t and pictures on pt: the cards' x, the first row's y, the cards' width and
    ''' height, the row pitch, the pictures' x from the cards' x, the pictures' side, their
    ''' scale, the font size, the cards' texts, the pictures' numbers, the cards' colours.
    ''' </summary>
    Public Sub p_ass_vert_im_11(ByVal x As Integer, ByVal y As Integer, ByVal larghezza As Integer, ByVal altezza As Integer, ByVal passo As Integer,
                                ByVal scarto As Integer, ByVal lato As Integer, ByVal scala As Double, ByVal dimensione As Integer, ByVal testi As Object,
                                ByVal immagini As Object, ByVal colori As Object)
        nuove_carte(x, y, larghezza, altezza, passo, New Font("arial", dimensione * rst * 0.75F, FontStyle.Bold), testi, colori)
        For i = 0 To immagini.Length - 1
            Dim figura = prossimo(pt)
            mostra(figura, x + scarto, y + i * passo, lato * scala, lato * scala, "")
            figura.Image = mag_imm(immagini(i)).Image
            figura.SizeMode = PictureBoxSizeMode.StretchImage
            figura.BorderStyle = BorderStyle.FixedSingle
            voci.Add(figura)
            partenze(figura) = figura.Location
        Next
    End Sub
End Module
