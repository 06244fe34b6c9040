''' <summary>Lays out the unit screen and the timed-table prompts.</summary>
Module ScreenPreparer
    ''' <summary>The unit screen: the menu goes, rit, Continua and the counter show.</summary>
    Public Sub p_schermo()
        scarica_tutto()
        MainForm.rit.SetBounds(700 * rs, 555 * rsh, 90 * rs, 30 * rsh)
        MainForm.continua.SetBounds(590 * rs, 555 * rsh, 100 * rs, 30 * rsh)
        MainForm.conta_es.Location = New Point(560 * rs, 562 * rsh)
        MainForm.messaggio.Location = New Point(10 * rs, 562 * rsh)
        MainForm.rit.Visible = True
        MainForm.continua.Visible = True
    End Sub

    ''' <summary>Lays out the unit screen and shows its first step.</summary>
    Public Sub prep_intervento()
        p_schermo()
        entrata.ritorno()
    End Sub

    ''' <summary>The ten prompts of a timed table in a column, each with a box for the product.</summary>
    Public Sub p_calc_vel(ByVal domande As String(), ByVal larghezza As Integer)
        For i = 0 To domande.Length - 1
            Dim y = (100 + i * 42) * rsh
            With prossimo(lt)
                .Text = domande(i)
                .Font = New Font("arial", 14 * rst, FontStyle.Bold)
                .SetBounds(20 * rs, y, larghezza * rs, 36 * rsh)
                .Visible = True
            End With
            With prossimo(tt)
                .Font = New Font("arial", 14 * rst, FontStyle.Bold)
                .SetBounds((25 + larghezza) * rs, y, 80 * rs, 36 * rsh)
                .Visible = True
                .BringToFront()
            End With
        Next
    End Sub
End Module
