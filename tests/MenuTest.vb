''' <summary>
''' Checks the menu that avvia brings up, with one visible button per unit and 21 in all. It also
''' checks the round trip of opening a unit from its button and coming back through rit.
''' </summary>
Public Class MenuTest
    <Fact>
    Sub partenza_mostra_il_menu_con_un_pulsante_per_unita()
        avvia()
        Assert.Equal(21, visibili(ct))
        Assert.Equal(contenuto(8), ct(3).Text)
        Assert.False(schermo.MainForm.rit.Visible)
    End Sub

    <Fact>
    Sub un_clic_apre_l_unita_e_rit_riporta_al_menu()
        avvia()
        Dim b = ct.First(Function(c) c IsNot Nothing AndAlso c.Text = "Calcolo - Numerare per 10, 20,30")
        b.PerformClick()
        Assert.Equal(8, n_intervento)
        Assert.Equal(6, ult_eserc)
        Assert.True(schermo.MainForm.rit.Visible)
        Assert.Equal(0, visibili(ct))
        schermo.MainForm.rit.PerformClick()
        Assert.Equal(-1, n_intervento)
        Assert.Equal(21, visibili(ct))
    End Sub
End Class
