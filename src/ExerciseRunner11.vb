''' <summary>
''' Runs four fixed two-operation word problems, each split into five steps: set up the problem
''' screen, type the first operation, type the second operation, complete the answer sentence, and
''' close. prep_int seeds the exercise table and the shared counters esercx, ne and sotto_es. inizio
''' and ritorno_int both lead into ritorno, which picks the exercise routine from esercx. Each
''' routine then picks its step from ne and its sub-step from sotto_es. On sub-step 1 a step does
''' its setup only when memorizza returns "inizio"; any later sub-step repeats just the activation
''' call for that step.
''' </summary>
Module ExerciseRunner11
    ''' <summary>
    ''' First problem: the expected operations are 14+10=24, then 24:4=6, so the answer typed in
    ''' step 4 is 6. Each ne case is one step. Inside it, sotto_es 1 builds the step and any larger
    ''' sotto_es only re-enters the activation call. A ne outside 1 to 5, or a sotto_es of 0 or
    ''' below, matches no case and does nothing.
    ''' </summary>
    Private Sub esercizio01() '2 operazioni
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' Every argument is Nothing except the twelfth, which is True. The whole
                        ' setup, including the activation call, runs only when the returned string
                        ' is "inizio"; any other result leaves this sub-step without effect.
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Risolvi questo problema a due operazioni. Premi 'Continua' per comunciare."
                            ' Step 1 of all four problems uses these same layout values; only the
                            ' text names passed to p_rtb2 and the answer sentence change from
                            ' problem to problem.
                            prep_cons.p_cons8(m, 80, 14, 12, 1, True, "", 3) 'm_f, y, x_1, x_2, col, se_al,testo)
                            'Prepara rtbox_1
                            prep_rtbox.p_rtb2(120, 560, 0, 80, Color.Yellow, "probl_37", "f.i.n.e.37")
                            ' Color.White and the paired two-entry arrays ({1, 1}, {350, 400}, two
                            ' empty strings) go with the first and second white card that steps 2
                            ' and 3 address by index 1 and 2.
                            prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                            ' The text after the dotted gap, " gruppi.", is the same suffix that
                            ' step 4 passes with the answer 6, so the sentence and the completed
                            ' card must be kept in step if either changes.
                            prep_tx.p_t_7({34}, {558}, {1}, {520}, {" Si sono formati ....... gruppi."}, 14, {Color.Yellow})
                            prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazioni ", "Risposta"}, 10, {Color.LightCyan})
                            ' Step 1 activates no typing; the message asks the learner to press
                            ' 'Continua' to go on.
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        ' A repeated entry into step 1 rebuilds nothing and only repeats
                        ' att_niente.
                        attiva.att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Scrivi nel primo cartellino bianco la prima operazione con il risultato e poi premi 'Invio'."
                            prep_cons.p_cons1(m)
                            ' Two accepted strings are given because addition commutes: 14+10=24
                            ' and 10+14=24 both give the sum that step 3 divides. The trailing 1
                            ' selects the first white card.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"14+10=24", "10+14=24"}, 1)
                        End If
                    Case Is > 1
                        ' Later sub-steps pass 0, 0 in place of the answer array and card index,
                        ' which are supplied only on sub-step 1.
                        attiva_scrivi.att_scrivi_etich_mult_t2_2(0, 0)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Scrivi nel secondo cartellino bianco la seconda operazione con il risultato e poi premi 'Invio'."
                            prep_cons.p_cons1(m)
                            ' Division does not commute, so the one valid form 24:4=6 is listed
                            ' twice to keep the two-entry array shape; 2 selects the second card.
                            ' The 24 is the result typed in step 2.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"24:4=6", "24:4=6"}, 2)
                        End If
                    Case Is > 1
                        ' Same repeat call as in step 2, with no answers or card index.
                        attiva_scrivi.att_scrivi_etich_mult_t2_2(0, 0)
                End Select
            Case 4
                'Completa le risposte nei cartellini bianchi
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Completa il cartellino con la  risposta."
                            Dim m1 As String = "Completare la risposta digitando i caratteri appropriati. " _
                            & "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            ' Unlike the other steps, this one shows two messages: a short prompt
                            ' and the typing instructions.
                            prep_cons.p_cons3(m, m1, 1)
                            ' The expected answer equals the second operation's result: 24:4 gives
                            ' 6.
                            Dim k As String = "6"
                            ' tt(1) is handed on unchanged as an Object to the completion call.
                            Dim mex As Object = tt(1)
                            ' The suffix " gruppi." matches the end of the step 1 sentence. 7 and
                            ' False are the same in all four problems.
                            vecchie.att_scrivi_etich_mezzo_t(k, mex, " gruppi.", 7, False)
                        End If
                    Case Is > 1
                        ' Later sub-steps repeat the identical call, so k, mex and the suffix here
                        ' must match the sub-step 1 branch above.
                        Dim mex As Object = tt(1)
                        Dim k As String = "6"
                        vecchie.att_scrivi_etich_mezzo_t(k, mex, " gruppi.", 7, False)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' Final step: a closing message and no typing activated.
                            Dim m As String = "Il problema  è finito, puoi procedere."
                            prep_cons.p_cons1(m)
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        ' Repeated entries into the last step only call att_niente again.
                        attiva.att_niente()
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Second problem, with the same five-step shape as esercizio01: 11+10=21, then 21:7=3, with
    ''' the answer 3 in step 4.
    ''' </summary>
    Private Sub esercizio02() '2 operazioni
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Risolvi questo problema a due operazioni. Premi 'Continua' per comunciare."
                            prep_cons.p_cons8(m, 80, 14, 12, 1, True, "", 3) 'm_f, y, x_1, x_2, col, se_al,testo)
                            'Prepara rtbox_1
                            prep_rtbox.p_rtb2(120, 560, 0, 80, Color.Yellow, "probl_38", "f.i.n.e.38")
                            prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                            ' The closing " mazzetti." is the suffix that step 4 passes with the
                            ' answer 3.
                            prep_tx.p_t_7({34}, {558}, {1}, {520}, {" Ho fatto ....... mazzetti."}, 14, {Color.Yellow})
                            prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazioni ", "Risposta"}, 10, {Color.LightCyan})
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Scrivi nel primo cartellino bianco la prima operazione con il risultato e poi premi 'Invio'."
                            prep_cons.p_cons1(m)
                            ' Both orders of the addition are accepted: 11+10=21 and 10+11=21.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"11+10=21", "10+11=21"}, 1)
                        End If
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2(0, 0)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Scrivi nel secondo cartellino bianco la seconda operazione con il risultato e poi premi 'Invio'."
                            prep_cons.p_cons1(m)
                            ' 21 from the first card divided by 7 gives 3. The single valid form
                            ' fills both entries.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"21:7=3", "21:7=3"}, 2)
                        End If
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2(0, 0)
                End Select
            Case 4
                'Completa le risposte nei cartellini bianchi
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Completa il cartellino con la  risposta."
                            Dim m1 As String = "Completare la risposta digitando i caratteri appropriati. " _
                            & "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            prep_cons.p_cons3(m, m1, 1)
                            ' 3 is the result of 21:7, the second operation.
                            Dim k As String = "3"
                            Dim mex As Object = tt(1)
                            vecchie.att_scrivi_etich_mezzo_t(k, mex, " mazzetti.", 7, False)
                        End If
                    Case Is > 1
                        ' Same arguments as the sub-step 1 branch, only declared in a different
                        ' order.
                        Dim k As String = "3"
                        Dim mex As Object = tt(1)
                        vecchie.att_scrivi_etich_mezzo_t(k, mex, " mazzetti.", 7, False)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Il problema  è finito, puoi procedere."
                            prep_cons.p_cons1(m)
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Third problem: subtraction first, 28-4=24, then 24:4=6, with the answer 6 in step 4.
    ''' </summary>
    Private Sub esercizio03() '2 operazioni
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Risolvi questo problema a due operazioni. Premi 'Continua' per comunciare."
                            prep_cons.p_cons8(m, 80, 14, 12, 1, True, "", 3) 'm_f, y, x_1, x_2, col, se_al,testo)
                            'Prepara rtbox_1
                            prep_rtbox.p_rtb2(120, 560, 0, 80, Color.Yellow, "probl_39", "f.i.n.e.39")
                            prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                            ' The closing " margherite." is the suffix step 4 passes with the
                            ' answer 6.
                            prep_tx.p_t_7({34}, {558}, {1}, {520}, {" In ogni vaso ho messo ....... margherite."}, 14, {Color.Yellow})
                            prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazioni ", "Risposta"}, 10, {Color.LightCyan})
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Scrivi nel primo cartellino bianco la prima operazione con il risultato e poi premi 'Invio'."
                            prep_cons.p_cons1(m)
                            ' Subtraction does not commute, so the same string fills both entries,
                            ' unlike the addition first steps of esercizio01 and esercizio02.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"28-4=24", "28-4=24"}, 1)
                        End If
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2(0, 0)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Scrivi nel secondo cartellino bianco la seconda operazione con il risultato e poi premi 'Invio'."
                            prep_cons.p_cons1(m)
                            ' Same second operation and card as in esercizio01, since the first
                            ' step here also yields 24.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"24:4=6", "24:4=6"}, 2)
                        End If
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2(0, 0)
                End Select
            Case 4
                'Completa le risposte nei cartellini bianchi
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Completa il cartellino con la  risposta."
                            Dim m1 As String = "Completare la risposta digitando i caratteri appropriati. " _
                            & "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            prep_cons.p_cons3(m, m1, 1)
                            ' 6 is the result of 24:4.
                            Dim k As String = "6"
                            Dim mex As Object = tt(1)
                            vecchie.att_scrivi_etich_mezzo_t(k, mex, " margherite.", 7, False)
                        End If
                    Case Is > 1
                        Dim k As String = "6"
                        Dim mex As Object = tt(1)
                        vecchie.att_scrivi_etich_mezzo_t(k, mex, " margherite.", 7, False)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Il problema  è finito, puoi procedere."
                            prep_cons.p_cons1(m)
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        ' Repeated entries into the last step only call att_niente again.
                        attiva.att_niente()
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Fourth problem: division first, 27:3=9, then 9-4=5, with the answer 5 in step 4.
    ''' </summary>
    Private Sub esercizio04() '2 operazioni
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Risolvi questo problema a due operazioni. Premi 'Continua' per comunciare."
                            prep_cons.p_cons8(m, 80, 14, 12, 1, True, "", 3) 'm_f, y, x_1, x_2, col, se_al,testo)
                            'Prepara rtbox_1
                            prep_rtbox.p_rtb2(120, 560, 0, 80, Color.Yellow, "probl_40", "f.i.n.e.40")
                            prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                            ' The closing " caramelle." is the suffix step 4 passes with the
                            ' answer 5.
                            prep_tx.p_t_7({34}, {558}, {1}, {520}, {" A Luca sono rimaste ....... caramelle."}, 14, {Color.Yellow})
                            prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazioni ", "Risposta"}, 10, {Color.LightCyan})
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Scrivi nel primo cartellino bianco la prima operazione con il risultato e poi premi 'Invio'."
                            prep_cons.p_cons1(m)
                            ' The first operation is a division, so its one form is repeated to
                            ' fill both entries.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"27:3=9", "27:3=9"}, 1)
                        End If
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2(0, 0)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Scrivi nel secondo cartellino bianco la seconda operazione con il risultato e poi premi 'Invio'."
                            prep_cons.p_cons1(m)
                            ' 9 from the first card minus 4 gives 5; subtraction also has one
                            ' valid form.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"9-4=5", "9-4=5"}, 2)
                        End If
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2(0, 0)
                End Select
            Case 4
                'Completa le risposte nei cartellini bianchi
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Completa il cartellino con la  risposta."
                            Dim m1 As String = "Completare la risposta digitando i caratteri appropriati. " _
                            & "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            prep_cons.p_cons3(m, m1, 1)
                            ' 5 is the result of 9-4, the second card's operation.
                            Dim k As String = "5"
                            Dim mex As Object = tt(1)
                            vecchie.att_scrivi_etich_mezzo_t(k, mex, " caramelle.", 7, False)
                        End If
                    Case Is > 1
                        Dim k As String = "5"
                        Dim mex As Object = tt(1)
                        ' Must match the sub-step 1 branch: answer 5, suffix " caramelle.".
                        vecchie.att_scrivi_etich_mezzo_t(k, mex, " caramelle.", 7, False)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim m As String = "Il problema  è finito, puoi procedere."
                            prep_cons.p_cons1(m)
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' esercizio05 through esercizio12 have empty bodies. eserc(5) to eserc(12) are 0 and ult_eserc
    ''' is 4, but ritorno still routes esercx 5 to 12 here, where nothing happens.
    ''' </summary>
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

    'Inizio la gestione della prova
    Public Sub inizio()
        ' When rit is hidden, the screen is prepared and the routine stops here. Because of that,
        ' the second test below only runs with rit visible.
        If MainForm.rit.Visible = False Then
            ScreenPreparer.p_schermo()
            Exit Sub
        End If
        If MainForm.rit.Visible = True Then
            ' n_intervento is reset and scarica_tutto runs before ritorno dispatches, so both
            ' happen before the current exercise's step routine is entered.
            n_intervento = 0
            ExerciseGenerator.scarica_tutto()
            ritorno()
        End If
    End Sub
    'Preparazione  degli interventi
    Public Sub prep_int()
        'inserire qua i valori da assegnare agli eserc1zi
        eserc(1) = 5
        ' eserc(1) to eserc(4) hold 5, the number of ne cases (1 to 5) that each of esercizio01 to
        ' esercizio04 handles. The entries from 5 on are 0 and their routines are empty.
        eserc(2) = 5
        eserc(3) = 5
        eserc(4) = 5 'Multipli
        eserc(5) = 0 'Divisori
        eserc(6) = 0 'Logaritmi
        eserc(7) = 0 'Cardinali
        eserc(8) = 0 'Razionali
        eserc(9) = 0 'Proporzione
        eserc(10) = 0 'Equazioni
        eserc(11) = 0 'Eqaz e Disequaz
        eserc(12) = 0 'Esponenziali

        'inserire qua il valore corrispondente all'ultimo esercizio sopra
        ult_eserc = 4
        'Quarta Classe teatro con schede bianche
        esercx = 1
        ' The counters start at 1, so a dispatch through ritorno with these values reaches the
        ' setup branch of esercizio01: esercx 1, ne 1, sotto_es 1.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        ' All counters are assigned before prep_intervento is called, so the call runs with the
        ' starting values in place.
        numi = 0
        'Prepara il primo intervento
        ScreenPreparer.prep_intervento()
    End Sub
    'Entra in un nuovo intervento
    Public Sub ritorno_int()
        ' Public entry that only forwards to the private ritorno, so code outside the module can
        ' re-enter the current step.
        ritorno()
    End Sub
    'Manda selezionando caso per caso
    Private Sub ritorno()
        ' The counter shows how many exercises remain after the current one. With ult_eserc 4 and
        ' esercx 1 the difference is 3; on esercizio04 it is 0.
        MainForm.conta_es.text = ult_eserc - esercx
        ' An esercx outside 1 to 12 matches no case, and nothing runs.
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
