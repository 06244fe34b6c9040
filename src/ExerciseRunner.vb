''' <summary>
''' Runs a series of two-operation word problems one step at a time. ritorno picks the problem
''' routine from esercx, and that routine picks its step from ne and the repeat from sotto_es. On
''' the first entry of a step the routine builds the screen and starts an attempt; on later entries
''' it only restarts the attempt. prep_int must run first, because it fills the per-problem step
''' counts in eserc, sets the last problem number and resets the counters before ScreenPreparer
''' prepares the session. inizio either prepares the screen or, when MainForm.rit is visible,
''' unloads everything and re-enters the current problem.
''' </summary>
Module ExerciseRunner

    ''' <summary>
    ''' Sets up the first problem in seven steps, which matches eserc(1) = 7 in prep_int. Steps 2 to
    ''' 6 each wait for one typed or grid answer, and step 7 closes the problem.
    ''' </summary>
    Private Sub esercizio01()

    Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The screen is set up only when memorizza returns "inizio". Any other
                        ' return value matches no Case, so that pass does nothing for the step.
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                prep_cons.p_cons8("Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare.", 80, 14, 12, 1, True, "", 3)
                                ' Loads the problem text named "probl_03" into a yellow rich text
                                ' box at the top of the screen. The other problems use the same
                                ' call and only change the problem name.
                                prep_rtbox.p_rtb(130, 560, 0, 80, Color.Yellow, "probl_03", "f.i.n.e.03")
                                prep_imm.p_im2({320}, {470}, {212}, {0.7}, {0})
                                ' Creates the two white boxes where the operations are typed. Step
                                ' 2 writes into box 1 and step 4 into box 2.
                                prep_tx.p_t2_7({250}, {40}, {1, 1}, {400, 450}, {Color.White}, {"", ""}, 18)
                                ' The two template sentences must stay in the same order as the
                                ' answer steps. Step 5 fills the first one through tt(1) and step
                                ' 6 fills the second through tt(2).
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, New Object() {" Alla sarta occorreranno in tutto ....... cm di fettuccia." _
                        , " Alla sarta occorreranno in tutto ....... m di fettuccia."}, 14, {Color.Yellow})
                                prep_la.p_l2_7({20}, {100}, {1, 1}, {380, 500}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                ' No answer is checked at this step; the learner only reads the
                                ' problem and continues.
                                att_niente()

                        End Select
                    ' Repeat entries of this step skip the layout, which is still on screen, and
                    ' just wait again.
                    Case Is > 1
                        att_niente()

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'.")
                                ' Accepts either order of the factors, with or without a trailing
                                ' "=". The last argument says the text goes into box 1.
                                att_scrivi_etich_mult_spazio_t2_3({"75x8", "75x8=", "8x75", "8x75="}, 1, True)
                        End Select
                    Case Is > 1
                        ' This list must stay identical to the one above, or a retry would accept
                        ' different answers from the first attempt.
                        att_scrivi_etich_mult_spazio_t2_3({"75x8", "75x8=", "8x75", "8x75="}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' Places the operation on the grid by column and row, with the
                                ' units digits lined up. For example, "75" goes in columns 3–4 of
                                ' row 2, "x" in column 5, "8" in column 4 of row 3 and "=" in
                                ' column 5 of row 3.
                                prep_operaz.p_operaz(100, 230, 30, 30, 6, 5, {"7", "5", "x", "8", "="}, {3, 4, 5, 4, 5}, {2, 2, 2, 3, 3}, {2}, {4}, {4}, 18, 1)
                                ' The expected result digits are given right to left in row 4. For
                                ' 75 × 8 = 600 they are "0" in column 4, "0" in column 3 and "6"
                                ' in column 2. The final 6 and 5 match the 6 and 5 passed to
                                ' p_operaz above.
                                att_operaz({"0", "0", "6"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 6, 5, 1)
                        End Select
                    Case Is > 1
                        ' Retries call att_operaz with no arguments, so the expected digits exist
                        ' only in the first call above; change them there.
                        att_operaz()
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                a = 1
                                ' Hides grid items op_t(1) to op_t(40) and then lin_t(1) to
                                ' lin_t(10) before moving on. A Do…Loop While runs its body before
                                ' the test, so index 1 is always hidden.
                                Do
                                    op_t(a).visible = False
                                    a += 1
                                Loop While a <= 40
                                a = 1
                                Do
                                    lin_t(a).visible = False
                                    a += 1
                                Loop While a <= 10
                                MainForm.curs.Visible = False
                                ' Writes the finished operation into box 1 in place of what was
                                ' typed, so it stays visible as a record while box 2 is used.
                                t2_t(1).text = "75 x 8 = 600"
                                p_cons1("Scrivi nel secondo cartellino bianco l'equivalenza e poi premi 'Invio'.")
                                ' The single accepted form is listed twice, so the call gets the
                                ' same two-item list shape as the factor-order lists.
                                att_scrivi_etich_mult_spazio_t2_3({"600cm=6m", "600cm=6m"}, 2, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_spazio_t2_3({"600cm=6m", "600cm=6m"}, 2, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la prima risposta.", "Completare la risposta digitando i caratteri appropriati." _
                                     & " Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The learner fills the blank in the first template sentence tt(1)
                                ' with "600". The text " cm di fettuccia." follows the blank.
                                att_scrivi_etich_mezzo_t("600", tt(1), " cm di fettuccia.", 7, True)

                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("600", tt(1), " cm di fettuccia.", 7, True)
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la seconda risposta.", "Completare la risposta digitando i caratteri appropriati." _
                                     & " Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The second answer reuses the result of step 4, 600 cm = 6 m, and
                                ' goes into tt(2).
                                att_scrivi_etich_mezzo_t("6", tt(2), " m di fettuccia.", 7, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("6", tt(2), " m di fettuccia.", 7, True)
                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' Final step: shows the closing message and waits with no check,
                                ' the same as step 1.
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same seven-step flow as esercizio01, matching eserc(2) = 7, with the problem 375 × 8 and a
    ''' metres-to-kilometres equivalence.
    ''' </summary>
    Private Sub esercizio02()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                prep_cons.p_cons8("Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare.", 80, 14, 12, 1, True, "", 3)
                                ' Loads the problem text named "probl_04". The image call below
                                ' uses picture 213 where the first problem uses 212.
                                prep_rtbox.p_rtb(130, 560, 0, 80, Color.Yellow, "probl_04", "f.i.n.e.04")
                                prep_imm.p_im2({320}, {500}, {213}, {0.7}, {0})
                                prep_tx.p_t2_7({250}, {40}, {1, 1}, {400, 450}, {Color.White}, {"", ""}, 18)
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, New Object() {" L'atleta percorre in tutto ....... metri." _
                        , " L'atleta percorre in tutto ....... chilometri."}, 14, {Color.Yellow})
                                prep_la.p_l2_7({20}, {100}, {1, 1}, {380, 500}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()


                        End Select
                    Case Is > 1
                        att_niente()

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'.")
                                ' Box 1 accepts 375x8 or 8x375, with or without "=".
                                att_scrivi_etich_mult_spazio_t2_3({"375x8", "375x8=", "8x375", "8x375="}, 1, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_spazio_t2_3({"375x8", "375x8=", "8x375", "8x375="}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' The first factor has three digits, so the layout moves one
                                ' column right. "375" fills columns 3–5, the units column is 5,
                                ' and "x" and "=" move to column 6.
                                prep_operaz.p_operaz(100, 230, 30, 30, 6, 5, {"3", "7", "5", "x", "8", "="}, {3, 4, 5, 6, 5, 6}, {2, 2, 2, 2, 3, 3}, {2}, {4}, {5}, 18, 1)
                                ' 375 × 8 = 3000 has four digits, so row 4 expects "0", "0", "0",
                                ' "3" in columns 5, 4, 3, 2, again written from the units column
                                ' leftward.
                                att_operaz({"0", "0", "0", "3"}, {5, 4, 3, 2}, {4, 4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 6, 5, 1)
                        End Select
                    Case Is > 1
                        att_operaz()
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                a = 1
                                Do
                                    op_t(a).visible = False
                                    a += 1
                                Loop While a <= 40
                                a = 1
                                Do
                                    lin_t(a).visible = False
                                    a += 1
                                Loop While a <= 10
                                MainForm.curs.Visible = False
                                ' Records the finished operation in box 1 before the equivalence
                                ' step uses box 2.
                                t2_t(1).text = "375 x 8 = 3000"
                                p_cons1("Scrivi nel secondo cartellino bianco l'equivalenza e poi premi 'Invio'.")
                                ' The equivalence must be typed exactly as "3000m=3km", with no
                                ' spaces.
                                att_scrivi_etich_mult_spazio_t2_3({"3000m=3km", "3000m=3km"}, 2, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_spazio_t2_3({"3000m=3km", "3000m=3km"}, 2, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la prima risposta.", "Completare la risposta digitando i caratteri appropriati." _
                                     & " Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The first answer sentence takes the product, 3000, in metres.
                                att_scrivi_etich_mezzo_t("3000", tt(1), " metri.", 7, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("3000", tt(1), " metri.", 7, True)
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la seconda risposta.", "Completare la risposta digitando i caratteri appropriati." _
                                     & " Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The second answer takes the converted value, 3, in kilometres:
                                ' 3000 m ÷ 1000 = 3 km.
                                att_scrivi_etich_mezzo_t("3", tt(2), " chilometri.", 7, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("3", tt(2), " chilometri.", 7, True)
                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Eight steps, matching eserc(3) = 8. Because both parts are multiplications there are two
    ''' typed operations and two grid steps, and the answer steps move to 6 and 7.
    ''' </summary>
    Private Sub esercizio03()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                prep_cons.p_cons8("Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare.", 80, 14, 12, 1, True, "", 3)
                                prep_rtbox.p_rtb(130, 560, 0, 80, Color.Yellow, "probl_05", "f.i.n.e.05")
                                prep_imm.p_im2({300}, {350}, {214}, {1}, {0})
                                prep_tx.p_t2_7({250}, {40}, {1, 1}, {400, 450}, {Color.White}, {"", ""}, 18)
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, New Object() {" Il signor Bianchi, ogni settimana, percorre ....... km." _
                        , " Il signor Bianchi, in 4 settimane, percorre ....... km."}, 14, {Color.Yellow})

                                prep_la.p_l2_7({20}, {100}, {1, 1}, {380, 500}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()

                        End Select
                    Case Is > 1
                        att_niente()

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'.")
                                ' The first operation is checked with att_scrivi_etich_mult_t2_3,
                                ' while every other typed-operation step uses the _spazio_
                                ' variant.
                                att_scrivi_etich_mult_t2_3({"27x5", "27x5=", "5x27", "5x27="}, 1, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_3({"27x5", "27x5=", "5x27", "5x27="}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' The grid starts at 300, 380 here instead of 100, 230. "27" sits
                                ' in columns 3–4 with its units digit in column 4.
                                prep_operaz.p_operaz(300, 380, 30, 30, 6, 5, {"2", "7", "x", "5", "="}, {3, 4, 5, 4, 5}, {2, 2, 2, 3, 3}, {2}, {4}, {4}, 18, 1)
                                ' 27 × 5 = 135, so row 4 expects "5", "3", "1" in columns 4, 3, 2.
                                att_operaz({"5", "3", "1"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 6, 5, 1)
                        End Select
                    Case Is > 1
                        att_operaz()
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                a = 1
                                Do
                                    op_t(a).visible = False
                                    a += 1
                                Loop While a <= 40
                                a = 1
                                Do
                                    lin_t(a).visible = False
                                    a += 1
                                Loop While a <= 10
                                MainForm.curs.Visible = False
                                ' Shows the first product in box 1, because the second operation
                                ' reuses 135 as its factor.
                                t2_t(1).text = "27 x 5 = 135"
                                p_cons1("Scrivi nel secondo cartellino bianco la seconda operazione senza il risultato e poi premi 'Invio'.")
                                ' The second operation goes into box 2; both factor orders are
                                ' accepted, with or without "=".
                                att_scrivi_etich_mult_spazio_t2_3({"135x4", "135x4=", "4x135", "4x135="}, 2, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_spazio_t2_3({"135x4", "135x4=", "4x135", "4x135="}, 2, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' "135" fills columns 2–4 so its units digit stays in column 4,
                                ' the same alignment as "4" in row 3.
                                prep_operaz.p_operaz(300, 380, 30, 30, 6, 5, {"1", "3", "5", "x", "4", "="}, {2, 3, 4, 5, 4, 5}, {2, 2, 2, 2, 3, 3}, {2}, {4}, {4}, 18, 1)
                                ' 135 × 4 = 540, so row 4 expects "0", "4", "5" in columns 4, 3,
                                ' 2.
                                att_operaz({"0", "4", "5"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 6, 5, 1)
                        End Select
                    Case Is > 1
                        att_operaz()
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' Clears the second grid before the answers. Unlike step 4, the
                                ' finished operation is written into box 2.
                                a = 1
                                Do
                                    op_t(a).visible = False
                                    a += 1
                                Loop While a <= 40
                                a = 1
                                Do
                                    lin_t(a).visible = False
                                    a += 1
                                Loop While a <= 10
                                MainForm.curs.Visible = False
                                t2_t(2).text = "135 x 4 = 540"
                                p_cons3("Completa il cartellino con la prima risposta.", "Completare la risposta digitando i caratteri appropriati." _
                                     & " Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The first answer is the weekly distance, 135 km, from the first
                                ' multiplication.
                                att_scrivi_etich_mezzo_t("135", tt(1), " km.", 7, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("135", tt(1), " km.", 7, True)
                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la seconda risposta.", "Completare la risposta digitando i caratteri appropriati." _
                                     & " Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The second answer is the four-week total, 540 km, from the
                                ' second multiplication.
                                att_scrivi_etich_mezzo_t("540", tt(2), " km.", 7, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("540", tt(2), " km.", 7, True)
                End Select

            Case 8
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' Closing step, ne = 8; it waits with no check.
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select

    End Sub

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
    ''' Entry point for this module. Which branch runs depends only on whether MainForm.rit is
    ''' visible.
    ''' </summary>
    Public Sub inizio()

        If MainForm.rit.Visible = False Then
            ScreenPreparer.p_schermo()
        ElseIf MainForm.rit.Visible = True Then

            ' n_intervento is reset and everything is unloaded before ritorno re-enters the
            ' exercise, so the current problem is rebuilt from its step routine.
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End If

    End Sub

    ''' <summary>
    ''' Must run before ritorno: it stores the step count of each problem in eserc and puts the
    ''' problem, step and sub-step counters back to 1.
    ''' </summary>
    Public Sub prep_int()
        ' Each value equals the highest ne Case in the matching routine, for example 8 for
        ' esercizio03. Keep them in step when steps are added or removed.
        eserc(1) = 7

        eserc(2) = 7
        eserc(3) = 8
        eserc(4) = 0
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' ult_eserc is the last problem number and drives the remaining count shown by ritorno.
        ult_eserc = 3
        esercx = 1
        ' ne and sotto_es start at 1, so the first pass of esercizio01 goes to step 1 with its
        ' "inizio" setup.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        ' Runs after the counters are set, so the session setup sees the first problem and step.
        ScreenPreparer.prep_intervento()

    End Sub

    Public Sub ritorno_int()

        ritorno()

    End Sub

    ''' <summary>
    ''' Shows the count, then dispatches to the routine for the current problem. The step inside
    ''' that routine comes from ne.
    ''' </summary>
    Private Sub ritorno()

        ' Shows how many problems come after the current one. With ult_eserc = 3 and esercx = 1
        ' the label reads 2, and on the last problem it reads 0.
        MainForm.conta_es.text = ult_eserc - esercx
        ' Only values 1 to 12 have a routine; any other esercx matches no Case and nothing runs.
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
