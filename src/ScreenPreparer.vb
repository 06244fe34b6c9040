''' <summary>Lays out the unit screen and the timed-table prompts.</summary>
Module ScreenPreparer
    ''' <summary>The unit screen: the menu goes, rit, Continua, the counter and the mistake message show.</summary>
    Public Sub p_schermo()
        scarica_tutto()
        MainForm.rit.SetBounds(700 * rs, 555 * rsh, 90 * rs, 30 * rsh)
        MainForm.continua.SetBounds(590 * rs, 555 * rsh, 100 * rs, 30 * rsh)
        MainForm.conta_es.Location = New Point(560 * rs, 562 * rsh)
        ' The mistake message stands under the explanation, in the right column where no unit
        ' puts its boxes.
        MainForm.messaggio.SetBounds(570 * rs, 490 * rsh, 225 * rs, 60 * rsh)
        MainForm.tempo.Location = New Point(300 * rs, 100 * rsh)
        MainForm.rit.Visible = True
        MainForm.continua.Visible = True
        MainForm.messaggio.Visible = True
        attiva.errori_esercizio = 0
    End Sub

    ''' <summary>Lays out the unit screen and shows its first step.</summary>
    Public Sub prep_intervento()
        p_schermo()
        entrata.ritorno()
    End Sub

    ' The boxes of the timed table, in the order of its prompts.
    Friend caselle_vel As New List(Of TextBox)

    ''' <summary>The ten prompts of a timed table in a column, each with a box for the product.</summary>
    Public Sub p_calc_vel(ByVal domande As String(), ByVal larghezza As Integer)
        caselle_vel.Clear()
        For i = 0 To domande.Length - 1
            Dim domanda = prossimo(lt)
            mostra(domanda, 20, 100 + i * 42, larghezza, 36, domande(i))
            Dim c = prossimo(tt)
            mostra(c, 25 + larghezza, 100 + i * 42, 80, 36, "")
            domanda.Font = New Font("arial", 14 * rst, FontStyle.Bold)
            c.Font = domanda.Font
            caselle_vel.Add(c)
        Next
    End Sub
End Module
