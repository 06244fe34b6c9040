''' <summary>
''' Runs a short series of exercises on litre-based capacity units and routes the program to
''' whichever one the counter esercx selects. prep_int fills the eserc table, sets esercx, ult_eserc
''' and the sub-step counters to their starting values, and then calls prep_intervento. inizio
''' either builds the screen or clears it and calls ritorno. ritorno updates the remaining-count
''' label and dispatches to the matching esercizioNN routine. Each exercise draws its widgets and
''' registers its expected answers only on the first sub-step, when memorizza returns "inizio". On
''' later sub-steps it only repeats the answer-registration call.
''' </summary>
Module ExerciseRunner3

    ''' <summary>
    ''' Work is done only when ne is 1. When sotto_es is 1, the screen is built, but only if
    ''' memorizza reports "inizio". When sotto_es is above 1, only the answer call at the end of
    ''' this routine runs.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                Dim testo As String = "Leggi il seguente testo e poi rispondi alle domande."
                                Dim Spiegazione As Object = spieg_scrivi_tab_t_3
                                Call p_cons8(testo, 70, 14, 12, 1, True, Spiegazione, 3)

                                Call p_rtb(230, 560, 0, 71, Color.LawnGreen, "probl_07", "f.i.n.e.07")

                                ' The three question strings are laid out with calc_posx and
                                ' calc_posy, each given a count of 3 to match the three rows.
                                ' Their order fixes the row indices 1, 2 and 3 that the answers on
                                ' the next call refer to.
                                p_t_7(New Integer() {30}, New Integer() {450}, calc_posx(2, 68, 3, 1), calc_posy(390, 55, 3, 1), New String() {" Quanti litri ci vogliono per fare un decalitro?          ", " Quanti litri ci vogliono per fare un ettolitro?            ", " Quanti decalitri ci vogliono per fare un ettolitro?    "}, 12, New Color() {Color.Yellow})

                                ' Expected answers are given by row. A decalitre is 10 litres (row
                                ' 1), a hectolitre is 100 litres (row 2), and a hectolitre is 10
                                ' decalitres (row 3).
                                att_scrivi_tab_ucase_t_3(New String() {"10", "100", "10"}, New Integer() {1, 2, 3}, tt, True)
                        End Select
                    Case Is > 1
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select

    End Sub
    Private Sub esercizio02() 'Metti in ordine queste unità di misura dalla più piccola alla più grande.

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The state is read before the second memorizza call. The Select below
                        ' therefore tests the value from before that call, so the two lines must
                        ' stay in this order.
                        Dim stato As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        Select Case stato
                            Case "inizio"
                                Call p_cons8("Metti in ordine queste unità di misura dalla più piccola alla più grande.", 95, 18, 12, 9, True, spieg_ass_im, 3)
                                Call p_ass_vert_l2_12(30, 130, 50, 200, 40, 320, 80, 24, New String() {"1", "2", "3", "4", "5", "6"}, New String() {"decilitro", "millilitro", "litro", "centilitro", "ettolitro", "decalitro"}, New Color() {Color.Yellow}, New Color() {Color.LawnGreen, Color.LawnGreen, Color.Magenta, Color.LawnGreen, Color.Green, Color.Green})
                                ' Read against the two lists, the arguments give each right-hand
                                ' entry, in order, the position of its match on the left. From
                                ' smallest to largest, decilitro is 3, millilitro 1, litro 4,
                                ' centilitro 2, ettolitro 6 and decalitro 5.
                                att_ass_l2(3, 1, 4, 2, 6, 5)
                        End Select
                    Case Is > 1
                        ' Later sub-steps repeat the same argument list as the "inizio" branch, so
                        ' any change to the answers must be made in both places.
                        att_ass_l2(3, 1, 4, 2, 6, 5)
                End Select
        End Select

    End Sub
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim stato As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        Select Case stato
                            Case "inizio"
                                Call p_cons8("Per ogni unità di misura esiste un simbolo, che è più breve da scrivere. Individua il simbolo  e mettilo accanto alla relativa unità di misura.", 95, 16, 12, 9, True, spieg_ass_im, 3)
                                Call p_ass_vert_l2_12(30, 130, 200, 70, 40, 320, 80, 24, New String() {"millilitro", "centilitro", "decilitro", "litro", "decalitro", "ettolitro"}, New String() {"cl", "l", "ml", "dl", "hl", "dal"}, New Color() {Color.Yellow}, New Color() {Color.LawnGreen, Color.Magenta, Color.LawnGreen, Color.LawnGreen, Color.Green, Color.Green})
                                ' Each right-hand symbol is paired with the left unit at the given
                                ' position. For example, cl goes to position 2 (centilitro) and
                                ' dal goes to position 5 (decalitro).
                                att_ass_l2(2, 4, 1, 3, 6, 5)
                        End Select
                    Case Is > 1
                        att_ass_l2(2, 4, 1, 3, 6, 5)
                End Select
        End Select
    End Sub
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim stato As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        Select Case stato
                            Case "inizio"
                                Call p_cons8("Per ognuno di questi recipienti scegli l'unità di misura che più si avvicina alla loro capacità.", 95, 16, 12, 9, True, spieg_ass_im, 3)
                                Call p_ass_vert_l2_12(30, 130, 300, 70, 40, 380, 80, 20, New String() {"Tanica", "Siringa", "Bicchiere", "Tappo del dentifricio", "Damigiana", "Bottiglia"}, New String() {"cl", "l", "ml", "dl", "hl", "dal"}, New Color() {Color.Yellow}, New Color() {Color.LawnGreen, Color.Magenta, Color.LawnGreen, Color.LawnGreen, Color.Green, Color.Green})
                                ' With the same symbol list, the pairing puts cl with Siringa, l
                                ' with Bottiglia, ml with the toothpaste cap, dl with Bicchiere,
                                ' hl with Damigiana and dal with Tanica.
                                att_ass_l2(2, 6, 4, 3, 5, 1)
                        End Select
                    Case Is > 1
                        att_ass_l2(2, 6, 4, 3, 5, 1)
                End Select
        End Select

    End Sub
    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim stato As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        Select Case stato
                            Case "inizio"
                                Call p_cons8("Metti in ordine questi simboli dal minore al maggiore.", 95, 16, 12, 9, True, spieg_ass_im, 3)
                                Call p_ass_vert_l2_12(100, 130, 50, 70, 40, 220, 80, 24, New String() {"1", "2", "3", "4", "5", "6"}, New String() {"cl", "l", "ml", "dl", "hl", "dal"}, New Color() {Color.Yellow}, New Color() {Color.LawnGreen, Color.Magenta, Color.LawnGreen, Color.LawnGreen, Color.Green, Color.Green})
                                ' The symbols are listed in the same order as in esercizio03, so
                                ' the order from smallest to largest gives the same argument list.
                                att_ass_l2(2, 4, 1, 3, 6, 5)
                        End Select
                    Case Is > 1
                        att_ass_l2(2, 4, 1, 3, 6, 5)
                End Select

        End Select

    End Sub
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim stato As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        Select Case stato
                            Case "inizio"
                                Call p_cons8("Scrivi vicino ad ogni simbolo il nome dell'unità di misura che rappresenta.", 95, 16, 12, 7, True, spieg_scrivi_tab_t_3, 1)
                                ' Six symbol prompts are placed with calc_posx and calc_posy, each
                                ' given a count of 6. Their order, from hl down to ml, defines
                                ' rows 1 to 6 for the answer list that follows.
                                p_t_7(New Integer() {48}, New Integer() {320}, calc_posx(130, 68, 6, 1), calc_posy(150, 70, 6, 1), New String() {" hl = ", " dal = ", "  l = ", " dl = ", " cl = ", " ml = "}, 24, New Color() {Color.Yellow})
                                att_scrivi_tab_t_3(New String() {"ettolitro", "decalitro", "litro", "decilitro", "centilitro", "millilitro"}, New Integer() {1, 2, 3, 4, 5, 6}, tt, True)
                        End Select
                    Case Is > 1
                        att_scrivi_tab_t_3(0, 0, 0, 0)
                End Select
        End Select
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
    ''' If MainForm.rit is hidden, the screen is built through p_schermo. Otherwise, n_intervento is
    ''' reset to 0 and scarica_tutto runs before ritorno, so the current exercise is redrawn on a
    ''' cleared state.
    ''' </summary>
    Sub inizio()
        If MainForm.rit.Visible = False Then
            Call p_schermo()
        Else
            If MainForm.rit.Visible = True Then
                n_intervento = 0
                scarica_tutto()
                Call ritorno()
            End If
        End If

    End Sub
    ''' <summary>
    ''' All counters and table entries are set before prep_intervento runs, so it sees the series
    ''' starting at exercise 1, sub-step 1. Because ult_eserc is 6, ritorno dispatches only
    ''' exercises 1 to 6 as esercx advances.
    ''' </summary>
    Sub prep_int()
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 1
        eserc(5) = 1
        eserc(6) = 1
        eserc(7) = 3
        eserc(8) = 3
        eserc(9) = 1
        eserc(10) = 1
        eserc(11) = 0
        eserc(12) = 0
        ult_eserc = 6
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()

    End Sub
    ''' <summary>
    ''' ritorno is Private, so other modules reach it through this Sub, which is Public by default
    ''' inside a Module.
    ''' </summary>
    Sub ritorno_int()
        Call ritorno()
    End Sub
    Private Sub ritorno()
        ' The label shows how many exercises remain after the current one. With ult_eserc at 6,
        ' esercx 1 displays 5 and esercx 6 displays 0. The integer difference is converted to text
        ' implicitly.
        MainForm.conta_es.text = ult_eserc - esercx
        ' An esercx value outside 1 to 12 matches no Case, so nothing is drawn. The label has
        ' already been updated by then.
        Select Case esercx
            Case 1
                Call esercizio01()
            Case 2
                Call esercizio02()
            Case 3
                Call esercizio03()
            Case 4
                Call esercizio04()
            Case 5
                Call esercizio05()
            Case 6
                Call esercizio06()
            Case 7
                Call esercizio07()
            Case 8
                Call esercizio08()
            Case 9
                Call esercizio09()
            Case 10
                Call esercizio10()
            Case 11
                Call esercizio11()
            Case 12
                Call esercizio12()
        End Select

    End Sub
End Module
