''' <summary>
''' Fills the ten boxes of caselle_vel with a times table and checks the timed answer. A wrong
''' product or a deadline already passed in attiva.scadenza makes the table repeat.
''' </summary>
Public Class TabellineTest
    Private Sub scrivi(ByVal tabellina As Integer)
        For i = 0 To 9
            ' Box i holds the table number times i + 1, so for 10 the boxes run 10, 20, up to 100.
            caselle_vel(i).Text = tabellina * (i + 1)
        Next
    End Sub

    <Fact>
    Sub la_prima_tabellina_dell_unita_8_giusta_in_tempo_porta_al_secondo_esercizio()
        apri(8)
        Assert.StartsWith("Esegui la tabellina del 10 entro 20 secondi", schermo.MainForm.cons.Text)
        Assert.Equal("10x3=", lt(3).Text)
        scrivi(10)
        continua()
        Assert.Contains("finito", schermo.MainForm.cons.Text)
        continua()
        Assert.Equal(2, esercx)
        Assert.Equal("20x1=", lt(1).Text)
        Assert.Equal("", caselle_vel(0).Text)
    End Sub

    <Fact>
    Sub un_prodotto_sbagliato_e_un_errore_e_la_tabellina_si_ripete()
        apri(8)
        scrivi(10)
        caselle_vel(4).Text = "51"
        continua()
        Assert.Equal(2, sotto_es)
        Assert.Equal(Color.Red, caselle_vel(4).BackColor)
        Assert.Equal("", caselle_vel(4).Text)
        ' Only the wrong box turns red and is cleared; the others keep their products.
        Assert.Equal("40", caselle_vel(3).Text)
        caselle_vel(4).Text = "50"
        continua()
        Assert.Equal(2, ne)
    End Sub

    <Fact>
    Sub a_tempo_scaduto_la_tabellina_non_e_superata()
        apri(8)
        scrivi(10)
        ' Setting the deadline one second in the past makes a right table fail, and every box is
        ' cleared.
        attiva.scadenza = Now.AddSeconds(-1)
        continua()
        Assert.Equal(1, ne)
        Assert.Equal(2, sotto_es)
        Assert.Equal("", caselle_vel(0).Text)
        scrivi(10)
        continua()
        Assert.Equal(2, ne)
    End Sub
End Class
