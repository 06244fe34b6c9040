''' <summary>
''' Reads the problem text that unit 36 shows and checks two things: it holds its own problem, and
''' it stops at that problem's last sentence.
''' </summary>
Public Class ProblemiTest
    Private Function testo_mostrato() As String
        ' Single throws unless exactly one RichTextBox is visible.
        Return schermo.MainForm.Controls.OfType(Of RichTextBox).Single(Function(r) r.Visible).Text
    End Function

    <Fact>
    Sub il_problema_della_botte_appare_nell_unita_36()
        apri(36)
        Dim testo = testo_mostrato()
        Assert.Contains("4 damigiane da 125 litri", testo)
        Assert.Contains("ettolitri", testo)
    End Sub

    <Fact>
    Sub un_testo_finisce_al_suo_segno_di_fine_e_non_al_blocco_seguente()
        apri(36)
        Dim testo = testo_mostrato()
        Assert.DoesNotContain("probl_24", testo)
        Assert.DoesNotContain("f.i.n.e", testo)
        Assert.DoesNotContain("autocisterna", testo)
        Assert.EndsWith("A quanti ettolitri corrispondono?", testo)
    End Sub
End Class
