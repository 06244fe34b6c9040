''' <summary>
''' Drives unit 11 through apri and continua, which open it from the menu and press Continua, and
''' checks the shared counters after each answer: esercx for the exercise, ne for the step, sotto_es
''' for the attempt. Each test starts with apri, so the window and globals are reset first.
''' </summary>
Public Class EngineTest
    <Fact>
    Sub l_unita_11_si_apre_e_invio_mostra_il_primo_passo()
        apri(11)
        Assert.Equal("9", schermo.MainForm.conta_es.Text)
        Assert.Equal("4+3-2=", tt(1).Text)
        continua()
        ' The console text is compared in upper case, so the expected prompt is upper-cased before
        ' StartsWith.
        Assert.StartsWith(UCase("1. Esegui la prima operazione 4+3"), schermo.MainForm.cons.Text)
    End Sub

    <Fact>
    Sub una_risposta_giusta_va_al_passo_seguente_e_poi_al_prossimo_esercizio_con_passi()
        apri(11)
        continua()
        ' Three right answers move ne from 2 to 5, and sotto_es stays at the first attempt after
        ' each one.
        For Each risposta In {"7", "-2", "=5"}
            tt(1).Text &= risposta
            continua()
            Assert.Equal(1, sotto_es)
        Next
        Assert.Equal(5, ne)
        continua()
        Assert.Contains("finito", schermo.MainForm.cons.Text)
        Assert.Equal(1, esercx)
        ' With eserc(2) set to zero, the next Continua is expected to pass over exercise 2 and
        ' land on exercise 3.
        eserc(2) = 0
        continua()
        Assert.Equal(3, esercx)
        Assert.Equal(1, ne)
        Assert.Equal("5x3+5=15+5=20", tt(1).Text)
    End Sub

    <Fact>
    Sub una_risposta_sbagliata_tiene_il_passo_conta_l_errore_e_alza_sotto_es()
        apri(11)
        continua()
        Dim prima = attiva.errori
        tt(1).Text &= "8"
        continua()
        Assert.Equal(prima + 1, attiva.errori)
        Assert.Equal(2, ne)
        Assert.Equal(2, sotto_es)
        Assert.Equal("4+3-2=", tt(1).Text)
        tt(1).Text &= "7"
        continua()
        Assert.Equal(3, ne)
    End Sub

    <Fact>
    Sub dopo_l_ultimo_esercizio_torna_il_menu()
        apri(11)
        esercx = ult_eserc
        attiva.fine()
        continua()
        Assert.Equal(-1, n_intervento)
        ' visibili counts from index 1, so all 21 menu buttons are back.
        Assert.Equal(21, visibili(ct))
        Assert.False(schermo.MainForm.rit.Visible)
    End Sub

    <Fact>
    Sub memorizza_risponde_inizio_poi_ok_e_di_nuovo_inizio_dopo_p_inizio()
        apri(11)
        Assert.Equal("ok", memorizza(, , , , , , , , , , , True))
        attiva.p_inizio(2, True)
        Assert.Equal("inizio", memorizza(, , , , , , , , , , , True))
        Assert.Equal("ok", memorizza(, , , , , , , , , , , True))
    End Sub
End Class
