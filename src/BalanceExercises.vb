''' <summary>
''' Runs a set of Italian exercises on a balance scale and the weight units grammo, decagrammo,
''' ettogrammo and chilogrammo, sharing module-level state with the rest of the program. prep_int
''' marks exercises 1 to 9 as enabled and 10 to 13 as off, resets the position counters and hands
''' over to prep_intervento. ritorno uses esercx to pick which esercizioNN runs and updates the
''' remaining-count label. Each exercise does anything only when ne is 1: when sotto_es is 1 and
''' Memorizza returns "inizio", it draws the prompt, picture, questions and answer controls and then
''' registers the answer key; when sotto_es is above 1, it only calls the checker again. inizio
''' either calls p_schermo or, when rit is visible, clears the screen and re-enters ritorno.
''' </summary>
Module BalanceExercises

    ''' <summary>
    ''' The eight answer strings form four consecutive pairs, one pair per question. The key {1, 4,
    ''' 5, 7} picks one item from each pair: "Sì" for question 1, "Un decagrammo" (option 4) for the
    ''' left cylinder, "Un grammo" (option 5) for each right cylinder, and "10" (option 7) grams per
    ''' decagram.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' Memorizza is called with only its twelfth argument set, True. Only the
                        ' "inizio" result draws the exercise, so any other return value leaves the
                        ' screen unchanged for this sub-step.
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                p_cons8("Sui piatti di questa bilancia ci sono dei cilindri di legno. Osserva i simboli scritti sui cilindri che indicano il peso e scegli la risposta giusta per ogni domanda (la matita è stata disegnata per far vedere le proporzioni).", 100, 12, 10, 9, True, "", 1)

                                p_im3_6_bis({140}, {320}, {279}, {0.6}, {0}, {True})


                                ' The four questions are placed with calc_posx and calc_posy using
                                ' four rows and column 1, and the font size is 14 multiplied by
                                ' rsh. The answer controls below use the same row count and step
                                ' of 65 with column 2, so each question lines up with its pair of
                                ' options.
                                p_l1_11({30}, {558}, {"Sui due piatti della bilancia c'è lo stesso peso?", "Quanto pesa il cilindro sul piatto di sinistra?", "Quanto pesa ogni cilindro sul piatto di destra?", "Quanti grammi ci vogliono per fare un decagrammo?"}, calc_posx(1, 200, 4, 1), calc_posy(340, 65, 4, 1), {New System.Drawing.Font("arial", 14 * rsh, FontStyle.Bold)}, {1}, {0}, {Color.Yellow}, {Color.Transparent})

                                p_c_6({30}, {250}, calc_posx(5, 270, 4, 2), calc_posy(365, 65, 4, 2), 12, {"Sì, perchè sono in equilibrio", "No", "Un grammo", "Un decagrammo", "Un grammo", "Un decagrammo", "10", "100"})
                                ' The key is registered only after every control has been created.
                                ' The True flag is passed the same way in the repeated call used
                                ' for later sub-steps of the other exercises.
                                att_risposte_c({1, 4, 5, 7}, True)


                        End Select
                    Case Is > 1
                        ' Unlike exercises 2 and 3, this branch passes 0 and 0 rather than
                        ' repeating the key list.
                        att_risposte_c(0, 0)

                End Select

        End Select


    End Sub
    Private Sub esercizio02()


        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Sul braccio sinistro della bilancia c'è un cilindro di acciaio e sull'altro braccio ci sono dei cilindri di legno. Osserva i simboli scritti sui cilindri che indicano il peso e scegli la risposta giusta per ogni domanda.", 100, 12, 10, 9, True, "", 1)

                                p_im3_6_bis({140}, {280}, {280}, {0.6}, {0}, {True})

                                p_l1_11({30}, {558}, {"Sui due piatti della bilancia c'è lo stesso peso?", "Quanto pesa il cilindro sul piatto di sinistra?",
                                    "Quanto pesa ogni cilindro sul piatto di destra?", "Quanti decagrammi ci vogliono per fare un ettogrammo?"}, calc_posx(1, 200, 4, 1),
                                    calc_posy(340, 65, 4, 1), {New System.Drawing.Font("arial", 14 * rsh, FontStyle.Bold)}, {1}, {0}, {Color.Yellow}, {Color.Transparent})


                                p_c_6({30}, {250}, calc_posx(5, 270, 4, 2), calc_posy(365, 65, 4, 2), 12, {"Sì, perchè sono in equilibrio", "No", "Un ettogrammo", "Un decagrammo", "Un ettogrammo", "Un decagrammo", "10", "100"})
                                ' Same pairing as exercise 1, one level up. The key picks "Sì",
                                ' then "Un ettogrammo" (option 3) for the left cylinder, "Un
                                ' decagrammo" (option 6) for each right cylinder, and "10"
                                ' decagrams per ettogrammo.
                                att_risposte_c({1, 3, 6, 7}, True)


                        End Select


                    Case Is > 1
                        ' This later sub-step re-registers the same key without redrawing
                        ' anything, because the drawing happens only under "inizio".
                        att_risposte_c({1, 3, 6, 7}, True)

                End Select

        End Select
    End Sub
    Private Sub esercizio03()

        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                p_cons8("Sui due bracci della bilancia ci sono dei cilindri di diversa grandezza. Osserva i simboli scritti su di essi che indicano il peso e scegli la risposta giusta per ogni domanda.", 100, 12, 10, 9, True, "", 1)

                                p_im3_6_bis({140}, {280}, {281}, {0.8}, {0}, {True})


                                p_l1_11({30}, {558}, {"Su i due piatti della bilancia c'è lo stesso peso?", "Quanto pesa il cilindro sul piatto di sinistra?", "Quanto pesa ogni cilindro sul piatto di destra?", "Quanti ettogrammi ci vogliono per fare un chilogrammo?"}, calc_posx(1, 200, 4, 1), calc_posy(340, 65, 4, 1), {New System.Drawing.Font("arial", 14 * rsh, FontStyle.Bold)}, {1}, {0}, {Color.Yellow}, {Color.Transparent})


                                p_c_6({30}, {250}, calc_posx(5, 270, 4, 2), calc_posy(365, 65, 4, 2), 12, {"Sì, perchè sono in equilibrio", "No", "Un chilogrammo", "Un ettogrammo", "Un chilogrammo", "Un ettogrammo", "10", "100"})
                                ' The key {1, 3, 6, 7} here means "Sì", "Un chilogrammo" on the
                                ' left, "Un ettogrammo" on each right cylinder and "10" ettogrammi
                                ' per chilogrammo. It is the same index pattern as exercise 2,
                                ' shifted up one unit.
                                att_risposte_c({1, 3, 6, 7}, True)


                        End Select


                    Case Is > 1
                        att_risposte_c({1, 3, 6, 7}, True)

                End Select

        End Select
    End Sub
    Private Sub esercizio04()

        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' This is the only exercise that loads a reading text before its
                                ' questions. spieg_scrivi_tab_t_3 is passed here as the help
                                ' argument, where most other exercises pass an empty string or
                                ' spieg_ass_im.
                                p_cons8("Leggi il seguente testo e poi rispondi alle domande.", 80, 14, 10, 9, True, spieg_scrivi_tab_t_3, 1)

                                p_rtb2(160, 560, 0, 80, Color.GreenYellow, "probl_43", "f.i.n.e.43")


                                p_im3_6({10}, {480}, {282}, {0.9}, {0}, {True})

                                p_t_7_bis({30}, {550}, calc_posx(5, 68, 3, 1), calc_posy(490, 35, 3, 1), {"Quanti grammi ci vogliono per fare un decagrammo?     ", "Quanti grammi ci vogliono per fare un ettogrammo?    ", "Quanti grammi ci vogliono per fare un chilogrammo?     "}, {12}, {Color.Yellow})


                                ' The expected written answers "10", "100" and "1000" match the
                                ' three questions in order, and the list {1, 2, 3} ties each
                                ' answer to its field.
                                att_scrivi_tab_ucase_t_3({"10", "100", "1000"}, {1, 2, 3}, tt, True)

                        End Select


                    Case Is > 1
                        ' For later sub-steps the checker is called with four zero arguments
                        ' instead of the answer lists.
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)

                End Select

        End Select
    End Sub

    Private Sub esercizio05()

        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Metti questi cilindri a fianco del rispettivo cartellino che ne indica il peso.", 70, 14, 10, 9, True, spieg_ass_im, 3)
                                ' The four labels each start with two line feeds. The image list
                                ' 283 to 286 supplies the four cylinder pictures in the same count
                                ' as the labels.
                                p_ass_vert_im_11(10, 75, 200, 100, 130, 350, 130, 0.7, 16, {vbLf + vbLf + "Grammo", vbLf + vbLf + "Decagrammo", vbLf + vbLf + "Ettogrammo", vbLf + vbLf + "Chilogrammo"}, {283, 284, 285, 286}, {Color.Yellow})


                                ' The key lists the labels in reverse order, {4, 3, 2, 1}, against
                                ' the image order, so matching in the same order as the list would
                                ' be wrong.
                                att_ass_im({4, 3, 2, 1}, True)
                        End Select

                    Case Is > 1
                        att_ass_im({4, 3, 2, 1}, True)

                End Select

        End Select
    End Sub
    Private Sub esercizio06()


        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Metti in ordine queste unità di misura dalla più piccola alla più grande.", 70, 14, 10, 9, True, spieg_ass_im, 3)
                                ' The right-hand words are deliberately shuffled, with grammo
                                ' third and the only one coloured magenta. Reading the key as
                                ' entry j giving the left label for right word j, {2, 3, 1, 4}
                                ' gives decagrammo 2, ettogrammo 3, grammo 1 and chilogrammo 4,
                                ' which is the smallest-to-largest order.
                                p_ass_vert_l2_12(50, 130, 50, 200, 35, 300, 100, 18, {"1", "2", "3", "4"}, {"decagrammo", "ettogrammo", "grammo", "chilogrammo"}, {Color.Yellow}, {Color.Green, Color.Green, Color.Magenta, Color.Green})

                                att_ass_l2({2, 3, 1, 4})

                        End Select
                    Case Is > 1
                        att_ass_l2({2, 3, 1, 4})

                End Select

        End Select

    End Sub
    Private Sub esercizio07()

        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Per ogni unità di misura esiste un simbolo, che è più breve da scrivere. Individua il simbolo  e mettilo accanto alla relativa unità di misura.", 90, 14, 10, 9, True, spieg_ass_im, 3)

                                ' The symbols are shuffled as dag, g, kg, hg, with g in magenta.
                                ' Using the same reading of the key as exercise 6, {2, 1, 4, 3}
                                ' sends dag to decagrammo, g to grammo, kg to chilogrammo and hg
                                ' to ettogrammo.
                                p_ass_vert_l2_12(50, 130, 200, 70, 35, 300, 100, 18, {"grammo", "decagrammo", "ettogrammo", "chilogrammo"}, {"dag", "g", "kg", "hg"}, {Color.Yellow}, {Color.Green, Color.Magenta, Color.Green, Color.Green})

                                att_ass_l2({2, 1, 4, 3})

                        End Select

                    Case Is > 1
                        att_ass_l2({2, 1, 4, 3})

                End Select

        End Select
    End Sub
    Private Sub esercizio08()


        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Metti in ordine questi simboli dal minore al maggiore.", 90, 14, 10, 9, True, spieg_ass_im, 3)
                                ' The key {1, 3, 2, 4} ranks the shuffled symbols g, hg, dag, kg
                                ' as positions 1, 3, 2 and 4, which gives the order g < dag < hg <
                                ' kg.
                                p_ass_vert_l2_12(150, 130, 70, 70, 35, 200, 100, 18, {"1", "2", "3", "4"}, {"g", "hg", "dag", "kg"}, {Color.Yellow}, {Color.Magenta, Color.Green, Color.Green, Color.Green})
                                att_ass_l2({1, 3, 2, 4})

                        End Select

                    Case Is > 1
                        att_ass_l2({1, 3, 2, 4})

                End Select

        End Select

    End Sub

    Private Sub esercizio09()


        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        Select Case Memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Scrivi vicino ad ogni simbolo il nome dell'unità di misura che rappresenta.", 80, 14, 10, 9, True, spieg_scrivi_tab_t_3, 1)
                                ' There are four symbol fields on four rows, and the field font
                                ' size is 24. The checker below expects the full unit names in the
                                ' same order as the symbols.
                                p_t_7({50}, {340}, calc_posx(110, 68, 4, 1), calc_posy(150, 100, 4, 1), {"  g = ", " dag = ", " hg = ", " kg = "}, 24, {Color.Yellow})
                                att_scrivi_tab_t_3({"grammo", "decagrammo", "ettogrammo", "chilogrammo"}, {1, 2, 3, 4}, tt, True)

                        End Select

                    Case Is > 1
                        att_scrivi_tab_t_3(0, 0, 0, 0)

                End Select

        End Select
    End Sub
    Private Sub esercizio10()







    End Sub
    Private Sub esercizio11()






    End Sub
    Private Sub esercizio12()






    End Sub
    Private Sub esercizio13()






    End Sub


    '**********************************************************************
    Public Sub inizio()


        ' When rit is hidden, only p_schermo runs. When rit is visible, n_intervento is reset and
        ' the screen is cleared before the current exercise is drawn again through ritorno.
        If MainForm.rit.Visible = False Then
            p_schermo()
        Else
            If MainForm.rit.Visible = True Then
                n_intervento = 0
                scarica_tutto()
                ritorno()

            End If
        End If

    End Sub

    '**********************************************************************
    Public Sub prep_int()
        ' Only slots 1 to 9 are set to 1. Slots 10 to 13 are set to 0, which matches esercizio10
        ' to esercizio13 having empty bodies.
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 1
        eserc(5) = 1
        eserc(6) = 1
        eserc(7) = 1
        eserc(8) = 1
        eserc(9) = 1
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        eserc(13) = 0

        ' ritorno uses ult_eserc to compute the remaining-count label, so it must equal the
        ' highest enabled exercise.
        ult_eserc = 9



        ' The start position is set to exercise 1, sub-step 1, before prep_intervento is called,
        ' so that prep_intervento sees a fresh state.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        prep_intervento()
    End Sub

    Public Sub ritorno_int()

        ritorno()


    End Sub

    '**********************************************************************
    '**********************************************************************
    '**********************************************************************
    ' INIZIO ESERCIZI CICLABILI
    '**********************************************************************
    '**********************************************************************
    '**********************************************************************

    Private Sub ritorno()


        ' The label shows how many exercises are left after the current one, converted implicitly
        ' to text. For example, esercx 1 gives 9 - 1 = 8, and esercx 9 gives 0.
        MainForm.conta_es.text = ult_eserc - esercx
        ' A value of esercx outside 1 to 13 matches no case, so nothing is drawn apart from the
        ' label update.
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
            Case 13
                esercizio13()
        End Select

    End Sub


End Module
