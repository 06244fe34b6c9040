''' <summary>Each unit opened from the menu: its first exercise answered right, once wrong on the way, then the second.</summary>
Public Class UnitaTest
    ''' <summary>
    ''' Runs an action that must add exactly one error to attiva.errori.
    ''' </summary>
    Private Sub sbagliato(ByVal azione As Action)
        Dim prima = attiva.errori
        azione()
        Assert.Equal(prima + 1, attiva.errori)
    End Sub

    <Fact>
    Sub unita_7_la_sarta()
        apri(7)
        continua()
        ' 75x9 is refused; 8x75 is accepted on the next line.
        sbagliato(Sub() scrivi(t2_t(1), "75x9"))
        scrivi(t2_t(1), "8x75")
        ' The product 600 is typed from its units digit, as 006.
        griglia("006")
        scrivi(t2_t(2), "600cm=6m")
        puntini(tt(1), "600")
        puntini(tt(2), "6")
        continua()
        viene_il_secondo_esercizio()
        vai(3)
        continua()
        scrivi(t2_t(1), "27x5")
        griglia("531")
        scrivi(t2_t(2), "135x4")
        griglia("045")
        ' Once the second product is written, every grid cell is hidden.
        Assert.DoesNotContain(celle.Values, Function(c) c.Visible)
    End Sub

    <Fact>
    Sub unita_9_i_sottomultipli_del_litro()
        apri(9)
        sbagliato(Sub() righe(tt.Skip(1), "1000", "100", "100"))
        ' Only the third row was wrong, so only that row gets an answer the second time.
        righe({tt(3)}, "10")
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_10_i_multipli_del_litro()
        apri(10)
        sbagliato(Sub() righe(tt.Skip(1), "10", "10", "10"))
        ' Here the second row was the wrong one.
        righe({tt(2)}, "100")
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_16_le_figurine_di_luca()
        apri(16)
        continua()
        sbagliato(Sub() scrivi(t2_t(1), "24+8"))
        scrivi(t2_t(1), "24x8")
        ' 24x8 = 192, typed units first as 291.
        griglia("291")
        puntini(tt(1), "192")
        ' The sentence shows the answer in place of its dots.
        Assert.Equal(" Le figurine di Luca sono 192.", tt(1).Text)
        continua()
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_17_i_cioccolatini()
        apri(17)
        continua()
        scrivi(t2_t(1), "154x8")
        ' 3 is a wrong first digit, since 154x8 = 1232 ends in 2; the product is then typed units
        ' first as 2321.
        sbagliato(Sub() griglia("3"))
        griglia("2321")
        ' No op_t control stays visible once the product is complete.
        Assert.Equal(0, visibili(op_t))
        puntini(tt(1), "1232")
        continua()
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_18_la_tabellina_del_40()
        apri(18)
        For i = 0 To 9
            caselle_vel(i).Text = 40 * (i + 1)
        Next
        ' The last box holds 40 instead of 400, so Invio counts one error.
        caselle_vel(9).Text = "40"
        sbagliato(AddressOf continua)
        caselle_vel(9).Text = "400"
        continua()
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_19_il_decalitro()
        apri(19)
        For k = 0 To 8
            clicca(recipienti(k)(0))
        Next
        sbagliato(AddressOf continua)
        ' The tenth container is clicked after the attempt with nine is refused.
        clicca(recipienti(9)(0))
        righe(tt.Skip(1), "decalitro", "10", "20", "40")
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_27_le_figurine_dei_tre_amici()
        apri(27)
        continua()
        scrivi(t2_t(1), "4x6=24")
        sbagliato(Sub() scrivi(t2_t(2), "24:3=9"))
        scrivi(t2_t(2), "24:3=8")
        puntini(tt(1), "24")
        puntini(tt(2), "8")
        continua()
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_29_le_unita_di_capacita_in_ordine()
        apri(29)
        ' The plain order 1 to 6 is wrong; accosta places item i beside card chiave(i).
        sbagliato(Sub() accosta(1, 2, 3, 4, 5, 6))
        accosta(2, 4, 3, 1, 6, 5)
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_37_la_birra_al_bar()
        apri(37)
        continua()
        scrivi(t2_t(1), "85x4")
        griglia("043")
        Assert.True(t2_t(2).Visible)
        scrivi(t2_t(2), "340dl=34l")
        ' 85x4 gives 340 dl, so 350 is refused.
        sbagliato(Sub() puntini(tt(1), "350"))
        puntini(tt(1), "340")
        puntini(tt(2), "34")
        continua()
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_39_la_bilancia_dei_grammi()
        apri(39)
        ' Ticking 8 instead of 7 counts as one error.
        sbagliato(Sub() spunta(1, 3, 6, 8))
        spunta(1, 3, 6, 7)
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_49_la_bilancia_dei_decagrammi()
        apri(49)
        sbagliato(Sub() spunta(2, 4, 5, 7))
        spunta(1, 4, 5, 7)
        viene_il_secondo_esercizio()
    End Sub

    <Fact>
    Sub unita_53_la_proprieta_distributiva()
        apri(53)
        ' Only the middle row, 51x24, is wrong, so only tt(6) is written again.
        sbagliato(Sub() righe({tt(4), tt(6), tt(8)}, "32x25=", "51x24=", "43x21="))
        righe({tt(6)}, "51x42=")
        righe({tt(12), tt(14), tt(16)}, "45x(30+3)=", "28x(20+6)=", "53x(40+2)=")
        viene_il_secondo_esercizio()
        righe({tt(4), tt(6), tt(8)}, "38x(40+2)=", "63x(30+4)=", "51x(60+2)=")
        ' Each of tt(10) to tt(12) gets its partial product in place of its dots.
        For Each r In {"38x2", "63x30", "51x2"}.Select(Function(t, k) New With {.c = tt(10 + k), t})
            r.c.Text = Replace(r.c.Text, "..", r.t)
        Next
        continua()
        Assert.Contains("finito", schermo.MainForm.cons.Text)
    End Sub

    <Fact>
    Sub unita_56_i_gruppi_della_classe()
        apri(56)
        continua()
        ' The sum 25 is wrong; 10+14=24 is then accepted.
        sbagliato(Sub() scrivi(t2_t(1), "14+10=25"))
        scrivi(t2_t(1), "10+14=24")
        scrivi(t2_t(2), "24:4=6")
        puntini(tt(1), "6")
        continua()
        viene_il_secondo_esercizio()
    End Sub
End Class
