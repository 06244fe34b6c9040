''' <summary>
''' Runs a step-by-step guided word problem on the main form, one arithmetic step and one
''' unit-conversion step per exercise, for two exercises. prep_int resets the shared counters
''' (esercx, ne, sotto_es, the per-exercise step counts in eserc) before the screen is prepared.
''' ritorno then dispatches on esercx to an exercise routine. That routine dispatches on ne (the
''' step) and sotto_es (the sub-step), draws its widgets when the step first starts, and hands
''' control to an att_ wait routine. inizio either prepares the screen or resumes at the current
''' exercise, depending on whether MainForm.rit is visible.
''' </summary>
Module ExerciseRunner10
        
    ''' <summary>
    ''' Problem 26 in seven steps chosen by ne: set up labels, type the multiplication 85x4, work it
    ''' on the grid (340), type the conversion 340dl=34l, then fill in the two answer sentences. In
    ''' each step, sub-step 1 builds the screen. Sub-steps above 1 only call the wait routine again.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' memorizza is called with only its twelfth argument set to True. Setup
                        ' runs only when it returns "inizio". Any other value skips the whole
                        ' branch, and no wait routine is called for this sub-step.
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim ri1 = "Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare."
                                Dim ri2 = ""
                                p_cons8(ri1, 80, 14, 12, 1, True, ri2, 3)
                                ' The two string keys passed to p_rtb, together with the numbers
                                ' and sentences, are what distinguish this setup from the nearly
                                ' identical one in esercizio02.
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_26", "f.i.n.e.26")
                                Dim N2() = {200}
                                Dim M2() = {40}
                                Dim t2 = {1, 1}
                                Dim L2() = {350, 400}
                                Dim c2() = {Color.White}
                                Dim txt2 = {""}
                                Dim des2 = 18
                                ' Each of N2, M2 and c2 has one element here, while t2 and L2 have
                                ' two. These arrays are reassigned below for p_l2_7, so their
                                ' values at this call matter only here.
                                p_t2_7(N2, M2, t2, L2, c2, txt2, des2)
                                Dim N() = {558}
                                Dim M() = {34}
                                Dim t = {1, 1}
                                Dim L() = {520, 560}
                                Dim c() = {Color.Yellow}
                                ' There is one sentence per answer. Steps 5 and 6 complete them
                                ' through tt(1) and tt(2), and their msg2 endings must match the
                                ' text after the dotted gap.
                                Dim txt = {" Oggi, al bar, sono stati serviti ....... decilitri di birra.",
                                           " Oggi, al bar, sono stati serviti ....... litri di birra."}
                                Dim des = 14
                                ' The argument order differs between these helpers: p_t_7 takes M
                                ' before N, p_t2_7 takes N2 before M2, and p_l2_7 takes M2 before
                                ' N2. Swapping the arrays when editing changes which value each
                                ' helper receives.
                                p_t_7(M, N, t, L, txt, des, c)
                                ' The N2/M2/t2/L2/txt2/des2 locals from the p_t2_7 call are reused
                                ' with new values for the two captions "Operazione" and
                                ' "Risposta".
                                N2 = {100}
                                M2 = {20}
                                t2 = {1, 1}
                                L2 = {330, 500}
                                Dim c3() = {Color.LightCyan}
                                txt2 = {"Operazione", "Risposta"}
                                des2 = 10
                                p_l2_7(M2, N2, t2, L2, txt2, des2, c3)
                                ' Step 1 ends in att_niente on both sub-step branches, so no typed
                                ' answer is checked in this step.
                                att_niente()
                        End Select
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt = "Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'."
                                p_cons1(txt)
                                ' There are four accepted spellings: both factor orders, each with
                                ' and without a trailing "=". Spaces are not among them.
                                Dim matx = {"85x4=", "85x4", "4x85=", "4x85"}
                                ' The 1 selects the first white slot, which matches the
                                ' instruction text. Step 4 passes 2 for the second slot.
                                att_scrivi_etich_mult_t2_3(matx, 1, True)
                        End Select
                    Case > 1
                        ' Later sub-steps pass zeros instead of the answer list and slot number.
                        att_scrivi_etich_mult_t2_3(0, 0, 0)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt1 = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                                Dim txt2 = prep_testo.spieg_operaz
                                p_cons3(txt1, txt2, 1)
                                ' The grid tokens are paired by index with ria and rig. "8" gets
                                ' ria 3, rig 2; "5" gets 4, 2; "x" gets 5, 2; "4" gets 4, 3; "="
                                ' gets 5, 3. So the second factor's digit shares its ria with the
                                ' first factor's last digit.
                                Dim matx = {"8", "5", "x", "4", "="}
                                Dim ria = {3, 4, 5, 4, 5}
                                Dim rig = {2, 2, 2, 3, 3}
                                Dim ult_col = {2}
                                Dim ria_ris = {4}
                                Dim rig_ris = {4}
                                Dim num = 1
                                Dim size_num = 18
                                Dim col1 = 6
                                Dim col2 = 5
                                ' The grid is drawn with the first four numeric arguments 300,
                                ' 300, 30, 30. col1, col2 and num are passed again to
                                ' att_operaz_2, so those values must stay the same in both calls.
                                p_operaz(300, 300, 30, 30, col1, col2, matx, ria, rig, ult_col, ria_ris, rig_ris, size_num, num)
                                ' The expected result digits are listed in the order "0", "4",
                                ' "3", all at rig 4, with ria 4, 3 and 2. Read by increasing ria,
                                ' they give 340 = 85 x 4.
                                Dim matx2 = {"0", "4", "3"}
                                Dim ria2 = {4, 3, 2}
                                Dim rig2 = {4, 4, 4}
                                Dim mat_pt_err_x(0) As Integer
                                Dim mat_pt_err_y(0) As Object
                                Dim mat_pt_err_z(0) As Integer
                                ' These are one-element arrays. Only the Object array gets a
                                ' value, the hint text; the two Integer arrays keep their default
                                ' 0.
                                mat_pt_err_y(0) = "Scrivi il risultato"
                                att_operaz_2(matx2, ria2, rig2, mat_pt_err_x, mat_pt_err_y, mat_pt_err_z, col1, col2, num)
                        End Select
                    ' Later sub-steps rebuild the same expected-digit arrays without redrawing the
                    ' grid. Any change to the step-1 values in this case must be repeated here.
                    Case > 1
                        Dim num = 1
                        Dim col1 = 6
                        Dim col2 = 5
                        Dim matx2 = {"0", "4", "3"}
                        Dim ria2 = {4, 3, 2}
                        Dim rig2 = {4, 4, 4}
                        Dim mat_pt_err_x(0) As Integer
                        Dim mat_pt_err_y(0) As Object
                        Dim mat_pt_err_z(0) As Integer
                        mat_pt_err_y(0) = "Scrivi il risultato"
                        att_operaz_2(matx2, ria2, rig2, mat_pt_err_x, mat_pt_err_y, mat_pt_err_z, col1, col2, num)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' a is not declared in this routine, so these loops overwrite a
                                ' variable shared with other code. Do...Loop Until runs the body
                                ' before testing, so indices 1 through 40 of op_t, and then 1
                                ' through 10 of lin_t, are all hidden.
                                a = 1
                                Do
                                    op_t(a).visible = False
                                    a = a + 1
                                Loop Until a > 40
                                a = 1
                                Do
                                    lin_t(a).visible = False
                                    a = a + 1
                                Loop Until a > 10
                                MainForm.curs.Visible = False
                                ' The finished operation is written into the first slot, so it
                                ' stays visible while the conversion is typed into the second
                                ' slot.
                                t2_t(1).Text = "85 x 4 = 340"
                                Dim txt = "Scrivi nel secondo cartellino bianco la seconda operazione(equivalenza) e poi premi 'Invio'."
                                p_cons1(txt)
                                ' Only one exact string is accepted, with no spaces and lower-case
                                ' unit symbols: 340 decilitres equal 34 litres.
                                Dim Stri() As String = {"340dl=34l"}
                                att_scrivi_etich_mult_t2_3(Stri, 2, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mult_t2_3(0, 0, 0)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt1 = "Completa il cartellino con la prima risposta."
                                Dim txt2 = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                p_cons3(txt1, txt2, 1)
                                Dim msg1 = "340"
                                Dim msg2 = " decilitri di birra."
                                ' msg1 is the number the learner must type, and msg2 is the fixed
                                ' ending from the first sentence laid out in step 1. tt(1) is the
                                ' first answer label. The 7 and True are the same in both answer
                                ' steps.
                                att_scrivi_etich_mezzo_t(msg1, tt(1), msg2, 7, True)
                        End Select
                    ' Unlike steps 2 and 4, this step repeats the full call on later sub-steps
                    ' with the same values instead of passing zeros.
                    Case > 1
                        Dim msg1 = "340"
                        Dim msg2 = " decilitri di birra."
                        att_scrivi_etich_mezzo_t(msg1, tt(1), msg2, 7, True)
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt1 = "Completa il cartellino con la seconda risposta."
                                Dim txt2 = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                p_cons3(txt1, txt2, 1)
                                Dim msg1 = "34"
                                Dim msg2 = " litri di birra."
                                ' The second answer uses tt(2) and the litre value 34 from the
                                ' step-4 conversion.
                                att_scrivi_etich_mezzo_t(msg1, tt(2), msg2, 7, True)
                        End Select
                    Case > 1
                        Dim msg1 = "34"
                        Dim msg2 = " litri di birra."
                        att_scrivi_etich_mezzo_t(msg1, tt(2), msg2, 7, True)
                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' The last step shows a closing message and waits with att_niente,
                                ' both when it starts and on any later sub-step.
                                Dim txt1 = "Il problema  è finito, puoi procedere."
                                p_cons1(txt1)
                                att_niente()
                        End Select
                    Case > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' This is problem 27, with the same seven-step structure as esercizio01: 25x8 gives 200
    ''' litres, then 200l=2hl, then the two answer sentences in litres and hectolitres.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim ri1 = "Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare."
                                Dim ri2 = ""
                                p_cons8(ri1, 80, 14, 12, 1, True, ri2, 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_27", "f.i.n.e.27")
                                Dim N2() = {200}
                                Dim M2() = {40}
                                Dim t2 = {1, 1}
                                Dim L2() = {350, 400}
                                Dim c2() = {Color.White}
                                ' Unlike esercizio01, txt2 has two empty entries here while N2, M2
                                ' and c2 still have one.
                                Dim txt2 = {"", ""}
                                Dim des2 = 18
                                p_t2_7(N2, M2, t2, L2, c2, txt2, des2)
                                Dim N() = {558}
                                Dim M() = {34}
                                Dim t = {1, 1}
                                Dim L() = {520, 560}
                                Dim c() = {Color.Yellow}
                                Dim txt = {" Dopo 8 minuti nella vasca ci sono ....... litri di acqua.",
                                           " Dopo 8 minuti nella vasca ci sono ....... ettolitri di acqua."}
                                Dim des = 14
                                p_t_7(M, N, t, L, txt, des, c)
                                N2 = {100}
                                M2 = {20}
                                t2 = {1, 1}
                                L2 = {330, 500}
                                Dim c3() = {Color.LightCyan}
                                txt2 = {"Operazione", "Risposta"}
                                des2 = 10
                                p_l2_7(M2, N2, t2, L2, txt2, des2, c3)
                                att_niente()
                        End Select
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt = "Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'."
                                p_cons1(txt)
                                ' The accepted forms are both factor orders, each with and without
                                ' "=".
                                Dim matx = {"25x8=", "25x8", "8x25=", "8x25"}
                                att_scrivi_etich_mult_t2_3(matx, 1, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mult_t2_3(0, 0, 0)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt1 = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                                Dim txt2 = prep_testo.spieg_operaz
                                p_cons3(txt1, txt2, 1)
                                ' The layout matches esercizio01 position for position, so the
                                ' ria/rig arrays are identical and only the digits change.
                                Dim matx = {"2", "5", "x", "8", "="}
                                Dim ria = {3, 4, 5, 4, 5}
                                Dim rig = {2, 2, 2, 3, 3}
                                Dim ult_col = {2}
                                Dim ria_ris = {4}
                                Dim rig_ris = {4}
                                Dim num = 1
                                Dim size_num = 18
                                Dim col1 = 6
                                Dim col2 = 5
                                p_operaz(300, 300, 30, 30, col1, col2, matx, ria, rig, ult_col, ria_ris, rig_ris, size_num, num)
                                ' The digits are listed as "0", "0", "2" at ria 4, 3 and 2. Read
                                ' left to right, they give 200 = 25 x 8.
                                Dim matx2 = {"0", "0", "2"}
                                Dim ria2 = {4, 3, 2}
                                Dim rig2 = {4, 4, 4}
                                ' This is written as an initialiser, but it yields the same
                                ' one-element zero array as the (0) As Integer form used in the
                                ' later sub-step branch.
                                Dim mat_pt_err_x() As Integer = {0}
                                Dim mat_pt_err_y(0) As Object
                                Dim mat_pt_err_z(0) As Integer
                                mat_pt_err_y(0) = "Scrivi il risultato"
                                att_operaz_2(matx2, ria2, rig2, mat_pt_err_x, mat_pt_err_y, mat_pt_err_z, col1, col2, num)
                        End Select
                    Case > 1
                        Dim num = 1
                        Dim col1 = 6
                        Dim col2 = 5
                        Dim matx2 = {"0", "0", "2"}
                        Dim ria2 = {4, 3, 2}
                        Dim rig2 = {4, 4, 4}
                        Dim mat_pt_err_x(0) As Integer
                        Dim mat_pt_err_y(0) As Object
                        Dim mat_pt_err_z(0) As Integer
                        mat_pt_err_y(0) = "Scrivi il risultato"
                        att_operaz_2(matx2, ria2, rig2, mat_pt_err_x, mat_pt_err_y, mat_pt_err_z, col1, col2, num)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                a = 1
                                Do
                                    op_t(a).visible = False
                                    a = a + 1
                                Loop Until a > 40
                                a = 1
                                Do
                                    lin_t(a).visible = False
                                    a = a + 1
                                Loop Until a > 10
                                MainForm.curs.Visible = False
                                ' The completed operation replaces the learner's typed text in
                                ' slot 1 before the conversion is requested.
                                t2_t(1).Text = "25 x 8 = 200"
                                Dim txt = "Scrivi nel secondo cartellino bianco la seconda operazione(equivalenza) e poi premi 'Invio'."
                                p_cons1(txt)
                                ' The only accepted conversion is 200 litres equal 2 hectolitres,
                                ' typed exactly as shown.
                                Dim Stri() As String = {"200l=2hl"}
                                att_scrivi_etich_mult_t2_3(Stri, 2, True)
                        End Select
                    Case > 1
                        att_scrivi_etich_mult_t2_3(0, 0, 0)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt1 = "Completa il cartellino con la prima risposta."
                                Dim txt2 = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                p_cons3(txt1, txt2, 1)
                                Dim msg1 = "200"
                                Dim msg2 = " litri di acqua."
                                att_scrivi_etich_mezzo_t(msg1, tt(1), msg2, 7, True)
                        End Select
                    Case > 1
                        Dim msg1 = "200"
                        Dim msg2 = " litri di acqua."
                        att_scrivi_etich_mezzo_t(msg1, tt(1), msg2, 7, True)
                End Select
            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt1 = "Completa il cartellino con la seconda risposta."
                                Dim txt2 = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                p_cons3(txt1, txt2, 1)
                                ' The second answer is the hectolitre value from step 4, placed in
                                ' tt(2).
                                Dim msg1 = "2"
                                Dim msg2 = " ettolitri di acqua."
                                att_scrivi_etich_mezzo_t(msg1, tt(2), msg2, 7, True)
                        End Select
                    Case > 1
                        Dim msg1 = "2"
                        Dim msg2 = " ettolitri di acqua."
                        att_scrivi_etich_mezzo_t(msg1, tt(2), msg2, 7, True)
                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim txt1 = "Il problema  è finito, puoi procedere."
                                p_cons1(txt1)
                                att_niente()
                        End Select
                    Case > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' esercizio03 through esercizio12 have empty bodies. prep_int sets eserc(3) to eserc(12) to 0
    ''' and ult_eserc to 2, so ritorno is not pointed at them by the counters set in this module.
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

    ''' <summary>
    ''' When MainForm.rit is hidden, the screen is prepared from scratch. When it is visible,
    ''' n_intervento is cleared, scarica_tutto is called, and the current exercise resumes through
    ''' ritorno at its stored ne and sotto_es.
    ''' </summary>
    Sub inizio()
        Select Case MainForm.rit.Visible
            Case False
                ScreenPreparer.p_schermo()
            Case True
                n_intervento = 0
                ExerciseGenerator.scarica_tutto()
                ritorno()
        End Select
    End Sub

    ''' <summary>
    ''' This must run before the first ritorno, because the exercise routines branch on ne and
    ''' sotto_es and ritorno branches on esercx.
    ''' </summary>
    Sub prep_int()
        ' The value 7 matches the seven ne cases in esercizio01 and esercizio02.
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
        ' ult_eserc is the last exercise number. ritorno subtracts esercx from it to show how many
        ' exercises remain after the current one.
        ult_eserc = 2
        esercx = 1
        ne = 1
        sotto_es = 1
        ' sotto_sotto_es and numi are reset here but are not read anywhere in this module.
        sotto_sotto_es = 1
        numi = 0
        ScreenPreparer.prep_intervento()
    End Sub

    ''' <summary>
    ''' This public entry point lets other modules reach the private dispatcher ritorno.
    ''' </summary>
    Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        ' The counter shows exercises left after the current one: with ult_eserc 2, esercx 1 shows
        ' 1 and esercx 2 shows 0. An esercx above ult_eserc would show a negative number.
        MainForm.conta_es.text = ult_eserc - esercx
        ' Any esercx outside 1 to 12 matches no case, so nothing runs apart from the counter
        ' update above. "Case = 11" and "Case 11" test the same value.
        Select Case esercx
            Case = 1
                esercizio01()
            Case = 2
                esercizio02()
            Case = 3
                esercizio03()
            Case = 4
                esercizio04()
            Case = 5
                esercizio05()
            Case = 6
                esercizio06()
            Case = 7
                esercizio07()
            Case = 8
                esercizio08()
            Case = 9
                esercizio09()
            Case = 10
                esercizio10()
            Case 11
                esercizio11()
            Case 12
                esercizio12()
        End Select
    End Sub

End Module
