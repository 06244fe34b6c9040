''' <summary>
''' Runs three worded arithmetic problems, each needing two operations, as a series of screens the
''' pupil steps through. prep_int sets the counters to the first step of the first problem, then
''' calls prep_intervento. ritorno picks a problem routine from esercx, and that routine switches on
''' ne (the current step) and sotto_es (the sub-step). On the first sub-step of a step, a setup
''' block runs only when memorizza returns "inizio"; later sub-steps only repeat the call that takes
''' and checks input. Nothing in this module changes ne, sotto_es or esercx after prep_int, so
''' ritorno is re-entered with whatever values they hold.
''' </summary>
Module ExerciseRunner8
    ''' <summary>
    ''' First problem, in six steps on ne. Step 1 builds the screen, steps 2 and 3 check the two
    ''' operations, steps 4 and 5 check the two answers, and step 6 shows the closing message. The
    ''' expected numbers chain: 6x4=24 cards bought in all, then 24:3=8 for each of the 3 friends.
    ''' </summary>
    Private Sub esercizio01()
        ' The Select has no Case Else, so an ne of 0 or above 6 runs nothing.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The setup block runs only on sub-step 1, and only when memorizza returns
                        ' "inizio"; with any other return value this pass does nothing at all.
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons8("Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare.", 80, 14, 12, 1, True, "", 3)
                            p_rtb2(120, 560, 0, 80, Color.Yellow, "probl_21", "f.i.n.e.21")
                            p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                            ' Each sentence has a ....... gap for one numeric answer. The endings
                            ' " figurine." passed in steps 4 and 5 match the tails of these
                            ' sentences.
                            p_t_7({34}, {558}, {1, 1}, {520, 560}, {" I 3 amici comperano in tutto ....... figurine.",
                                                                    " Ad ognuno dei 3 amici spettano ....... figurine."}, 14,
                                {Color.Yellow})
                            p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                            ' Step 1 takes no typed input, and every later sub-step of it only
                            ' repeats att_niente.
                            att_niente()
                        End If
                    ' Case > 1 catches every sotto_es after the first, so repeated passes never
                    ' redraw the screen built above.
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons1("Scrivi nel primo cartellino bianco la prima operazione con il risultato e poi premi 'Invio'.")
                            ' The product is accepted in either factor order, 6x4=24 or 4x6=24.
                            ' The 1 matches the first white label that the prompt names.
                            att_scrivi_etich_mult_t2_3({"6x4=24", "4x6=24"}, 1, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mult_t2_3({"6x4=24", "4x6=24"}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons1("Scrivi nel secondo cartellino bianco la seconda operazione con il risultato e poi premi 'Invio'.")
                            ' Only one string is listed because division has no swapped form. The
                            ' 2 targets the second label, as the prompt says.
                            att_scrivi_etich_mult_t2_3({"24:3=8"}, 2, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mult_t2_3({"24:3=8"}, 2, True)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons3("Completa il cartellino con la prima risposta.",
                                "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                            ' 24 is the product checked in step 2.
                            att_scrivi_etich_mezzo_t("24", tt(1), " figurine.", 7, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("24", tt(1), " figurine.", 7, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons3("Completa il cartellino con la seconda risposta.",
                                "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                            ' 8 is the quotient from step 3: 24 cards shared among 3 friends.
                            att_scrivi_etich_mezzo_t("8", tt(2), " figurine.", 7, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("8", tt(2), " figurine.", 7, True)
                End Select
            ' The last step only shows the closing message and checks nothing.
            Case 6
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons1("Il problema  è finito, puoi procedere.")
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Second problem, with the same six-step layout as esercizio01. Here 12+16=28 primroses are
    ''' gathered, and then 28:4=7 go in each bunch.
    ''' </summary>
    Private Sub esercizio02()
        ' Any ne outside 1 to 6 matches no Case and does nothing.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons8("Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare.", 80, 14, 12, 1, True, "", 3)
                            p_rtb2(120, 560, 0, 80, Color.Yellow, "probl_22", "f.i.n.e.22")
                            p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                            p_t_7({34}, {558}, {1, 1}, {520, 560}, {" Luca e Paolo raccolgono in tutto ....... primule.",
                                                                    " In ogni mazzetto ci sono ....... primule."}, 14,
                                {Color.Yellow})
                            p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons1("Scrivi nel primo cartellino bianco la prima operazione con il risultato e poi premi 'Invio'.")
                            ' The addition is accepted in both orders, 12+16=28 or 16+12=28.
                            att_scrivi_etich_mult_t2_3({"12+16=28", "16+12=28"}, 1, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mult_t2_3({"12+16=28", "16+12=28"}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons1("Scrivi nel secondo cartellino bianco la seconda operazione con il risultato e poi premi 'Invio'.")
                            ' Both array entries hold the same string, so 28:4=7 is the only text
                            ' accepted.
                            att_scrivi_etich_mult_t2_3({"28:4=7", "28:4=7"}, 2, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mult_t2_3({"28:4=7", "28:4=7"}, 2, True)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons3("Completa il cartellino con la prima risposta.",
                                "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                            ' 28 is the sum checked in step 2.
                            att_scrivi_etich_mezzo_t("28", tt(1), " primule.", 7, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("28", tt(1), " primule.", 7, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons3("Completa il cartellino con la seconda risposta.",
                                "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                            ' 7 is the step-3 quotient: 28 split 4 to a bunch.
                            att_scrivi_etich_mezzo_t("7", tt(2), " primule.", 7, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("7", tt(2), " primule.", 7, True)
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons1("Il problema  è finito, puoi procedere.")
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Third problem, with seven steps, matching eserc(3) = 7. The subtraction is first typed
    ''' without its result, then worked in columns on a grid, then followed by the division and the
    ''' two answers. Chain: 52-25=27 chocolates still to share, then 27:3=9 for each of Mario's
    ''' friends.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons8("Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare.", 80, 14, 12, 1, True, "", 3)
                            p_rtb(120, 560, 0, 80, Color.Yellow, "probl_23", "f.i.n.e.23")
                            p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {""}, 18)
                            p_t_7({34}, {558}, {1, 1}, {520, 560}, New Object() {" Rimangono da distribuire ....... cioccolatini.",
                                                                    " Ad ogni amico di Mario spettano ....... cioccolatini."}, 14,
                                {Color.Yellow})
                            p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons1(
                                "Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'.")
                            ' Only the operation is wanted here, with or without the trailing =,
                            ' because the result 27 is produced on the grid in step 3.
                            att_scrivi_etich_mult_t2_3({"52-25=", "52-25"}, 1, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mult_t2_3({"52-25=", "52-25"}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                            ' Eight empty cells are set by pairing same-index entries of the two
                            ' integer arrays. This gives columns 2 to 5 on row 2 and on row 3.
                            p_operaz(300, 300, 30, 30, 5, 5, {"", "", "", "", "", "", "", ""}, {2, 3, 4, 5, 2, 3, 4, 5},
                                {2, 2, 2, 2, 3, 3, 3, 3}, {2}, {4}, {3}, 18, 0)
                            ' The expected characters use the same pairing. Row 2 gets 5, 2, - at
                            ' columns 2 to 4, and row 3 gets 2, 5, = at the same columns. Row 4
                            ' takes 7 at column 3 and then 2 at column 2, so 27 is entered units
                            ' digit first. The {6} is the zero-based position of that 7 in the
                            ' arrays, and the single prompt string goes with it.
                            att_operaz_2({"5", "2", "-", "2", "5", "=", "7", "2"}, {2, 3, 4, 2, 3, 4, 3, 2}, {2, 2, 2, 3, 3, 3, 4, 4},
                                {6}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 0)

                        End If
                    Case > 1
                        att_operaz_2({"5", "2", "-", "2", "5", "=", "7", "2"}, {2, 3, 4, 2, 3, 4, 3, 2}, {2, 2, 2, 3, 3, 3, 4, 4}, {6},
                            New Object() {"Scrivi il risultato"}, {0}, 5, 5, 0)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' Hides op_t(1..40), lin_t(1..10) and the cursor, then writes the
                            ' whole subtraction with its result into t2_t(1). This is needed
                            ' because step 2 accepted the subtraction without a result.
                            For a = 1 To 40 Step 1
                                op_t(a).visible = False
                            Next
                            For a = 1 To 10 Step 1
                                lin_t(a).visible = False
                            Next
                            MainForm.curs.Visible = False
                            t2_t(1).Text = "52 - 25 = 27"
                            p_cons1("Scrivi nel secondo cartellino bianco la seconda operazione e poi premi 'Invio'.")
                            ' 27:3=9 splits the 27 left over from the subtraction among 3 friends.
                            ' Only this one form is listed.
                            att_scrivi_etich_mult_t2_3({"27:3=9"}, 2, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mult_t2_3({"27:3=9"}, 2, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1

                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' The same op_t and lin_t ranges are hidden again before the first
                            ' answer is taken. The cursor is not touched in this step.
                            For a = 1 To 40 Step 1
                                op_t(a).visible = False
                            Next
                            For a = 1 To 10 Step 1
                                lin_t(a).visible = False
                            Next
                            p_cons3("Completa il cartellino con la prima risposta.",
                                "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                            ' 27 is the difference computed on the grid in step 3.
                            att_scrivi_etich_mezzo_t("27", tt(1), " cioccolatini.", 7, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("27", tt(1), " cioccolatini.", 7, True)
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons3("Completa il cartellino con la seconda risposta.",
                                "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                            ' 9 is the quotient from step 4.
                            att_scrivi_etich_mezzo_t("9", tt(2), " cioccolatini.", 7, True)
                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("9", tt(2), " cioccolatini.", 7, True)
                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            p_cons1("Il problema  è finito, puoi procedere.")
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' ritorno calls this when esercx is 4. The body is empty, and prep_int sets eserc(4) to 0 with
    ''' ult_eserc = 3.
    ''' </summary>
    Private Sub esercizio04()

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

    ''' <summary>
    ''' When rit is hidden, only p_schermo runs. When rit is visible, n_intervento is cleared and
    ''' scarica_tutto is called first. ritorno then re-enters the current problem at whatever
    ''' esercx, ne and sotto_es hold.
    ''' </summary>
    Sub inizio()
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


    ''' <summary>
    ''' Puts the session at the first sub-step of the first problem before prep_intervento runs. So
    ''' prep_intervento sees esercx = 1, ne = 1, sotto_es = 1, sotto_sotto_es = 1 and numi = 0.
    ''' </summary>
    Sub prep_int()
        ' The values 6, 6 and 7 equal the number of ne cases in esercizio01, 02 and 03. Entries 4
        ' to 12 are 0, and their routines are empty.
        eserc(1) = 6 ' contiene i numeri degli esercizi che verranno presentati nell'intervento
        eserc(2) = 6
        eserc(3) = 7
        eserc(4) = 0
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' ult_eserc counts the problems in use. ritorno subtracts esercx from it for the conta_es
        ' display.
        ult_eserc = 3

        esercx = 1 ' contiene l'elemento (da 1 a 12) di eserc() che segnala qual è il prossimo esercizio da presentare
        ne = 1 ' numero esercizio - contiene l'esercizio che si presenta (il numero che gli compete)
        sotto_es = 1 ' In alcuni esercizi contiene i passi per risolvere
        sotto_sotto_es = 1 ' In alcuni esercizi contiene i sotto passi per risolvere certi passi
        numi = 0 ' numero di intervento
        prep_intervento()
    End Sub

    ''' <summary>
    ''' The only public way into the private ritorno. Inside the module, inizio calls ritorno as
    ''' well.
    ''' </summary>
    Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        ' Shows how many problems remain after the current one: with ult_eserc = 3, esercx = 1
        ' shows 2 and esercx = 3 shows 0. The Integer is assigned to Text, which relies on
        ' implicit conversion.
        MainForm.conta_es.text = ult_eserc - esercx

        ' esercx picks the problem routine, and that routine reads ne and sotto_es itself. Any
        ' value outside 1 to 12 matches no Case and nothing runs.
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
