''' <summary>
''' Runs a set of step-by-step word problems, each solved with a single arithmetic operation, by
''' setting up screens and answer checks on the main form. ritorno reads esercx and calls the
''' matching esercizioNN routine. That routine selects on ne and then on sotto_es, and returns after
''' one step. On the first sub-step, a step draws its screen only when ExerciseGenerator.memorizza
''' returns "inizio", and then arms the input. Any later sub-step only arms the input again.
''' prep_int must run first, because it sets the per-exercise counts, the last exercise number and
''' the starting counters that ritorno and the routines read.
''' </summary>
Module ExerciseRunner4
    ''' <summary>
    ''' Handles the first problem: 24 x 8 = 192. The ne values 1 to 5 are five steps in order: show
    ''' the problem text, type the operation, work it on the grid, type the answer, then the end
    ''' message. ne values outside 1 to 5 match no case, so nothing happens.
    ''' </summary>
    Private Sub esercizio01()

        ' Each ne case below uses the same inner pattern. When sotto_es is 1, the step may build
        ' its screen. When sotto_es is greater than 1, the step only re-arms its input. A sotto_es
        ' of 0 or less matches neither branch, so that call has no effect.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Dim m As Object
                        ' The twelfth argument is True and all the others are left at their
                        ' defaults. The result is typed as Object because it is compared with a
                        ' string on the next line.
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        ' The screen is built only when the result equals "inizio". Any other
                        ' result leaves the current screen alone and arms nothing on this pass.
                        If m = "inizio" Then
                            Dim x$ = "Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare."
                            Dim x1$ = ""
                            p_cons8(x, 80, 18, 12, 2, True, x1, 3)
                            ' Each problem passes its own pair of text keys here
                            ' ("probl_08"/"f.i.n.e.08" for this one). Keep the two keys in step
                            ' with each other when adding a problem.
                            p_rtb(100, 560, 0, 80, Color.Yellow, "probl_08", "f.i.n.e.08")
                            p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                            ' This yellow line gives the answer sentence with a dotted gap. Step 4
                            ' later completes that sentence inside tt(1) with the answer and the
                            ' suffix text.
                            p_t_7({32}, {558}, {1}, {560}, {" Le figurine di Luca sono ........"}, 18, {Color.Yellow})
                            ' Adds two light-cyan labels, "Operazione" and "Risposta", at x 430
                            ' and 540. A single call takes parallel arrays, so it places both
                            ' labels.
                            p_t2_7({100}, {20}, {1, 1}, {430, 540}, {Color.LightCyan}, {"Operazione", "Risposta"}, 10)

                            ' The first step takes no typed input. The learner moves on with
                            ' 'Continua', so only att_niente is armed.
                            attiva.att_niente()

                        End If


                    Case Is > 1
                        attiva.att_niente()
                End Select

            Case 2

                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim x$ = "Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'."
                            p_cons1(x)
                            ' Lists every accepted spelling of the operation. Because
                            ' multiplication is commutative, both 24x8 and 8x24 are accepted, each
                            ' with or without a trailing "=". To add a spelling, add it to this
                            ' array and to the identical array in the Case Is > 1 branch.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"24x8", "24x8=", "8x24", "8x24="}, 1)

                        End If

                    Case Is > 1
                        ' Re-arms the same four accepted strings without redrawing the prompt. The
                        ' array must match the one in the first sub-step, or later attempts would
                        ' be judged differently.
                        attiva_scrivi.att_scrivi_etich_mult_t2_2({"24x8", "24x8=", "8x24", "8x24="}, 1)

                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim d$ = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                            Dim t$ = spieg_operaz
                            p_cons3(d, t, 1)
                            ' Draws the operation on a grid with each character at a column/row
                            ' pair. "2","4" go at columns 3,4 of row 2 and "x" at column 5.
                            ' "8","=" go at columns 4,5 of row 3, so the multiplier is
                            ' right-aligned under the tens and units.
                            prep_operaz.p_operaz(300, 400, 30, 30, 5, 5, {"2", "4", "x", "8", "="}, {3, 4, 5, 4, 5}, {2, 2, 2, 3, 3}, {2}, {4}, {4}, 18, 1)
                            ' Expects the result digits in order from right to left. Columns 4, 3,
                            ' 2 of row 4 take "2", "9", "1", so the row reads 1 9 2 from left to
                            ' right, which is 24 x 8 = 192.
                            attiva.att_operaz({"2", "9", "1"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 1)


                        End If

                    Case Is > 1
                        attiva.att_operaz({"2", "9", "1"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 1)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            ' Hides grid items op_t(1) to op_t(30) and lin_t(1) to lin_t(10)
                            ' through the shared counter a. Both arrays are walked from index 1,
                            ' so index 0 is never touched. The bounds must cover every item the
                            ' previous step may have shown.
                            a = 1
                            Do While a <= 30
                                op_t(a).visible = False
                                a = a + 1
                            Loop
                            a = 1
                            Do While a <= 10
                                lin_t(a).visible = False
                                a = a + 1
                            Loop
                            ' The grid cursor is hidden too, so the grid step leaves nothing
                            ' visible once the answer step begins.
                            MainForm.curs.Visible = False
                            ' Fills the white box from step 1 with the full solved operation, so
                            ' the learner can read the result while typing the answer.
                            t2_t(1).Text = "24 x 8 = 192"

                            Dim d$ = "Completa il cartellino con la risposta."
                            Dim t$ = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            p_cons3(d, t, 1)

                            ' Asks for "192" to be typed into tt(1) and completes the sentence
                            ' with "." as its suffix. The same answer and suffix must appear again
                            ' in the Case Is > 1 branch.
                            vecchie.att_scrivi_etich_mezzo_t("192", tt(1), ".", 7, False)

                        End If

                    Case Is > 1
                        vecchie.att_scrivi_etich_mezzo_t("192", tt(1), ".", 7, False)

                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim d$ = "Il problema  è finito, puoi procedere."
                            ' The last step shows only the closing message and waits for nothing
                            ' but the move on.
                            p_cons1(d)
                            attiva.att_niente()

                        End If

                    Case Is > 1
                        attiva.att_niente()

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Same five-step sequence as esercizio01, applied to 84 + 68 = 152. Its own text keys,
    ''' sentence and "figurine." suffix are used.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim x$ = "Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare."
                            Dim x1$ = ""
                            p_cons8(x, 80, 18, 12, 2, True, x1, 3)
                            p_rtb(100, 560, 0, 80, Color.Yellow, "probl_09", "f.i.n.e.09")
                            p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                            p_t_7({30}, {558}, {1}, {560}, {" Paolo e Giulio hanno in tutto ....... figurine."}, 12, {Color.Yellow})
                            p_t2_7({100}, {20}, {1, 1}, {430, 540}, {Color.LightCyan}, {"Operazione", "Risposta"}, 10)

                            attiva.att_niente()

                        End If


                    Case Is > 1
                        attiva.att_niente()
                End Select

            Case 2

                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim x$ = "Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'."
                            p_cons1(x)
                            ' Addition is commutative, so 84+68 and 68+84 are both accepted, each
                            ' with or without "=".
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"84+68", "84+68=", "68+84", "68+84="}, 1)

                        End If

                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2({"84+68", "84+68=", "68+84", "68+84="}, 1)

                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim d$ = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                            Dim t$ = spieg_operaz
                            p_cons3(d, t, 1)
                            ' The addition has two-digit operands on rows 2 and 3. "8","4","+" sit
                            ' at columns 3 to 5 of row 2 and "6","8","=" at columns 3 to 5 of row
                            ' 3, so both numbers share the tens and units columns.
                            prep_operaz.p_operaz(300, 400, 30, 30, 5, 5, {"8", "4", "+", "6", "8", "="}, {3, 4, 5, 3, 4, 5}, {2, 2, 2, 3, 3, 3}, {2}, {4}, {4}, 18, 1)
                            ' The digits are entered from right to left into columns 4, 3, 2 of
                            ' row 4: "2", "5", "1". That reads 152, which is 84 + 68.
                            attiva.att_operaz({"2", "5", "1"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 1)

                        End If

                    Case Is > 1
                        attiva.att_operaz({"2", "5", "1"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 1)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            a = 1
                            Do While a <= 30
                                op_t(a).visible = False
                                a = a + 1
                            Loop
                            a = 1
                            Do While a <= 10
                                lin_t(a).visible = False
                                a = a + 1
                            Loop
                            MainForm.curs.Visible = False
                            t2_t(1).Text = "84 + 68 = 152"

                            Dim d$ = "Completa il cartellino con la risposta."
                            Dim t$ = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            p_cons3(d, t, 1)

                            ' The typed answer is "152". The sentence "Paolo e Giulio hanno in
                            ' tutto ....... figurine." is completed with " figurine." as its
                            ' suffix.
                            vecchie.att_scrivi_etich_mezzo_t("152", tt(1), " figurine.", 7, False)

                        End If

                    Case Is > 1
                        vecchie.att_scrivi_etich_mezzo_t("152", tt(1), " figurine.", 7, False)

                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim d$ = "Il problema  è finito, puoi procedere."
                            p_cons1(d)
                            attiva.att_niente()

                        End If

                    Case Is > 1
                        attiva.att_niente()

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Same five-step sequence, applied to the subtraction 124 - 68 = 56, with the " euro." suffix.
    ''' The grid step here uses att_operaz_2 and passes empty cells to the grid.
    ''' </summary>
    Private Sub esercizio03()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim x$ = "Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare."
                            Dim x1$ = ""
                            p_cons8(x, 80, 18, 12, 2, True, x1, 3)
                            p_rtb(120, 560, 0, 80, Color.Yellow, "probl_10", "f.i.n.e.10")
                            p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                            p_t_7({30}, {558}, {1}, {560}, {" Al signor Rossi dopo aver pagato gli rimangono ....... euro."}, 12, {Color.Yellow})
                            p_t2_7({100}, {20}, {1, 1}, {430, 540}, {Color.LightCyan}, {"Operazione", "Risposta"}, 10)

                            attiva.att_niente()

                        End If


                    Case Is > 1
                        attiva.att_niente()
                End Select

            Case 2

                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim x$ = "Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'."
                            p_cons1(x)
                            ' Subtraction is not commutative, so only 124-68 is accepted. The list
                            ' still has four entries, with each spelling given twice, which keeps
                            ' the same shape as in the other problems.
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"124-68", "124-68=", "124-68", "124-68="}, 1)

                        End If

                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2({"124-68", "124-68=", "124-68", "124-68="}, 1)

                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim d$ = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                            Dim t$ = spieg_operaz
                            p_cons3(d, t, 1)
                            ' All six character cells are passed as empty strings and the last
                            ' argument is 0. In the other problems the operation's characters are
                            ' passed with 1. Here the characters come through the next call
                            ' instead.
                            prep_operaz.p_operaz(300, 400, 30, 30, 5, 5, {"", "", "", "", "", ""}, {3, 4, 5, 3, 4, 5}, {2, 2, 2, 3, 3, 3}, {2}, {4}, {4}, 18, 0)
                            ' The three parallel arrays give each character a column and a row.
                            ' Row 2 gets 1,2,4,- at columns 2 to 5 and row 3 gets 6,8,= at columns
                            ' 3 to 5. Row 4 gets "6","5","-" at columns 4,3,2, so from left to
                            ' right it reads "-", "5", "6". The {7} and {9} are zero-based
                            ' positions in the character list ("6" and "-").
                            attiva.att_operaz_2({"1", "2", "4", "-", "6", "8", "=", "6", "5", "-"}, {2, 3, 4, 5, 3, 4, 5, 4, 3, 2}, {2, 2, 2, 2, 3, 3, 3, 4, 4, 4}, {7}, New Object() {"metti un trattino"}, {9}, 5, 5, 0)

                        End If

                    Case Is > 1
                        attiva.att_operaz_2({"1", "2", "4", "-", "6", "8", "=", "6", "5", "-"}, {2, 3, 4, 5, 3, 4, 5, 4, 3, 2}, {2, 2, 2, 2, 3, 3, 3, 4, 4, 4}, {7}, New Object() {"metti un trattino"}, {9}, 5, 5, 0)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            a = 1
                            Do While a <= 30
                                op_t(a).visible = False
                                a = a + 1
                            Loop
                            a = 1
                            Do While a <= 10
                                lin_t(a).visible = False
                                a = a + 1
                            Loop
                            MainForm.curs.Visible = False
                            ' The solved subtraction is shown in full above the answer prompt, as
                            ' in the other problems.
                            t2_t(1).Text = "124 - 68 = 56"

                            Dim d$ = "Completa il cartellino con la risposta."
                            Dim t$ = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            p_cons3(d, t, 1)

                            ' The typed answer is "56", and the sentence is completed with "
                            ' euro.".
                            vecchie.att_scrivi_etich_mezzo_t("56", tt(1), " euro.", 7, False)

                        End If

                    Case Is > 1
                        vecchie.att_scrivi_etich_mezzo_t("56", tt(1), " euro.", 7, False)

                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim d$ = "Il problema  è finito, puoi procedere."
                            p_cons1(d)
                            attiva.att_niente()

                        End If

                    Case Is > 1
                        attiva.att_niente()

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Same five-step sequence, applied to 54 x 7 = 378, with the " litri." suffix. The grid step
    ''' uses att_operaz_2 with the same column layout as the first problem.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim x$ = "Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare."
                            Dim x1$ = ""
                            p_cons8(x, 80, 18, 12, 2, True, x1, 3)
                            p_rtb(120, 560, 0, 80, Color.Yellow, "probl_11", "f.i.n.e.11")
                            p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                            p_t_7({30}, {558}, {1}, {560}, {" Le 7 damigiane di vino contengono in tutto ....... litri."}, 12, {Color.Yellow})
                            p_t2_7({100}, {20}, {1, 1}, {430, 540}, {Color.LightCyan}, {"Operazione", "Risposta"}, 10)

                            attiva.att_niente()

                        End If


                    Case Is > 1
                        attiva.att_niente()
                End Select

            Case 2

                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim x$ = "Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'."
                            p_cons1(x)
                            ' Accepts 54x7 or 7x54, each with or without "=".
                            attiva_scrivi.att_scrivi_etich_mult_t2_2({"54x7", "54x7=", "7x54", "7x54="}, 1)

                        End If

                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_2({"54x7", "54x7=", "7x54", "7x54="}, 1)

                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim d$ = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                            Dim t$ = spieg_operaz
                            p_cons3(d, t, 1)
                            ' The one-digit multiplier "7" goes at column 4 of row 3, under the 4
                            ' of 54, and the "=" follows at column 5.
                            prep_operaz.p_operaz(300, 400, 30, 30, 5, 5, {"5", "4", "x", "7", "="}, {3, 4, 5, 4, 5}, {2, 2, 2, 3, 3}, {2}, {4}, {4}, 18, 1)
                            ' The digits go from right to left into columns 4, 3, 2 of row 4: "8",
                            ' "7", "3". That reads 378, which is 54 x 7.
                            attiva.att_operaz_2({"8", "7", "3"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"metti un trattino"}, {0}, 5, 5, 1)

                        End If

                    Case Is > 1
                        attiva.att_operaz_2({"8", "7", "3"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"metti un trattino"}, {0}, 5, 5, 1)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            a = 1
                            Do While a <= 30
                                op_t(a).visible = False
                                a = a + 1
                            Loop
                            a = 1
                            Do While a <= 10
                                lin_t(a).visible = False
                                a = a + 1
                            Loop
                            MainForm.curs.Visible = False
                            ' The answer step shows "54 x 7 = 378", and the learner must then type
                            ' "378" followed by " litri.".
                            t2_t(1).Text = "54 x 7 = 378"

                            Dim d$ = "Completa il cartellino con la risposta."
                            Dim t$ = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            p_cons3(d, t, 1)

                            vecchie.att_scrivi_etich_mezzo_t("378", tt(1), " litri.", 7, False)

                        End If

                    Case Is > 1
                        vecchie.att_scrivi_etich_mezzo_t("378", tt(1), " litri.", 7, False)

                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Dim m As Object
                        m = ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                        If m = "inizio" Then
                            Dim d$ = "Il problema  è finito, puoi procedere."
                            p_cons1(d)
                            attiva.att_niente()

                        End If

                    Case Is > 1
                        attiva.att_niente()

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Has no statements. If ritorno routes esercx = 5 here, the screen is left as it is and no
    ''' input is armed.
    ''' </summary>
    Private Sub esercizio05()


    End Sub

    ''' <summary>
    ''' Like esercizio05, this routine and those up to esercizio12 have no statements. ritorno's
    ''' cases 6 to 12 therefore do nothing visible.
    ''' </summary>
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

    '------------------------------------------------------------
    '      parte che non deve essere modificata (inizio)
    '------------------------------------------------------------

    Sub inizio()

        ' Selects on a Boolean, so exactly one branch runs. When rit is hidden, the screen is
        ' prepared from scratch. When rit is visible, the running exercise is torn down and
        ' redrawn.
        Select Case MainForm.rit.Visible

            Case False

                ScreenPreparer.p_schermo()

            Case True

                ' n_intervento is reset before everything is unloaded, so the redraw below starts
                ' from a zeroed counter.
                n_intervento = 0
                ExerciseGenerator.scarica_tutto()
                ' Redraws through the normal dispatcher, using whatever esercx, ne and sotto_es
                ' currently hold.
                ritorno()

        End Select


    End Sub

    Sub prep_int()
        ' Exercises 1 to 4 get 5, which matches the five ne cases each of them handles. Exercise 5
        ' gets 4, and 6 to 12 get 0. Every slot from 1 to 12 is written, so no old value is left
        ' from an earlier run.
        eserc(1) = 5
        eserc(2) = 5
        eserc(3) = 5
        eserc(4) = 5
        eserc(5) = 4
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' Used by ritorno to show how many exercises remain. With esercx = 1 the display shows 4 -
        ' 1 = 3.
        ult_eserc = 4

        ' Every run starts at the first exercise, first step and first sub-step, so ritorno's
        ' first call builds esercizio01's opening screen.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1

        numi = 0


        '  definisco contenuto primo messaggio

        ScreenPreparer.prep_intervento()

    End Sub

    ''' <summary>
    ''' A public entry to the private ritorno, so that other code can redraw the current step
    ''' without resetting any counters.
    ''' </summary>
    Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()

        ' Writes the number of exercises left. For example, ult_eserc = 4 with esercx = 3 shows 1,
        ' and esercx = 4 shows 0. The integer result goes into the text property through an
        ' implicit conversion.
        MainForm.conta_es.text = ult_eserc - esercx

        ' Routes esercx values 1 to 12 to their routines. Any other value matches no case, so only
        ' the counter display above is updated.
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
