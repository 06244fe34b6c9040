''' <summary>
''' Exercises the pouring units, where containers and the test tube are clicked through clicca, and
''' a bitmap strip shows its parts. One test waits for the rubinetto timer to stop before checking
''' the bottle.
''' </summary>
Public Class TravasoTest
    Private Sub aspetta_il_rubinetto()
        Dim limite = Now.AddSeconds(10)
        ' DoEvents lets the timer ticks run on the test's thread; the ten-second limit ends the
        ' wait if the timer never stops.
        While attiva.rubinetto.Enabled AndAlso Now < limite
            Application.DoEvents()
        End While
    End Sub

    <Fact>
    Sub i_dieci_bicchieri_riempiono_la_bottiglia_e_seguono_le_domande()
        apri(20)
        For k = 0 To 8
            clicca(recipienti(k)(0))
        Next
        ' With only nine glasses poured, Continua asks for another attempt.
        continua()
        Assert.Equal(2, sotto_es)
        clicca(recipienti(0)(0))
        Assert.Equal(1, ne)
        ' Clicking a poured glass again leaves ne at 1; the tenth glass, clicked through element 1
        ' of its pair, moves to step 2.
        clicca(recipienti(9)(1))
        Assert.Equal(2, ne)
        Assert.StartsWith("Qual è la  capacita", tt(1).Text)
    End Sub

    <Fact>
    Sub un_clic_sulla_provetta_riempie_la_bottiglia_fino_a_100_centilitri()
        apri(20)
        vai(3)
        clicca(pt(3))
        aspetta_il_rubinetto()
        Assert.Equal("100", cartellino.Text)
        Assert.Equal(2, ne)
    End Sub

    <Fact>
    Sub ogni_striscia_ha_le_sue_parti_e_quelle_colorate()
        apri(31)
        Dim striscia As Bitmap = p1_t(4).Image
        Dim y = striscia.Height \ 2
        ' Sampling at a sixth, a half and five sixths of the width hits the middle of each third
        ' of the strip; only the first third is coloured.
        Assert.Equal(Color.Magenta.ToArgb(), striscia.GetPixel(striscia.Width \ 6, y).ToArgb())
        Assert.Equal(Color.White.ToArgb(), striscia.GetPixel(striscia.Width \ 2, y).ToArgb())
        Assert.Equal(Color.White.ToArgb(), striscia.GetPixel(striscia.Width * 5 \ 6, y).ToArgb())
        t6_t(4).Text = Replace(t6_t(4).Text, "...", "terzo")
        t6_t(5).Text = Replace(t6_t(5).Text, "...", "quarto")
        t6_t(6).Text = Replace(t6_t(6).Text, "...", "quinto")
        continua()
        Assert.Contains("finito", schermo.MainForm.cons.Text)
    End Sub
End Class
