''' <summary>
''' Builds and checks a series of exercises on the gram and its tenths, hundredths and thousandths,
''' all drawn on the shared main form. prep_int marks exercises 1 to 9 as active, sets the exercise
''' and sub-step counters to 1 and hands off to ScreenPreparer. inizio and ritorno_int reach
''' ritorno, which shows how many exercises are left and runs the routine picked by esercx. Each of
''' the first nine routines acts only while ne is 1. On sub-step 1 it builds its screen only when
''' memorizza returns "inizio", then arms the answer checker. On any later sub-step it only re-arms
''' the checker with the same expected answers.
''' </summary>
Module Exercises2

#Region "Subroutine pubbliche"

    Private Sub esercizio01()
        ' Everything below depends on the module-level counters ne and sotto_es, so this routine
        ' does nothing for any other value of ne.
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    ' The result is an Object compared with a String on the next line, which
                    ' relies on late binding. The screen is built only when that result equals
                    ' "inizio".
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        Dim pp() As Integer
                        Dim pos, pose, t As Object
                        Dim fo As Font
                        Dim col As Color = Color.Yellow, colp() As Color = {Color.Transparent}

                        prep_cons.p_cons8("Sui piatti di questa bilancia ci sono dei cilindri di sughero che è un materiale leggerissimo. Osserva i simboli scritti sui cilindri che indicano il peso e scegli la risposta giusta per ogni domanda.", 100, 12, 10, 9, True, "", 1)
                        ' Gives pp a single element, matching the one-element arrays passed beside
                        ' it for position, image number, scale and the flag.
                        ReDim pp(0)
                        prep_imm.p_im3_6_bis({140}, {320}, {271}, {0.6}, pp, {True})
                        t = {"Su i due piatti della bilancia c'è lo stesso peso?", "Quanto pesa il cilindro sul piatto di sinistra?", "Quanto pesa ogni cilindro sul piatto di destra?", "Quanti decigrammi ci vogliono per fare un grammo?"}
                        ' The two position helpers are called once for the four question labels
                        ' and again further down, with new arguments, for the eight answer
                        ' choices. The label call receives the first results before pos and pose
                        ' are reassigned.
                        pos = calc_posx(1, 200, 4, 1)
                        pose = calc_posy(340, 65, 4, 1)
                        ' The font size of 14 is multiplied by rsh, so the question text follows
                        ' whatever scale rsh holds.
                        fo = New Font("arial", 14 * rsh, FontStyle.Bold)
                        prep_la.p_l1_11({30}, {558}, t, pos, pose, {fo}, {1}, {0}, {col}, colp)
                        pos = calc_posx(5, 270, 4, 2)
                        pose = calc_posy(365, 65, 4, 2)
                        ' The eight choices come in consecutive pairs, one pair for each question
                        ' in t.
                        t = {"Sì, perchè sono in equilibrio", "No", "Un grammo", "Un decigrammo", "Un grammo", "Un decigrammo", "10", "100"}
                        prep_cb.p_c_6({30}, {250}, pos, pose, 12, t)
                        ' The four numbers take one choice from each pair of t. Positions 1, 3, 6
                        ' and 7 are "Sì, perchè sono in equilibrio", "Un grammo", "Un decigrammo"
                        ' and "10".
                        att_risp.att_risposte_c({1, 3, 6, 7}, True)
                    End If
                Case Is > 1
                    ' A later sub-step skips building the screen and re-arms the checker with the
                    ' same expected choices as sub-step 1.
                    att_risp.att_risposte_c({1, 3, 6, 7}, True)
            End Select
        End If
    End Sub

    Private Sub esercizio02()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        Dim pp() As Integer
                        Dim pos, pose, t As Object
                        Dim fo As Font
                        Dim col As Color = Color.Yellow, colp() As Color = {Color.Transparent}

                        prep_cons.p_cons8("Anche qui ci sono dei cilindri di sughero che pesano ancora meno. Osserva i simboli scritti sui cilindri che indicano il peso e scegli la risposta giusta per ogni domanda.", 100, 12, 10, 9, True, "", 1)
                        ReDim pp(0)
                        ' Matches exercise 1 except for the image number and the image top
                        ' coordinate (280 here, not 320).
                        prep_imm.p_im3_6_bis({140}, {280}, {272}, {0.6}, pp, {True})
                        t = {"Su i due piatti della bilancia c'è lo stesso peso?", "Quanto pesa il cilindro sul piatto di sinistra?", "Quanto pesa ogni cilindro sul piatto di destra?", "Quanti centigrammi ci vogliono per fare un decigrammo?"}
                        pos = calc_posx(1, 200, 4, 1)
                        pose = calc_posy(340, 65, 4, 1)
                        fo = New Font("arial", 14 * rsh, FontStyle.Bold)
                        prep_la.p_l1_11({30}, {558}, t, pos, pose, {fo}, {1}, {0}, {col}, colp)
                        pos = calc_posx(5, 270, 4, 2)
                        pose = calc_posy(365, 65, 4, 2)
                        t = {"Sì, perchè sono in equilibrio", "No", "Un centigrammo", "Un decigrammo", "Un centigrammo", "Un decigrammo", "10", "100"}
                        prep_cb.p_c_6({30}, {250}, pos, pose, 12, t)
                        ' Here the choices taken from each pair are 1, 4, 5 and 7: "Sì", "Un
                        ' decigrammo" for the left cylinder, "Un centigrammo" for each right
                        ' cylinder, and "10".
                        att_risp.att_risposte_c({1, 4, 5, 7}, True)
                    End If
                Case Is > 1
                    att_risp.att_risposte_c({1, 4, 5, 7}, True)
            End Select
        End If
    End Sub

    Private Sub esercizio03()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        Dim pp() As Integer
                        Dim pos, pose, t As Object
                        Dim fo As Font
                        Dim col As Color = Color.Yellow, colp() As Color = {Color.Transparent}

                        prep_cons.p_cons8("Anche qui ci sono dei cilindri di sughero che pesano ancora meno. Osserva i simboli scritti sui cilindri che indicano il peso e scegli la risposta giusta per ogni domanda.", 100, 12, 10, 9, True, "", 1)
                        ReDim pp(0)
                        ' Same layout as exercise 2, but with image 273 drawn at scale 0.8 rather
                        ' than 0.6.
                        prep_imm.p_im3_6_bis({140}, {280}, {273}, {0.8}, pp, {True})
                        t = {"Su i due piatti della bilancia c'è lo stesso peso?", "Quanto pesa il cilindro sul piatto di sinistra?", "Quanto pesa ogni cilindro sul piatto di destra?", "Quanti milligrammi ci vogliono per fare un centigrammo?"}
                        pos = calc_posx(1, 200, 4, 1)
                        pose = calc_posy(340, 65, 4, 1)
                        fo = New Font("arial", 14 * rsh, FontStyle.Bold)
                        prep_la.p_l1_11({30}, {558}, t, pos, pose, {fo}, {1}, {0}, {col}, colp)
                        pos = calc_posx(5, 270, 4, 2)
                        pose = calc_posy(365, 65, 4, 2)
                        t = {"Sì, perchè sono in equilibrio", "No", "Un milligrammo", "Un centigrammo", "Un milligrammo", "Un centigrammo", "10", "100"}
                        prep_cb.p_c_6({30}, {250}, pos, pose, 12, t)
                        ' The same indices as exercise 2 now select "Un centigrammo" for the left
                        ' cylinder and "Un milligrammo" for each right cylinder.
                        att_risp.att_risposte_c({1, 4, 5, 7}, True)
                    End If
                Case Is > 1
                    att_risp.att_risposte_c({1, 4, 5, 7}, True)
            End Select
        End If
    End Sub

    Private Sub esercizio04()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        prep_cons.p_cons8("Leggi il seguente testo e poi rispondi alle domande.", 80, 14, 10, 9, True, prep_testo.spieg_scrivi_tab_t_3, 1)
                        prep_rtbox.p_rtb2(160, 560, 0, 80, Color.GreenYellow, "probl_28", "f.i.n.e.28")
                        prep_imm.p_im3_6({10}, {480}, {274}, {0.9}, {0}, {True})
                        ' Three prompts at computed positions. The trailing spaces in each prompt
                        ' string are part of the text passed in.
                        prep_tx.p_t_7_bis({30}, {550}, calc_posx(5, 68, 3, 1), calc_posy(490, 35, 3, 1), {"Quanti milligrammi ci vogliono per fare un grammo?     ", "Quanti centigrammi ci vogliono per fare un grammo?    ", "Quanti decigrammi ci vogliono per fare un grammo?     "}, {12}, {Color.Yellow})
                        ' The expected answers follow the prompt order: 1000 milligrams, 100
                        ' centigrams and 10 decigrams per gram.
                        attiva_scrivi.att_scrivi_tab_ucase_t_3({"1000", "100", "10"}, {1, 2, 3}, tt, True)
                    End If
                Case Is > 1
                    ' On later sub-steps the checker gets zeros instead of the answer list and
                    ' prompt indices, which are passed only on sub-step 1.
                    attiva_scrivi.att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
            End Select
        End If
    End Sub

    Private Sub esercizio05()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        prep_cons.p_cons8("Metti questi cilindri di suggero a fianco del rispettivo cartellino che ne indica il peso.", 70, 14, 10, 9, True, prep_testo.spieg_ass_im, 3)
                        ' Each label is prefixed with two line feeds, so its visible text starts
                        ' two lines lower inside its box.
                        Dim acapo As Object = vbLf & vbLf
                        prep_ass.p_ass_vert_im_11(10, 75, 200, 100, 130, 350, 130, 0.55, 16, {acapo + "Grammo", acapo + "Decigrammo", acapo + "Centigrammo", acapo + "Milligrammo"}, {275, 276, 278, 277}, {Color.Yellow})
                        attiva.att_ass_im({2, 3, 1, 4}, True)
                    End If
                Case Is > 1
                    attiva.att_ass_im({2, 3, 1, 4}, True)
            End Select
        End If
    End Sub

    Private Sub esercizio06()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        prep_cons.p_cons8("Metti in ordine queste unità di misura dalla più piccola alla più grande.", 70, 14, 10, 9, True, prep_testo.spieg_ass_im, 3)
                        ' The words are deliberately not in size order. The number labels 1 to 4
                        ' are the slots they must be matched to.
                        prep_ass.p_ass_vert_l2_12(50, 130, 50, 200, 35, 300, 100, 18, {"1", "2", "3", "4"}, {"decigrammo", "centigrammo", "grammo", "milligrammo"}, {Color.Yellow}, {Color.Magenta, Color.Magenta, Color.Green, Color.Magenta})
                        ' Each value is the rank, from smallest to largest, of the word at the
                        ' same position in the word list. For example, "milligrammo" is fourth in
                        ' the list and gets 1, and "grammo" is third and gets 4.
                        attiva.att_ass_l2({3, 2, 4, 1})
                    End If
                Case Is > 1
                    attiva.att_ass_l2({3, 2, 4, 1})
            End Select
        End If
    End Sub

    Private Sub esercizio07()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        prep_cons.p_cons8("Per ogni unità di misura esiste un simbolo, che è più breve da scrivere. Individua il simbolo  e mettilo accanto alla relativa unità di misura.", 90, 14, 10, 9, True, prep_testo.spieg_ass_im, 3)
                        prep_ass.p_ass_vert_l2_12(50, 130, 200, 70, 35, 300, 100, 18, {"grammo", "decigrammo", "centigrammo", "milligrammo"}, {"dg", "g", "mg", "cg"}, {Color.Yellow}, {Color.Green, Color.Magenta, Color.Green, Color.Green})
                        ' Read the same way, each value gives the unit list position for the
                        ' symbol at that index. "dg" maps to 2 (decigrammo), "g" to 1, "mg" to 4
                        ' and "cg" to 3.
                        attiva.att_ass_l2({2, 1, 4, 3})
                    End If
                Case Is > 1
                    attiva.att_ass_l2({2, 1, 4, 3})
            End Select
        End If
    End Sub

    Private Sub esercizio08()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        prep_cons.p_cons8("Metti in ordine questi simboli dal minore al maggiore.", 90, 14, 10, 9, True, prep_testo.spieg_ass_im, 3)
                        prep_ass.p_ass_vert_l2_12(150, 130, 70, 70, 35, 200, 100, 18, {"1", "2", "3", "4"}, {"g", "cg", "dg", "mg"}, {Color.Yellow}, {Color.Magenta, Color.Green, Color.Green, Color.Green})
                        ' The ranks of g, cg, dg and mg from smallest to largest are 4, 2, 3 and
                        ' 1, following the same pattern as exercise 6.
                        attiva.att_ass_l2({4, 2, 3, 1})
                    End If
                Case Is > 1
                    attiva.att_ass_l2({4, 2, 3, 1})
            End Select
        End If
    End Sub

    Private Sub esercizio09()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim r As Object = memorizza(,,,,,,,,,,, True)
                    If r = "inizio" Then
                        prep_cons.p_cons8("Scrivi vicino ad ogni simbolo il nome dell'unità di misura che rappresenta.", 80, 14, 10, 9, True, prep_testo.spieg_scrivi_tab_t_3, 1)
                        prep_tx.p_t_7({50}, {340}, calc_posx(110, 68, 4, 1), calc_posy(150, 100, 4, 1), {"  g = ", " dg = ", " cg = ", " mg = "}, 24, {Color.Yellow})
                        ' The expected names follow the order of the symbol labels g, dg, cg and
                        ' mg.
                        attiva_scrivi.att_scrivi_tab_t_3({"grammo", "decigrammo", "centigrammo", "milligrammo"}, {1, 2, 3, 4}, tt, True)
                    End If
                Case Is > 1
                    ' As in exercise 4, later sub-steps call the checker with zeros only.
                    attiva_scrivi.att_scrivi_tab_t_3(0, 0, 0, 0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Exercises 10 to 12 have empty bodies. prep_int marks them with 0 and leaves them out of the
    ''' count of 9.
    ''' </summary>
    Private Sub esercizio10()

    End Sub

    Private Sub esercizio11()

    End Sub

    Private Sub esercizio12()

    End Sub

    Public Sub inizio()
        ' The two branches cover both values of rit.Visible. A hidden rit prepares a fresh screen,
        ' and a visible one clears n_intervento, unloads everything and redraws the current
        ' exercise.
        If MainForm.rit.Visible = False Then
            ScreenPreparer.p_schermo()
        ElseIf MainForm.rit.Visible = True Then
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End If
    End Sub

    Public Sub prep_int()
        ' Entries 1 to 9 are set to 1 and entries 10 to 12 to 0, matching the nine exercises that
        ' have bodies.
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
        ' ult_eserc is the number of the last exercise, and ritorno subtracts esercx from it for
        ' the progress label.
        ult_eserc = 9
        ' All counters restart at their first value before ScreenPreparer takes over. The exercise
        ' index, ne and both sub-step levels start at 1, and numi starts at 0.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ScreenPreparer.prep_intervento()
    End Sub

    Public Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        ' The Integer difference is assigned to the text property through implicit conversion. For
        ' example, with ult_eserc 9 and esercx 1 the label reads 8.
        MainForm.conta_es.text = ult_eserc - esercx

        ' esercx chooses the routine. Values 10 to 12 reach empty routines, and any value outside
        ' 1 to 12 does nothing.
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

#End Region

End Module
