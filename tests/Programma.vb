<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Shows the program's window once, as Sub Main does; its Load runs partenza.</summary>
Module Programma
    Function schermo() As MathExercises.My.MyProject.MyForms
        Return MathExercises.My.MyProject.Forms
    End Function

    Sub avvia()
        If Not schermo.MainForm.Visible Then schermo.MainForm.Show()
        n_intervento = -1
        comincia()
    End Sub

    ''' <summary>Opens a unit from its menu button.</summary>
    Sub apri(ByVal unita As Integer)
        avvia()
        ct(Array.IndexOf(InterventionMinusOne.unita, unita) + 1).PerformClick()
    End Sub

    ''' <summary>Goes to a step of the open unit, as the engine does between exercises.</summary>
    Sub vai(ByVal esercizio As Integer, Optional ByVal passo As Integer = 1)
        If esercizio <> esercx Then scarica_es()
        esercx = esercizio
        ne = passo
        sotto_es = 1
        entrata.ritorno()
    End Sub

    ''' <summary>Continua, which runs the same check as Invio.</summary>
    Sub continua()
        schermo.MainForm.continua.PerformClick()
    End Sub

    ''' <summary>Types a text into a box and presses Invio.</summary>
    Sub scrivi(ByVal c As TextBox, ByVal testo As String)
        c.Text = testo
        continua()
    End Sub

    ''' <summary>Types the answer in place of a sentence's dots and presses Invio.</summary>
    Sub puntini(ByVal c As TextBox, ByVal risposta As String)
        c.Text = Replace(c.Text, ".......", risposta)
        continua()
    End Sub

    ''' <summary>Types characters on the squared grid.</summary>
    Sub griglia(ByVal caratteri As String)
        For Each ch In caratteri
            attiva.tasto(ch)
        Next
    End Sub

    ''' <summary>Writes an answer at the end of each of the given boxes and presses Invio.</summary>
    Sub righe(ByVal caselle As IEnumerable(Of TextBox), ParamArray risposte As String())
        For Each r In caselle.Zip(risposte, Function(c, t) New With {c, t})
            r.c.Text &= r.t
        Next
        continua()
    End Sub

    ''' <summary>Drags each item of the matching beside its card.</summary>
    Sub accosta(ParamArray chiave As Integer())
        For i = 0 To chiave.Length - 1
            voci(i).Location = New Point(carte(chiave(i) - 1).Right + 4, carte(chiave(i) - 1).Top)
        Next
        continua()
    End Sub

    ''' <summary>Ticks exactly the choices at the given 1-based positions and presses Invio.</summary>
    Sub spunta(ParamArray giuste As Integer())
        For i = 0 To scelte.Count - 1
            scelte(i).Checked = giuste.Contains(i + 1)
        Next
        continua()
    End Sub

    ''' <summary>The closing panel of the first exercise: its Continua brings the second.</summary>
    Sub viene_il_secondo_esercizio()
        Assert.Equal(1, esercx)
        continua()
        Assert.Equal(2, esercx)
        Assert.Equal(1, ne)
    End Sub

    ''' <summary>A click of the mouse on a control.</summary>
    Sub clicca(ByVal c As Control)
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Function visibili(Of T As Control)(ByVal v As T()) As Integer
        Return v.Skip(1).Count(Function(c) c.Visible)
    End Function
End Module
