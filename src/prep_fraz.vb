''' <summary>The fraction strips.</summary>
Module prep_fraz
    ''' <summary>
    ''' Strips on p1_t, one under the other: x, y of the first, how many strips, height, width,
    ''' pitch down, the parts of each strip and how many of them are coloured, the colour of the
    ''' parts left blank and of the coloured ones.
    ''' </summary>
    Public Sub p_strisce_fraz(ByVal x As Integer, ByVal y As Integer, ByVal quante As Integer, ByVal altezza As Integer, ByVal larghezza As Integer, ByVal passo As Integer,
                              ByVal parti As Integer(), ByVal colorate As Integer(), ByVal bianco As Color, ByVal colorato As Color)
        For i = 0 To quante - 1
            Dim striscia = prossimo(p1_t)
            mostra(striscia, x, y + i * passo, larghezza, altezza, "")
            Dim b As New Bitmap(striscia.Width, striscia.Height)
            Using g = Graphics.FromImage(b)
                For k = 0 To parti(i) - 1
                    Dim da = k * (b.Width - 1) \ parti(i), a = (k + 1) * (b.Width - 1) \ parti(i)
                    Using pennello As New SolidBrush(If(k < colorate(i), colorato, bianco))
                        g.FillRectangle(pennello, da, 0, a - da, b.Height - 1)
                    End Using
                    g.DrawRectangle(Pens.Black, da, 0, a - da, b.Height - 1)
                Next
            End Using
            striscia.Image = b
        Next
    End Sub
End Module
