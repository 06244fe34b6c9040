''' <summary>
''' Checks how typed answers are compared: the forms a card accepts, table rows compared in upper
''' case, answers set in place of dots, and spaces or dots left around an answer.
''' </summary>
Public Class RisposteScritteTest
    <Fact>
    Sub il_cartellino_accetta_ognuna_delle_forme_elencate()
        apri(36)
        continua()
        t2_t(1).Text = "125x5"
        continua()
        Assert.Equal(2, ne)
        ' An accepted form empties the card for the next answer.
        Assert.Equal("", t2_t(1).Text)
        t2_t(1).Text = "4x125"
        continua()
        Assert.Equal(3, ne)
    End Sub

    <Fact>
    Sub la_tabella_ucase_confronta_in_maiuscolo_la_fine_di_ogni_riga()
        apri(11)
        vai(3)
        ' The upper-case X in 8X3=24 is accepted alongside the rows written with a lower-case x.
        Dim risposte = {"2+4=6", "5+3=8", "8X3=24", "12:2=6", "100-50=50", "5x8=40", "6x5=30"}
        For k = 0 To 6
            tt(k + 2).Text &= risposte(k)
        Next
        continua()
        Assert.Equal(2, ne)
    End Sub

    <Fact>
    Sub la_risposta_va_al_posto_dei_puntini_e_una_riga_sbagliata_torna_com_era()
        apri(20)
        vai(2)
        Dim risposte = {"30", "80", "100", "110", "120", "170", "250"}
        Dim prima = tt(3).Text
        For k = 0 To 6
            ' Every row gets its right value except the second, which gets 90.
            tt(k + 2).Text = Replace(tt(k + 2).Text, "..", If(k = 1, "90", risposte(k)))
        Next
        continua()
        Assert.Equal(2, sotto_es)
        ' Only the wrong row goes back to its dotted text; the right rows keep their answers.
        Assert.Equal(prima, tt(3).Text)
        Assert.Equal("3  l equivalgono a 30 dl", tt(2).Text)
        tt(3).Text = Replace(tt(3).Text, "..", "80")
        continua()
        Assert.Equal(2, ne)
    End Sub

    <Fact>
    Sub la_risposta_della_frase_va_al_posto_dei_sette_puntini()
        apri(36)
        vai(1, 5)
        tt(1).Text = Replace(tt(1).Text, ".......", "500")
        continua()
        Assert.Equal(6, ne)
    End Sub

    <Fact>
    Sub gli_spazi_intorno_alla_risposta_e_i_puntini_lasciati_non_contano()
        apri(19)
        vai(1, 2)
        For k = 1 To 4
            tt(k).Text = RTrim(tt(k).Text)
        Next
        righe(tt.Skip(1), "decalitro", "10", "20", "40")
        Assert.Contains("finito", schermo.MainForm.cons.Text)
        vai(2)
        For Each r In {"30", "80", "100", "110", "120", "170", "250"}.Select(Function(t, k) New With {.c = tt(k + 2), t})
            ' Replacing the dots together with the following space drops that space, and the
            ' answer is still accepted.
            r.c.Text = Replace(r.c.Text, ".. ", r.t)
        Next
        continua()
        Assert.Equal(2, ne)
        apri(36)
        vai(1, 5)
        ' Here the seven dots stay in front of the answer, and the answer is still accepted.
        tt(1).Text = Replace(tt(1).Text, ".......", "....... 500")
        continua()
        Assert.Equal(6, ne)
    End Sub
End Class
