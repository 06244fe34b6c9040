''' <summary>
''' Covers answers given by clicking, dragging or ticking. Labels are clicked through clicca, labels
''' and items are moved by setting Location, and choices are check boxes in scelte.
''' </summary>
Public Class SceltaTest
    <Fact>
    Sub nel_diagramma_dell_unita_25_si_fa_clic_sulla_risposta()
        apri(25)
        continua()
        Dim prima = attiva.errori
        clicca(l1_t(2))
        continua()
        Assert.Equal(prima + 1, attiva.errori)
        Assert.Equal(2, ne)
        ' The wrong label loses its highlight, while a right one turns yellow as soon as it is
        ' clicked, before Continua.
        Assert.Equal(Color.Transparent, l1_t(2).BackColor)
        clicca(l1_t(3))
        Assert.Equal(Color.Yellow, l1_t(3).BackColor)
        continua()
        Assert.Equal(3, ne)
    End Sub

    <Fact>
    Sub le_frasi_trascinate_nell_ordine_giusto_chiudono_il_diagramma()
        apri(25)
        vai(2)
        Dim nuovo = {3, 2, 1, 5, 4}
        ' Moving only label 6 onto slot 1 is a wrong order, so a second attempt is asked for.
        l1_t(6).Location = l1_t(1).Location
        continua()
        Assert.Equal(2, sotto_es)
        For a = 1 To 5
            ' Label nuovo(a)+5 goes onto slot a: for a = 1 that is label 8 onto slot 1.
            l1_t(nuovo(a - 1) + 5).Location = l1_t(a).Location
        Next
        continua()
        Assert.Contains("finito", schermo.MainForm.cons.Text)
    End Sub

    <Fact>
    Sub i_recipienti_vanno_accanto_al_loro_cartellino()
        apri(9)
        vai(2)
        Dim chiave = {2, 1, 3}
        Dim partenza = voci(0).Location
        voci(0).Location = New Point(carte(0).Right + 4, carte(0).Top)
        continua()
        Assert.Equal(2, sotto_es)
        ' After the failed attempt the moved item is back at its starting place.
        Assert.Equal(partenza, voci(0).Location)
        For i = 0 To 2
            voci(i).Location = New Point(carte(chiave(i) - 1).Right + 4, carte(chiave(i) - 1).Top)
        Next
        continua()
        Assert.Contains("finito", schermo.MainForm.cons.Text)
    End Sub

    <Fact>
    Sub si_spuntano_esattamente_le_scelte_giuste()
        apri(29)
        vai(4)
        For Each i In {3, 5, 7, 12, 14, 17}
            scelte(i - 1).Checked = True
        Next
        continua()
        Assert.Equal(2, sotto_es)
        ' Choice 17 (index 16) was the wrong one; swapping it for choice 18 gives the right set.
        scelte(16).Checked = False
        scelte(17).Checked = True
        continua()
        Assert.Contains("finito", schermo.MainForm.cons.Text)
    End Sub

    <Fact>
    Sub dopo_un_errore_gli_abbinamenti_dell_unita_39_tengono_la_loro_chiave()
        apri(39)
        For Each es In {New With {.n = 5, .chiave = {2, 3, 1, 4}}, New With {.n = 6, .chiave = {3, 2, 4, 1}}}
            vai(es.n)
            ' The reversed key 4, 3, 2, 1 is wrong for both exercises, yet each exercise keeps its
            ' own key for the retry.
            accosta(4, 3, 2, 1)
            Assert.Equal(2, sotto_es)
            accosta(es.chiave)
            Assert.Contains("finito", schermo.MainForm.cons.Text)
        Next
    End Sub
End Class
