Module MeasureExercises
    '********************************************
    '* INTERVENTO CORRENTE: MeasureExercises
    '********************************************

    '******************************************************************
    '* ESERCIZI
    '******************************************************************
    Private Sub esercizio01()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim a1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                    memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                    ' The exercise screen is built only when memorizza returns "inizio".
                    If a1 = "inizio" Then
                        p_cons8("Metti in ordine questi simboli delle unità di misura dal più piccolo al più grande.", 95, 18, 12, 9, True, spieg_ass_im, 3)
                        p_ass_vert_l2_12(30, 130, 50, 200, 40, 320, 80, 24, {"1", "2", "3", "4", "5", "6"}, {"centilitro", "litro", "decilitro", "millilitro", "ettolitro", "decalitro"}, {Color.Yellow}, {Color.GreenYellow, Color.Magenta, Color.GreenYellow, Color.GreenYellow, Color.Green, Color.Green})
                        ' Entry i is the rank of the i-th unit from smallest (1) to largest (6).
                        ' For example, centilitro is 2 and ettolitro is 6, following ml < cl < dl
                        ' < l < dal < hl.
                        att_ass_l2({2, 4, 3, 1, 6, 5})                 'assegna le posizioni corrette alle var_array delle linee e prepara la domanda che richiede di dire questa posizione numerica
                    End If
                ' Later sub-steps register the answers again without redrawing, so this array must
                ' stay identical to the one in Case 1.
                Case Is > 1
                    att_ass_l2({2, 4, 3, 1, 6, 5})
            End Select
        End If
    End Sub
    Private Sub esercizio02()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim a1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                    memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                    If a1 = "inizio" Then
                        p_cons8("Metti in ordine queste unità di misura dalla più piccola alla più grande.", 95, 18, 12, 9, True, spieg_ass_im, 3)
                        p_ass_vert_l2_12(130, 130, 50, 100, 40, 220, 80, 24, {"1", "2", "3", "4", "5", "6"}, {"dl", "ml", "l", "hl", "cl", "dal"}, {Color.Yellow}, {Color.GreenYellow, Color.GreenYellow, Color.Magenta, Color.Green, Color.GreenYellow, Color.Green})
                        ' Same ranking as esercizio01, applied to the symbols: dl = 3, ml = 1, l =
                        ' 4, hl = 6, cl = 2, dal = 5.
                        att_ass_l2({3, 1, 4, 6, 2, 5})                 'assegna le posizioni corrette alle var_array delle linee e prepara la domanda che richiede di dire questa posizione numerica
                    End If
                Case Is > 1
                    att_ass_l2({3, 1, 4, 6, 2, 5})
            End Select
        End If
    End Sub
    Private Sub esercizio03()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim a1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                    memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                    If a1 = "inizio" Then
                        p_cons8("Per ognuno di questi recipienti scegli l'unità di misura che più si avvicina alla loro capacità.", 95, 18, 12, 9, True, spieg_ass_im, 3)
                        p_ass_vert_l2_12(50, 130, 300, 80, 40, 400, 80, 20, {"siringa", "bicchiere", "tappo del dentifricio", "bottiglia", "tanica", "damigiana"}, {"1 dal", "1 dl", "1 ml", "1 l", "1 hl", "1 cl"}, {Color.Yellow}, {Color.GreenYellow, Color.GreenYellow, Color.Magenta, Color.Green, Color.GreenYellow, Color.Green})
                        ' Each entry belongs to one unit on the right and holds the number of the
                        ' matching container on the left. For example, entry 1 ("1 dal") is 5
                        ' (tanica), and entry 6 ("1 cl") is 1 (siringa).
                        att_ass_l2({5, 2, 3, 4, 6, 1})                 'assegna le posizioni corrette alle var_array delle linee e prepara la domanda che richiede di dire questa posizione numerica
                    End If
                Case Is > 1
                    att_ass_l2({5, 2, 3, 4, 6, 1})
            End Select
        End If
    End Sub
    Private Sub esercizio04()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim a1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                    If a1 = "inizio" Then
                        p_cons8("Su ognuna di queste righe ci sono 3 misure di capacità. Indica per ogni riga la maggiore delle 3 misure.",
                            110, 18, 10, 9, True, "", 2)
                        p_c_6({50}, {120}, calc_posx(30, 180, 6, 3), calc_posy(140, 70, 6, 3), 18, {"9 ml", "5 ml", "1 cl", "8 ml", "12 ml", "1 cl",
                              "2 cl", "8 ml", "17 ml", "7 dal", "8 dal", "1 hl",
                              "9 dl", "12 dl", "1 l", "1 hl", "200 l", "800 l"})
                        ' These are 1-based indexes into the 18 labels, one correct answer per row
                        ' of 3. For example, row 1 is 9 ml, 5 ml and 1 cl, so the answer is 3
                        ' because 1 cl = 10 ml. Row 6 is 1 hl = 100 l, 200 l and 800 l, so the
                        ' answer is 18.
                        att_risposte_c({3, 5, 7, 12, 14, 18}, True)    'passa il numero delle risposte corrette
                    End If
                Case Is > 1
                    att_risposte_c({3, 5, 7, 12, 14, 18}, True)    'passa il numero delle risposte corrette
            End Select
        End If
    End Sub
    Private Sub esercizio05()
    End Sub
    Private Sub esercizio06()
    End Sub
    Private Sub esercizio07()
    End Sub
    Private Sub esercizio08()
    End Sub
    Private Sub esercizio09()
    End Sub
    Private Sub esercizio10()
    End Sub
    Private Sub esercizio11()
    End Sub
    Private Sub esercizio12()
    End Sub

    '****************************************************************
    '*   INIZIO INTERVENTO e RITORNO INIZIO
    '*(nella funzione di prep_int e startint va aggiunta la riga relativa all'esercizio)
    '****************************************************************
    Public Sub inizio()
        If MainForm.rit.Visible = False Then
            p_schermo()
        ElseIf MainForm.rit.Visible = True Then
            n_intervento = 0
            ' The variables are unloaded before ritorno redraws the exercise at the current
            ' esercx.
            scarica_tutto()                              'scarica tutte le variabili diverse da quelle dichiarate in gen_inizializza
            ritorno()
        End If
    End Sub
    Public Sub prep_int()
        eserc(1) = 1                                    'variabili private delle pagine degli esercizi (vettori di dichiarazione).
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 1
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' This must equal the number of eserc entries set to 1 (1 to 4). Exercises 5 to 12 are set
        ' to 0 and have empty bodies.
        ult_eserc = 4                                     'variabile globale (eserc count per l'intervento)
        esercx = 1
        ne = 1                                              'primo settagio delle variabili globali
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' All the global counters above must be set before prep_intervento runs.
        prep_intervento()
    End Sub
    'mette in ritorno_int fisso la riga relativa all'integratore
    '(per gli altri interventi modifica nel numero della tabella e aggiunge le eventuali variabili dinamiche da conservare)
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Remaining count shown to the pupil. For example, with ult_eserc = 4 and esercx = 1 it
        ' shows 3, and at the last exercise it shows 0.
        MainForm.conta_es.text = ult_eserc - esercx            'inserisce il numero rimanente di esercizi fino alla fine
        ' If esercx is outside 1 to 12, no exercise is called.
        Select Case esercx
            Case 1
                esercizio01()
            Case 2
                esercizio02()
            Case 3
                esercizio03()
            Case 4
                esercizio04()
            Case 5
                esercizio05()
            Case 6
                esercizio06()
            Case 7
                esercizio07()
            Case 8
                esercizio08()
            Case 9
                esercizio09()
            Case 10
                esercizio10()
            Case 11
                esercizio11()
            Case 12
                esercizio12()
        End Select
    End Sub

End Module
