''' <summary>
''' Works the squared-grid multiplications through attiva.tasto, one character per call. It reads
''' the written digits back from the celle grid and the prompts from cons.
''' </summary>
Public Class OperazioniTest
    Private Sub scrivi(ByVal cifre As String)
        For Each ch In cifre
            Assert.True(attiva.tasto(ch))
        Next
    End Sub

    <Fact>
    Sub la_prima_moltiplicazione_dell_unita_3_si_esegue_sul_quadrettato()
        apri(3)
        Assert.Equal("14x3=", String.Concat({202, 203, 204, 303, 304}.Select(Function(k) celle(k).Text)))
        continua()
        Assert.StartsWith("1. Moltiplica le unità", schermo.MainForm.cons.Text)
        scrivi("2")
        Assert.StartsWith("2. La decina", schermo.MainForm.cons.Text)
        scrivi("1")
        Assert.Equal("1", celle(102).Text)
        Assert.StartsWith("3. Ora moltiplichi", schermo.MainForm.cons.Text)
        ' 14x3 gives 42: the 2 goes in first, the carried 1 sits at 102, and the 4 completes the
        ' product at 402.
        scrivi("4")
        Assert.Equal("4", celle(402).Text)
        Assert.Contains("finito", schermo.MainForm.cons.Text)
    End Sub

    <Fact>
    Sub una_cifra_sbagliata_e_un_errore_e_si_chiede_la_stessa_casella()
        apri(3)
        continua()
        Dim prima = attiva.errori
        scrivi("5")
        Assert.Equal(prima + 1, attiva.errori)
        Assert.Equal(2, sotto_es)
        Assert.Equal("", celle(403).Text)
        Assert.Equal(celle(403).Left, schermo.MainForm.curs.Left)
        ' The wrong 5 left cell 403 empty with the cursor on it, so the digits 2, 1 and 4 are
        ' typed again from the start.
        scrivi("214")
        Assert.Contains("finito", schermo.MainForm.cons.Text)
    End Sub

    <Fact>
    Sub nell_unita_36_il_risultato_di_125x4_si_scrive_dalle_unita()
        apri(36)
        vai(1, 3)
        ' Digits are typed from the units, so 005 reads back as 500 across cells 402 to 404.
        scrivi("005")
        Assert.Equal("500", celle(402).Text & celle(403).Text & celle(404).Text)
        Assert.Equal(4, ne)
    End Sub
End Class
