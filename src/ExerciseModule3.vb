''' <summary>
''' Runs six exercises on litres and their submultiples: decilitres, centilitres and millilitres.
''' Each exercise has two parts, chosen by ne. Part 1 is a pouring or conversion task, and part 2 is
''' a follow-up questionnaire or choice. prep_int seeds the shared counters (eserc, ult_eserc,
''' esercx, ne, sotto_es) before handing over to ScreenPreparer.prep_intervento. inizio and
''' ritorno_int both reach ritorno, which refreshes the remaining-exercise counter and dispatches on
''' esercx to the matching esercizio routine. Inside each part, the screen is built only on the
''' first step (sotto_es = 1) when memorizza returns "inizio". Later steps only call the checking
''' routine again.
''' </summary>
Module ExerciseModule3
    ''' <summary>
    ''' Litre and decilitre. Part 1 pours glasses into a one-litre bottle, and part 2 asks about the
    ''' glass and the decilitre-to-litre ratio.
    ''' </summary>
    Private Sub esercizio01()
        ' Only ne values 1 and 2 are handled, so any other value leaves this routine with nothing
        ' drawn or armed.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The twelfth argument is True here, and the returned value decides below
                        ' whether the screen is built. A second call with the fourteenth argument
                        ' True follows, made only in part 1 of the pouring and conversion steps.
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        ' On any result other than "inizio", this first step draws nothing and
                        ' arms no checker.
                        If uno = "inizio" Then
                            p_cons8("La bottiglia ha la capacità di un litro. Versa il contenuto dei bicchieri nella bottiglia facendo clic sui bicchieri.", 100, 14, 12, 0, True, "", 3)
                            p_recip1_bott(90, 330, 50, 3, Color.Black)
                            p_recip2(200, 240, 5, 2, 0.8, {247}, {248}, 70, 120)
                            ' The ten ids 1 to 10 give ten glasses. This matches the answers
                            ' expected in part 2: the glass holds a decilitre, and 10 of them make
                            ' a litre.
                            att_travaso_bott({1, 2, 3, 4, 5, 6, 7, 8, 9, 10}, True)
                        End If
                    ' From the second step on, the same ten glasses are re-armed without
                    ' rebuilding the bottle or the instructions.
                    Case Is > 1
                        att_travaso_bott({1, 2, 3, 4, 5, 6, 7, 8, 9, 10}, True)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons3("Rispondi alle domande.", prep_testo.spieg_scrivi_tab_mezzo_t_6, 2)
                            p_t_7_bis({48, 30, 30, 30}, {550}, calc_posx(5, 68, 4, 1), calc_posy(395, 50, 4, 1), {"Qual è la  capacita  di  un  bicchiere (un litro, un decalitro, un decilitro)? Un   ", "Quanti decilitri ci vogliono per fare un litro?  ", "Quanti decilitri ci vogliono per fare 2 litri?      ", "Quanti decilitri ci vogliono per fare 4 litri?      "}, {12}, {Color.Yellow})
                            ' The expected answers line up with the four questions above by the
                            ' row indices 1 to 4. For example, row 3 asks for decilitres in 2
                            ' litres and expects "20", which is 2 × 10.
                            att_scrivi_tab_ucase_t_3({"decilitro", "10", "20", "40"}, {1, 2, 3, 4}, tt, True)
                        End If
                    Case Is > 1
                        ' Later steps call the checker with zeros in every argument, so answers
                        ' and row indices come only from the first step.
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Litre-to-decilitre conversions in part 1, then a two-way choice of the rule used in part 2.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons8("Ricordando che un litro è uguale a 10 decilitri completa le seguenti equivalenze. (La prima è già risolta.)", 90, 16, 12, 8, True, prep_testo.spieg_scrivi_tab_mezzo_t_6, 1)
                            ' Row 1 is shown already solved as the worked example, so only rows 2
                            ' to 8 carry answers below. The fixed spacing relies on the monospaced
                            ' Courier New font set in p_t.
                            Dim int1 As Object = "1  l   equivale  a 10 dl"
                            Dim int2 As Object = "3  l equivalgono a .. dl"
                            Dim int3 As Object = "8  l equivalgono a .. dl"
                            Dim int4 As Object = "10 l equivalgono a .. dl"
                            Dim int5 As Object = "11 l equivalgono a .. dl"
                            Dim int6 As Object = "12 l      =        .. dl"
                            Dim int7 As Object = "17 l      =        .. dl"
                            Dim int8 As Object = "25 l      =        .. dl"
                            p_t({30}, {450}, {int1, int2, int3, int4, int5, int6, int7, int8}, calc_posx(50, 68, 8, 1), calc_posy(100, 45, 8, 1), {Color.Yellow}, {Color.Black}, {New Font("courier new", 16 * rsh, FontStyle.Bold)})
                            ' The seven answers map to rows 2 to 8 in order, each row's litres
                            ' times 10. For example, row 5 shows 11 l and expects "110", and row 8
                            ' shows 25 l and expects "250". Each answer pairs with a " dl" suffix,
                            ' so the three arrays must keep the same length and order as the row
                            ' list.
                            att_scrivi_tab_mezzo_t_6({"30", "80", "100", "110", "120", "170", "250"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" dl", " dl", " dl", " dl", " dl", " dl", " dl"}, {2, 2, 2, 2, 2, 2, 2}, True)
                        End If
                    Case Is > 1
                        ' Later steps pass zeros to every parameter, so the answer list is
                        ' supplied only on the first step.
                        att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons8("RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza fra litri e decilitri? Scegli la giusta risposta.", 90, 16, 12, 8, True, "", 3)
                            p_c_6({60}, {400}, calc_posx(80, 180, 2, 1), calc_posy(450, 60, 2, 1), 18, {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 100."})
                            ' The index 1 points at the first option, "multiplied by 10", which is
                            ' the rule behind the litre-to-decilitre rows of part 1.
                            att_risposte_c({1}, True)
                        End If
                    Case Is > 1
                        ' Repeated on later steps with the same answer index, so the choice stays
                        ' checked against the first option.
                        att_risposte_c({1}, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Same layout as esercizio01, but with a one-centilitre test tube. One click fills the bottle
    ''' while a white label shows the running amount in centilitres.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons8("Riempi la bottiglia facendo clic sulla provetta (il cartellino bianco indica quanti centilitri contiene la bottiglia in un certo istante).", 100, 14, 12, 8, True, "Facendo un solo clic sulla provetta che contiene un centilitro di liquido il recipiente si riempie automaticamente indicando nel cartellino la quantità di liquido presente in quel determinato istante.", 3)
                            p_recip1_bott(90, 330, 50, 3, Color.Black)
                            p_recip2(170, 320, 1, 1, 0.8, {249}, {250}, 70, 120)
                            pt(2).BringToFront()
                            pt(2).enabled = False
                            ' The white first label starts with empty text and sits beside a
                            ' second label reading "centilitri". The instruction text says it
                            ' shows the bottle's running content.
                            p_l({40}, {60, 120}, {"", "centilitri"}, calc_posx(200, 60, 1, 2), calc_posy(310, 38, 1, 2), {Color.White}, {New Font("arial", 18 * rsh, FontStyle.Bold)}, {2}, {1}, {Color.Black})
                            ' The 100 matches the centilitres in one litre, the figure the part 2
                            ' questions expect for filling one litre. The millilitre version
                            ' passes 1000.
                            att_travaso_bott2({1}, True, 100)
                        End If
                    Case Is > 1
                        att_travaso_bott2({1}, True, 100)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons3("Rispondi alle domande.", prep_testo.spieg_scrivi_tab_mezzo_t_6, 2)
                            p_t_7_bis({48, 30, 30, 30}, {550}, calc_posx(5, 68, 4, 1), calc_posy(395, 50, 4, 1), {"Qual  è  il contenuto  della  provetta (un litro, un  decilitro  un  centilitro)?   Un   ", "Quanti centilitri ci vogliono per fare 1 litro?      ", "Quanti centilitri ci vogliono per fare 2 litri?      ", "Quanti centilitri ci vogliono per fare 4 litri?      "}, {12}, {Color.Yellow})
                            ' As in esercizio01, answers map to rows 1 to 4. Rows 2 to 4 follow
                            ' litres × 100: 1 → 100, 2 → 200 and 4 → 400.
                            att_scrivi_tab_ucase_t_3({"centilitro", "100", "200", "400"}, {1, 2, 3, 4}, tt, True)
                        End If
                    Case Is > 1
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Litre-to-centilitre conversions with the same table layout as esercizio02, then the choice
    ''' of the multiplier.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons8("Ricordando che un litro è uguale a 100 centilitri completa le seguenti equivalenze. (La prima è già risolta.)", 90, 16, 12, 8, True, prep_testo.spieg_scrivi_tab_mezzo_t_6, 1)
                            Dim int1 As Object = "1  l   equivale  a 100 cl"
                            Dim int2 As Object = "3  l equivalgono a .. cl"
                            Dim int3 As Object = "8  l equivalgono a .. cl"
                            Dim int4 As Object = "10 l equivalgono a .. cl"
                            Dim int5 As Object = "11 l equivalgono a .. cl"
                            Dim int6 As Object = "12 l      =        .. cl"
                            Dim int7 As Object = "17 l      =        .. cl"
                            Dim int8 As Object = "25 l      =        .. cl"
                            p_t({30}, {450}, {int1, int2, int3, int4, int5, int6, int7, int8}, calc_posx(50, 68, 8, 1), calc_posy(100, 45, 8, 1), {Color.Yellow}, {Color.Black}, {New Font("courier new", 16 * rsh, FontStyle.Bold)})
                            ' Each answer is the row's litres times 100. For example, row 3 shows
                            ' 8 l and expects "800", and row 7 shows 17 l and expects "1700". The
                            ' order must stay aligned with rows 2 to 8 and the " cl" suffixes.
                            att_scrivi_tab_mezzo_t_6({"300", "800", "1000", "1100", "1200", "1700", "2500"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" cl", " cl", " cl", " cl", " cl", " cl", " cl"}, {2, 2, 2, 2, 2, 2, 2}, True)
                        End If
                    Case Is > 1
                        att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons8("RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza fra litri e centilitri? Scegli la giusta risposta.", 90, 16, 12, 8, True, "", 3)
                            p_c_6({60}, {400}, calc_posx(80, 180, 2, 1), calc_posy(450, 60, 2, 1), 18, {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 100."})
                            ' The index 2 points at the second option, "multiplied by 100", which
                            ' is the rule used for centilitres. This differs from esercizio02,
                            ' where the same two options are offered.
                            att_risposte_c({2}, True)
                        End If
                    Case Is > 1
                        att_risposte_c({2}, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Millilitre version of the test-tube exercise. The instruction text says the tube holds about
    ''' two or three drops.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons8("Questa provetta contiene un millilitro di liquido pari a due o tre gocce. Riempi la bottiglia facendo clic sulla provetta (il cartellino bianco indica quanti millilitri contiene la bottiglia in un certo istante).", 100, 14, 12, 8, True, "Facendo un solo clic sulla provetta che contiene un millilitro di liquido il recipiente si riempie automaticamente indicando nel cartellino la quantità di liquido presente in quel determinato istante.", 3)
                            p_recip1_bott(90, 330, 50, 3, Color.Black)
                            ' The same bottle is reused. Its first argument (170), the 0.4 (0.8 in
                            ' esercizio03) and the last value (150 instead of 120) differ from the
                            ' centilitre tube.
                            p_recip2(170, 350, 1, 1, 0.4, {249}, {250}, 70, 150)
                            pt(2).BringToFront()
                            pt(2).enabled = False
                            p_l({40}, {70, 120}, {"", "millilitri"}, calc_posx(200, 70, 1, 2), calc_posy(310, 38, 1, 2), {Color.White}, {New Font("arial", 18 * rsh, FontStyle.Bold)}, {2}, {1}, {Color.Black})
                            ' The 1000 matches the millilitres in a litre, which part 2 then asks
                            ' for ("1000" for 1 litre).
                            att_travaso_bott2({1}, True, 1000)
                        End If
                    Case Is > 1
                        att_travaso_bott2({1}, True, 1000)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons3("Rispondi alle domande.", prep_testo.spieg_scrivi_tab_mezzo_t_6, 2)
                            p_t_7_bis({48, 30, 30, 30}, {550}, calc_posx(5, 68, 4, 1), calc_posy(395, 50, 4, 1), {"Qual è il contenuto  della  provetta  (un decilitro  un  centilitro  un   millilitro)? Un  ", "Quanti millilitri ci vogliono per fare 1 litro?      ", "Quanti millilitri ci vogliono per fare 2 litri?      ", "Quanti millilitri ci vogliono per fare 4 litri?      "}, {12}, {Color.Yellow})
                            ' Rows 2 to 4 expect litres × 1000: 1 → 1000, 2 → 2000 and 4 → 4000.
                            att_scrivi_tab_ucase_t_3({"millilitro", "1000", "2000", "4000"}, {1, 2, 3, 4}, tt, True)
                        End If
                    Case Is > 1
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Litre-to-millilitre conversions, then the multiplier choice, with the options shifted to 100
    ''' and 1000.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons8("Ricordando che un litro è uguale a 1000 millilitri completa le seguenti equivalenze. (La prima è già risolta.)", 90, 16, 12, 8, True, prep_testo.spieg_scrivi_tab_mezzo_t_6, 1)
                            Dim int1 As Object = "1  l   equivale  a 1000 ml"
                            Dim int2 As Object = "3  l equivalgono a .. ml"
                            Dim int3 As Object = "8  l equivalgono a .. ml"
                            Dim int4 As Object = "10 l equivalgono a .. ml"
                            Dim int5 As Object = "11 l equivalgono a .. ml"
                            Dim int6 As Object = "12 l      =        .. ml"
                            Dim int7 As Object = "17 l      =        .. ml"
                            Dim int8 As Object = "25 l      =        .. ml"
                            p_t({30}, {450}, {int1, int2, int3, int4, int5, int6, int7, int8}, calc_posx(50, 68, 8, 1), calc_posy(100, 45, 8, 1), {Color.Yellow}, {Color.Black}, {New Font("courier new", 16 * rsh, FontStyle.Bold)})
                            ' Each answer is litres × 1000. For example, row 2 shows 3 l and
                            ' expects "3000", and row 8 shows 25 l and expects "25000". All seven
                            ' pair with " ml" in the same order.
                            att_scrivi_tab_mezzo_t_6({"3000", "8000", "10000", "11000", "12000", "17000", "25000"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" ml", " ml", " ml", " ml", " ml", " ml", " ml"}, {2, 2, 2, 2, 2, 2, 2}, True)
                        End If
                    Case Is > 1
                        att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim uno = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If uno = "inizio" Then
                            p_cons8("RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza fra litri e millilitri? Scegli la giusta risposta.", 90, 16, 12, 8, True, "", 3)
                            p_c_6({60}, {400}, calc_posx(80, 180, 2, 1), calc_posy(450, 60, 2, 1), 18, {"Ho moltliplicato sempre per 100.", "Ho moltliplicato sempre per 1000."})
                            ' Here the options are ×100 and ×1000, so index 2 now points at ×1000,
                            ' the rule for millilitres.
                            att_risposte_c({2}, True)
                        End If
                    Case Is > 1
                        att_risposte_c({2}, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Exercises 7 to 12 have empty bodies, so when ritorno dispatches to one of them, nothing is
    ''' shown for that step. prep_int sets their eserc entries to 0 and stops ult_eserc at 6.
    ''' </summary>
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

    Sub inizio()
        ' Selecting on a Boolean acts as an If/Else. While MainForm.rit is hidden, only the screen
        ' is prepared, and no exercise is started.
        Select Case MainForm.rit.Visible
            Case False
                ScreenPreparer.p_schermo()
                Exit Sub
            Case True
                ' n_intervento is reset and scarica_tutto is called before ritorno, so dispatching
                ' to the current exercise follows that clean-up.
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select
    End Sub
    Sub prep_int()
        ' Entries 1 to 6 get 2, matching the two parts (ne 1 and 2) of each filled exercise.
        ' Entries 7 to 12 get 0, matching the empty routines.
        eserc(1) = 2
        eserc(2) = 2
        eserc(3) = 2
        eserc(4) = 2
        eserc(5) = 2
        eserc(6) = 2
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' ult_eserc is the last exercise with content. ritorno subtracts esercx from it for the
        ' on-screen counter.
        ult_eserc = 6
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' Called last, so prep_intervento runs with every counter already at its starting value:
        ' exercise 1, part 1, step 1.
        ScreenPreparer.prep_intervento()
    End Sub
    ''' <summary>
    ''' Public entry point that goes straight to the private dispatcher without the visibility check
    ''' and clean-up done in inizio.
    ''' </summary>
    Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows how many exercises remain after the current one. For example, esercx = 1 gives 6 −
        ' 1 = 5, and esercx = 6 gives 0. The Integer result is assigned straight to the text
        ' property.
        MainForm.conta_es.text = ult_eserc - esercx
        ' Values of esercx outside 1 to 12 match no case, so only the counter above is updated.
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
