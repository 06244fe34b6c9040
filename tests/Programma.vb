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

    ''' <summary>A click of the mouse on a control.</summary>
    Sub clicca(ByVal c As Control)
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Function visibili(Of T As Control)(ByVal v As T()) As Integer
        Return v.Skip(1).Count(Function(c) c.Visible)
    End Function
End Module
