' Runs two guided word problems of seven steps each: a barrel holding 125 x 4 = 500 litres,
' restated as 5 hectolitres, and a tanker of 60 hectolitres (6000 litres) from which 1350 litres
' are drawn, leaving 4650. prep_int fills the shared counters and calls prep_intervento, and
' ritorno then runs the exercise sub chosen by esercx. inizio either calls p_schermo or resets and
' re-enters through ritorno. Inside an exercise the outer Select branches on ne and the inner one
' on sotto_es, and nothing here advances either past the 1 that prep_int sets. Each step's setup
' runs only when memorizza returns "inizio", and the expected answers are passed as literal
' strings and digit arrays to the att_ routines.
Imports System.Math
Module ExerciseModule4
    'Intervento numero 36
    Private Sub esercizio01()
        ' Seven ne branches, one per step of the barrel problem; inside each, sotto_es 1 draws the
        ' step and starts the wait call, any value above 1 only repeats the wait call, and 0 or
        ' below matches no case and does nothing.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The setup below runs only when memorizza, called with True as its
                        ' twelfth argument and Nothing everywhere else, returns "inizio"; any
                        ' other result skips the whole step, including the wait call.
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                ' Step 1 builds the screen: the console text, the problem box, two
                                ' white labels, two yellow sentences with dotted blanks, and the
                                ' headings "Operazione" and "Risposta"; it ends with att_niente,
                                ' as step 7 does.
                                p_cons8("Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare.",
                                80, 14, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_24", "f.i.n.e.24")
                                prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                                ' The two sentences ask for the barrel's content first in litres
                                ' and then in hectolitres, which steps 5 and 6 fill with 500 and
                                ' 5.
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, New Object() {
                                    " Nella botte c'erano ....... litri.",
                                    " nella botte c'erano ....... ettolitri."
                                }, 14, {Color.Yellow})
                                prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500},
                                               {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons1("Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'.")
                                ' The list holds both factor orders, 125x4 and 4x125, each with
                                ' and without the trailing equals sign and with no spaces; the 1
                                ' matches the console's first label, as step 4 passes 2 for the
                                ' second.
                                att_scrivi_etich_mult_t2_3(New String() {"125x4=", "125x4", "4x125=", "4x125"}, 1, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mult_t2_3(Nothing, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' Lays out 125 x 4 in column form: by index, "1","2","5","x" pair
                                ' with 2 to 5 in the next array and 2 in the one after, while
                                ' "4","=" pair with 4 and 5 and 3, so the second factor sits under
                                ' the last digits.
                                p_operaz(300, 300, 30, 30, 6, 5, {"1", "2", "5", "x", "4", "="}, {2, 3, 4, 5, 4, 5},
                                         {2, 2, 2, 2, 3, 3}, {2}, {4}, {4}, 18, 1)
                                ' The expected digits "0","0","5" pair by index with 4, 3, 2 and a
                                ' constant 4, so ordering them by the second array reads 5, 0, 0,
                                ' the product 500; the repeat branch passes identical arrays so a
                                ' retry checks the same result.
                                att_operaz_2({"0", "0", "5"}, {4, 3, 2}, {4, 4, 4}, {0},
                                             New Object() {"Scrivi il risultato"}, {0}, 6, 5, 1)
                        End Select
                    Case > 1
                        att_operaz_2({"0", "0", "5"}, {4, 3, 2}, {4, 4, 4}, {0},
                                     New Object() {"Scrivi il risultato"}, {0}, 6, 5, 1)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                ' Hides op_t(1) to op_t(40), lin_t(1) to lin_t(10) and the cursor;
                                ' Do...Loop While runs the body before testing, so index 1 is
                                ' always handled and a ends at 41, then at 11.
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
                                ' Puts the finished first operation into the first label, so 125 x
                                ' 4 = 500 stays on screen once the op_t and lin_t elements are
                                ' hidden.
                                t2_t(1).Text = "125 x 4 = 500"
                                p_cons1("Scrivi nel secondo cartellino bianco la seconda operazione(equivalenza) e poi premi 'Invio'.")
                                ' Only 500l=5hl is listed, since 500 litres divided by 100 litres
                                ' per hectolitre gives 5.
                                att_scrivi_etich_mult_t2_3(New String() {"500l=5hl"}, 2, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mult_t2_3(New String() {"500l=5hl"}, 2, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la prima risposta.",
                                        "Completare la risposta digitando i caratteri appropriati. " +
                                        "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The first sentence is completed with 500 and the suffix "
                                ' litri." using tt(1); step 6 does the same with 5, " ettolitri."
                                ' and tt(2).
                                att_scrivi_etich_mezzo_t("500", tt(1), " litri.", 7, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mezzo_t("500", tt(1), " litri.", 7, True)
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la seconda risposta.",
                                        "Completare la risposta digitando i caratteri appropriati. " +
                                        "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                att_scrivi_etich_mezzo_t("5", tt(2), " ettolitri.", 7, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mezzo_t("5", tt(2), " ettolitri.", 7, True)
                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                ' Last of the seven steps; prep_int's value 7 for this exercise
                                ' equals this branch count.
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case > 1
                        att_niente()
                End Select
        End Select
    End Sub
    'Intervento numero 36
    Private Sub esercizio02()
        ' Same seven-step pattern as esercizio01, for the tanker problem, but here the unit
        ' conversion comes first and the arithmetic operation second.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons8("Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare.",
                                80, 14, 12, 8, True, "", 3)
                                ' Differs from the barrel setup in calling p_rtb2, passing 8
                                ' rather than 1 as the fifth argument of p_cons8, and widening the
                                ' first white label from 200 to 250.
                                p_rtb2(120, 560, 0, 80, Color.Yellow, "probl_25", "f.i.n.e.25")
                                prep_tx.p_t2_7({250}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, New Object() {
                                    " L'autocisterna, quando è piena, contiene ....... litri.",
                                    " Dopo il prelievo rimangono ....... litri."
                                }, 14, {Color.Yellow})
                                prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500},
                                               {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons1("Scrivi nel primo cartellino bianco la prima operazione(equivalenza)  e poi premi 'Invio'.")
                                ' Converts the tanker's 60 hectolitres to litres: 60 x 100 gives
                                ' 6000, the first operand of the next step.
                                att_scrivi_etich_mult_t2_3(New String() {"60hl=6000l", "60hl=6000l"}, 1, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mult_t2_3(New String() {"60hl=6000l", "60hl=6000l"}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons1("Scrivi nel secondo cartellino bianco la seconda operazione senza il risultato e poi premi 'Invio'.")
                                ' Expects 6000-1350 with no spaces, with or without the equals
                                ' sign, in the second label.
                                att_scrivi_etich_mult_t2_3(New String() {"6000-1350=", "6000-1350"}, 2, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mult_t2_3(New String() {"6000-1350=", "6000-1350"}, 2, True)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' Sets up a 7 by 5 layout with eight empty strings at positions 2
                                ' to 5 on rows 2 and 3, so both operands are typed as well as the
                                ' result.
                                p_operaz(300, 300, 30, 30, 7, 5, {"", "", "", "", "", "", "", ""}, {2, 3, 4, 5, 2, 3, 4, 5},
                                         {2, 2, 2, 2, 3, 3, 3, 3}, {2}, {4}, {5}, 18, 0)
                                ' Fourteen expected entries: "6000-" across 2 to 6 on row 2,
                                ' "1350=" across 2 to 6 on row 3, and "0","5","6","4" at 5, 4, 3,
                                ' 2 on row 4, which read left to right give 4650, since 6000 minus
                                ' 1350 is 4650.
                                att_operaz_2({"6", "0", "0", "0", "-", "1", "3", "5", "0", "=", "0", "5", "6", "4"}, {
                                    2, 3, 4, 5, 6, 2, 3, 4, 5, 6, 5,
                                    4, 3, 2
                                }, {2, 2, 2, 2, 2, 3, 3, 3, 3, 3, 4, 4, 4, 4}, {10},
                                             New Object() {"Scrivi il risultato"}, {0}, 7, 5, 0)
                        End Select
                    Case > 1
                        att_operaz_2({"6", "0", "0", "0", "-", "1", "3", "5", "0", "=", "0", "5", "6", "4"}, {
                                    2, 3, 4, 5, 6, 2, 3, 4, 5, 6, 5,
                                    4, 3, 2
                                }, {2, 2, 2, 2, 2, 3, 3, 3, 3, 3, 4, 4, 4, 4}, {10},
                                             New Object() {"Scrivi il risultato"}, {0}, 7, 5, 0)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                ' Same hiding as step 4 of esercizio01; the finished subtraction
                                ' goes into the second label because the first already holds the
                                ' conversion.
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
                                t2_t(2).Text = "6000 - 1350 = 4650"
                                p_cons3("Completa il cartellino con la prima risposta.",
                                        "Completare la risposta digitando i caratteri appropriati." +
                                        " Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The answers are 6000 litres for the full tanker and, in step 6,
                                ' 4650 litres left after the withdrawal, both with the suffix "
                                ' litri.".
                                att_scrivi_etich_mezzo_t("6000", tt(1), " litri.", 7, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mezzo_t("6000", tt(1), " litri.", 7, True)
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la seconda risposta.",
                                        "Completare la risposta digitando i caratteri appropriati. " +
                                        "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                att_scrivi_etich_mezzo_t("4650", tt(2), " litri.", 7, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mezzo_t("4650", tt(2), " litri.", 7, True)
                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case > 1
                        att_niente()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' esercizio03 to esercizio12 have no body; prep_int gives their eserc slots 0 and sets
    ''' ult_eserc to 2, so only the first two exercises hold steps.
    ''' </summary>
    Private Sub esercizio03()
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
    Public Sub inizio()
        ' With MainForm.rit hidden only p_schermo runs; with it visible, n_intervento is reset to
        ' 0, scarica_tutto runs and ritorno re-enters the current exercise.
        Select Case MainForm.rit.Visible
            Case False
                p_schermo()
            Case True
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select
    End Sub
    'Iniziamento l'intervento
    Public Sub prep_int()
        ' The 7s equal the seven ne branches of esercizio01 and esercizio02 and the zero slots go
        ' with the empty subs; esercx, ne and sotto_es start at 1 so the first ritorno reaches
        ' step 1 of the barrel problem, and prep_intervento is called only after every value is
        ' set.
        eserc(1) = 7
        eserc(2) = 7
        eserc(3) = 0

        eserc(4) = 0
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ult_eserc = 2
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()
    End Sub
    Public Sub ritorno_int()
        ' Public entry to the private ritorno, so other modules can re-run the current step.
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows ult_eserc minus esercx: with ult_eserc 2 this is 1 during the first exercise and 0
        ' during the second; the Integer is converted implicitly to text.
        MainForm.conta_es.text = ult_eserc - esercx
        ' esercx values 3 to 12 reach empty subs, and any value outside 1 to 12 matches no case
        ' and does nothing.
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
