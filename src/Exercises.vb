''' <summary>
''' Runs a short series of exercises on litres, decalitres and hectolitres. prep_int seeds the
''' shared counters and then calls prep_intervento. ritorno dispatches on esercx to one of twelve
''' esercizioNN subs, of which only the first four have bodies. Each exercise branches on the shared
''' ne and sotto_es values. With sotto_es = 1 it asks memorizza for a value, and only when that
''' value is "inizio" does it write the instructions, lay out the widgets and call an att_ routine
''' with the expected answers; any higher sotto_es skips the layout and only calls the att_ routine
''' again.
''' </summary>
Module Exercises
    ''' <summary>
    ''' Part 1 (ne = 1) is a pouring exercise with bottles and a large container, and part 2 (ne =
    ''' 2) asks four typed questions whose answers are decalitre multiples.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim tx, sap As Object
                        ' Only the twelfth argument is non-Nothing, and the result gates the whole
                        ' layout below, which runs only when memorizza returns "inizio". The
                        ' second call puts True in the fourteenth position instead, and its result
                        ' is discarded.
                        tx = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If tx = "inizio" Then
                            Dim s, tq, n As Object
                            ' testo che le bottiglie contengono un litro
                            s = "Queste bottiglie hanno la capacità di un litro. Versa il contenuto delle bottiglie nel contenitore grande facendo clic sulle bottiglie."
                            tq = ""
                            ' tq is the empty string here, whereas esercizio02 and esercizio04
                            ' pass spieg_scrivi_tab_mezzo_t_6 in this same argument position.
                            p_cons8(s, 100, 14, 12, 8, True, tq, 3)
                            ' recipienti
                            p_recip1(90, 360, 80, 200, 3, Color.Black)
                            ' n and sap are one-element arrays for p_recip2; esercizio03 passes
                            ' the same pair of values 245 and 246 in the same positions.
                            n = {245}
                            sap = {246}
                            'prep gruppo recipienti duepezzi
                            p_recip2(200, 240, 5, 2, 0.5, n, sap, 70, 150)

                            ' travaso
                            att_travaso({1, 2, 3, 4, 5, 6, 7, 8, 9, 10}, True)

                        End If
                    Case Is > 1
                        ' Later sub-steps skip memorizza and the layout and go straight to the
                        ' same att_travaso call as the first sub-step.
                        att_travaso({1, 2, 3, 4, 5, 6, 7, 8, 9, 10}, True)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim tx
                        tx = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If tx = "inizio" Then
                            Dim e, t As Object
                            e = "Rispondi alle domande."
                            t = spieg_scrivi_tab_mezzo_t_6
                            p_cons3(e, t, 2)
                            Dim x, y, q, v
                            'domande
                            q = {550}
                            ' v has four entries, one per question in domande, with the first one
                            ' larger than the other three.
                            v = {48, 30, 30, 30}
                            x = calc_posx(5, 68, 4, 1)
                            y = calc_posy(395, 50, 4, 1)


                            ' scrittura 1 testo
                            Dim c1 As Color() = {Color.Yellow}
                            Dim domande As String()
                            Dim dim_s As Integer() = {12}
                            ' The first question ends with "Un " so that the typed word completes
                            ' the sentence. The trailing spaces on the others pad them to a
                            ' similar length.
                            domande = {"Qual è la capacita del recipiente grande (un litro, un decalitro, un ettolitro)? Un ",
                              "Quanti litri ci vogliono per fare un decalitro?  ",
                             "Quanti litri ci vogliono per fare 2 decalitri?      ",
                             "Quanti litri ci vogliono per fare 4 decalitri?      "}
                            p_t_7_bis(v, q, x, y, domande, dim_s, c1)
                            ' Expected answers in the same order as domande: the unit word, then 1
                            ' × 10, 2 × 10 = 20 and 4 × 10 = 40 litres. n_tx_corr pairs each
                            ' answer with position 1 to 4.
                            Dim tx_corr As String() = {"decalitro", "10", "20", "40"}
                            Dim n_tx_corr As Integer() = {1, 2, 3, 4}
                            att_scrivi_tab_ucase_t_3(tx_corr, n_tx_corr, tt, True)
                        End If
                    Case Is > 1
                        ' In later sub-steps the attach routine is called again with zeros in
                        ' place of the answer arrays and the tt value.
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select

        End Select


    End Sub
    ''' <summary>
    ''' Part 1 has the learner complete eight decalitre-to-litre rows, the first already solved.
    ''' Part 2 is a two-choice question about which operation was used.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim tx As Object
                        tx = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If tx = "inizio" Then
                            Dim s As Object
                            s = "Ricordando che un decalitro è uguale a 10 litri completa le seguenti equivalenze. (La prima è già risolta.)"
                            p_cons8(s, 80, 16, 12, 8, True, spieg_scrivi_tab_mezzo_t_6, 1)
                            Dim g1, g2, g3, g4, g5, g6, g7, g8 As String
                            ' g1 already carries its result (1 × 10 = 10 l), while g2 to g8 leave
                            ' ".." where a value goes. The hand-spaced columns line up only
                            ' because the font below is the monospaced Courier New.
                            g1 = "1  dal   equivale  a 10 l"
                            g2 = "3  dal equivalgono a .. l"
                            g3 = "8  dal equivalgono a .. l"
                            g4 = "10 dal equivalgono a .. l"
                            g5 = "11 dal equivalgono a .. l"
                            g6 = "12 dal      =        .. l"
                            g7 = "17 dal      =        .. l"
                            g8 = "25 dal      =        .. l"
                            Dim x, y, cr, c, f, q, v
                            v = {Color.Black}
                            f = {New Font("courier new", 16 * rsh, FontStyle.Bold)}
                            q = {450}
                            c = {30}
                            ' The 8 passed here matches the eight strings in ss.
                            x = calc_posx(50, 68, 8, 1)
                            y = calc_posy(100, 45, 8, 1)
                            cr = {Color.Yellow}
                            Dim ss()
                            ss = {g1, g2, g3, g4, g5, g6, g7, g8}
                            p_t(c, q, ss, x, y, cr, v, f)


                            Dim s_n() As String
                            Dim n_n() As Integer
                            Dim u() As String
                            Dim x_l() As Integer
                            ' These are the expected values for rows 2 to 8 of ss, each being the
                            ' decalitre count times 10; for example, g5 has 11 dal, and 11 × 10 =
                            ' 110. Row 1 is left out of n_n because g1 is pre-solved.
                            s_n = {"30", "80", "100", "110", "120", "170", "250"}
                            n_n = {2, 3, 4, 5, 6, 7, 8}
                            ' Each of the seven answers gets the same " l" suffix and the same x_l
                            ' value of 2. These arrays must stay the same length as s_n and n_n.
                            u = {" l", " l", " l", " l", " l", " l", " l"}
                            x_l = {2, 2, 2, 2, 2, 2, 2}
                            att_scrivi_tab_mezzo_t_6(s_n, n_n, tt, u, x_l, True)

                        End If
                    Case Is > 1
                        ' Later sub-steps call the attach routine again with zeros in all six
                        ' argument positions.
                        att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim tx
                        tx = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If tx = "inizio" Then
                            Dim e, t As Object
                            e = "RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza fra decalitri e litri? Scegli la giusta risposta."
                            t = ""
                            p_cons8(e, 90, 16, 12, 8, True, t, 3)
                            Dim x, y, cr, f, q, v
                            'domande
                            q = {400}
                            v = {60}
                            x = calc_posx(80, 180, 2, 1)
                            y = calc_posy(450, 60, 2, 1)
                            f = 18
                            ' The word "moltliplicato" appears as written in both choices. The
                            ' first choice names the decalitre factor and the second names the
                            ' hectolitre factor.
                            cr = {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 100."}
                            p_c_6(v, q, x, y, f, cr)
                            ' The 1 here and the 2 in esercizio04 match the positions in cr of the
                            ' "per 10" and "per 100" sentences, which are the factors used in each
                            ' file's equivalences.
                            att_risposte_c({1}, True)
                        End If
                    Case Is > 1
                        att_risposte_c({1}, True)
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Part 1 fills one large container from a single bottle while a white label reports the
    ''' litres. Part 2 asks four typed questions whose answers are hectolitre multiples.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim tx As Object
                        tx = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If tx = "inizio" Then
                            Dim s, s2 As Object
                            s = "Riempi questo grande recipiente facendo clic sulla bottiglia (il cartellino bianco indica quanti litri contiene il recipiente in un certo istante)."
                            s2 = "Facendo un solo clic sulla bottiglia il recipiente si riempie automaticamente indicando nel cartellino in fondo la quantità di liquido presente in quel determinato istante."
                            p_cons8(s, 100, 14, 12, 1, True, s2, 3)

                            ' recipienti
                            p_recip1(150, 500, 140, 300, 3, Color.Black)
                            Dim sa, sap
                            sa = {245}
                            sap = {246}
                            'prep gruppo recipienti duepezzi
                            p_recip2(440, 590, 1, 1, 0.5, sa, sap, 70, 150)
                            ' This call comes after p_recip1 and p_recip2, so pt(1) is placed in
                            ' front of anything they added. Moving it earlier would let later
                            ' additions cover it.
                            pt(1).BringToFront()

                            ' scrivi quantità
                            Dim rip, las, altezze, coo, cf, val_s, grdstr
                            rip = {2}
                            las = {1}
                            coo = {Color.Black}
                            val_s = {New Font("arial", 18 * rsh, FontStyle.Bold)}
                            grdstr = {70, 70}
                            altezze = {40}
                            ' The last argument, 2, matches the two entries in stringa and grdstr:
                            ' an empty first string and "litri".
                            Dim dx = calc_posx(300, 70, 1, 2)
                            Dim sx = calc_posy(550, 38, 1, 2)
                            cf = {Color.White}
                            Dim stringa() As String = {"", "litri"}
                            p_l(altezze, grdstr, stringa, dx, sx, cf, val_s, rip, las, coo)

                            ' travaso
                            att_travaso2({1}, True, 100)




                        End If

                    Case Is > 1
                        att_travaso2({1}, True, 100)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim tx
                        tx = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If tx = "inizio" Then
                            Dim e, t As Object
                            e = "Rispondi alle domande."
                            t = spieg_scrivi_tab_mezzo_t_6
                            p_cons3(e, t, 2)
                            Dim x, y, q, v
                            q = {260}
                            v = {80, 50, 50, 50}
                            'domande
                            x = calc_posx(294, 68, 4, 1)
                            ' The four rows here correspond to the four questions in domande and
                            ' the four widths in v.
                            y = calc_posy(110, 90, 4, 1)


                            ' scrittura 1 testo
                            Dim f1 As Color() = {Color.Yellow}
                            Dim domande As String()
                            Dim dim_s As Integer() = {12}
                            domande = {"Qual è il contenuto del recipiente (un litro, un decalitro un ettolitro)? un ",
                              "Quanti litri ci vogliono per fare 1 ettolitro?      ",
                             "Quanti litri ci vogliono per fare 2 ettolitri?      ",
                             "Quanti litri ci vogliono per fare 4 ettolitri?      "}
                            p_t_7_bis(v, q, x, y, domande, dim_s, f1)
                            ' Expected answers: the unit word, then 1 × 100, 2 × 100 = 200 and 4 ×
                            ' 100 = 400 litres, paired with positions 1 to 4 by n_tx_corr.
                            Dim tx_corr As String() = {"ettolitro", "100", "200", "400"}
                            Dim n_tx_corr As Integer() = {1, 2, 3, 4}
                            att_scrivi_tab_ucase_t_3(tx_corr, n_tx_corr, tt, True)
                        End If
                    Case Is > 1
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Mirrors esercizio02 with hectolitres in place of decalitres and a factor of 100 in place of
    ''' 10; the layout and widget arguments are otherwise identical.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim tx As Object
                        tx = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If tx = "inizio" Then
                            Dim s, ls As Object
                            s = "Ricordando che un ettolitro è uguale a 100 litri completa le seguenti equivalenze. (La prima è già risolta.)"
                            ls = spieg_scrivi_tab_mezzo_t_6
                            p_cons8(s, 90, 16, 12, 8, True, ls, 1)
                            Dim g1, g2, g3, g4, g5, g6, g7, g8 As String
                            ' g1 is pre-solved as 1 × 100 = 100 l, and the rows below keep the
                            ' same spacing as esercizio02.
                            g1 = "1  hl   equivale  a 100 l"
                            g2 = "3  hl equivalgono a .. l"
                            g3 = "8  hl equivalgono a .. l"
                            g4 = "10 hl equivalgono a .. l"
                            g5 = "11 hl equivalgono a .. l"
                            g6 = "12 hl      =        .. l"
                            g7 = "17 hl      =        .. l"
                            g8 = "25 hl      =        .. l"
                            Dim x, y, cr, c, f, q, v
                            v = {Color.Black}
                            f = {New Font("courier new", 16 * rsh, FontStyle.Bold)}
                            q = {450}
                            c = {30}
                            x = calc_posx(50, 68, 8, 1)
                            y = calc_posy(100, 45, 8, 1)
                            cr = {Color.Yellow}
                            Dim ss()
                            ss = {g1, g2, g3, g4, g5, g6, g7, g8}
                            p_t(c, q, ss, x, y, cr, v, f)

                            Dim s_n() As String
                            Dim n_n() As Integer
                            Dim u() As String
                            Dim x_l() As Integer
                            ' Each value is the hectolitre count times 100; for example, g2 has 3
                            ' hl, and 3 × 100 = 300, while g8 has 25 hl, and 25 × 100 = 2500.
                            s_n = {"300", "800", "1000", "1100", "1200", "1700", "2500"}
                            n_n = {2, 3, 4, 5, 6, 7, 8}
                            u = {" l", " l", " l", " l", " l", " l", " l"}
                            x_l = {2, 2, 2, 2, 2, 2, 2}
                            att_scrivi_tab_mezzo_t_6(s_n, n_n, tt, u, x_l, True)

                        End If
                    Case Is > 1
                        att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim tx
                        tx = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If tx = "inizio" Then
                            Dim e, t As Object
                            e = "RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza fra ettolitri e litri? Scegli la giusta risposta."
                            t = ""
                            p_cons8(e, 90, 16, 12, 8, True, t, 3)
                            Dim x, y, cr, f, q, v
                            q = {400}
                            v = {60}
                            'domande
                            x = calc_posx(80, 180, 2, 1)
                            y = calc_posy(450, 60, 2, 1)

                            f = 18
                            cr = {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 100."}
                            p_c_6(v, q, x, y, f, cr)
                            ' The 2 matches the position of the "per 100" sentence in cr, the
                            ' factor used in part 1 of this exercise.
                            att_risposte_c({2}, True)
                        End If
                    Case Is > 1
                        att_risposte_c({2}, True)
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' This sub and esercizio06 through esercizio12 have no body. prep_int sets eserc(5) to
    ''' eserc(12) to 0 and ult_eserc to 4, so ritorno calls them only if esercx is set above 4.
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
    ''' <summary>
    ''' When MainForm.rit is hidden it calls p_schermo and returns. Otherwise it clears n_intervento
    ''' and calls scarica_tutto before ritorno redraws the current exercise.
    ''' </summary>
    Public Sub inizio()
        If Not MainForm.rit.Visible Then
            p_schermo()
            Exit Sub
        End If
        If MainForm.rit.Visible = True Then
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End If


    End Sub

    Public Sub prep_int()
        ' prepara le variabili prima del caricamento della prima pagina degli esercizi
        eserc(1) = 2
        eserc(2) = 2
        eserc(3) = 2
        eserc(4) = 2
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' With ult_eserc = 4 and esercx = 1, ritorno's counter shows 4 - 1 = 3.
        ult_eserc = 4
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' prep_intervento is called last, after every shared counter above has been set.
        prep_intervento()
    End Sub
    ''' <summary>
    ''' Public entry point for the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' The counter is the integer difference shown as text; for example, on exercise 3 it shows
        ' 4 - 3 = 1, and on the last exercise it shows 0.
        MainForm.conta_es.text = ult_eserc - esercx
        ' An esercx outside 1 to 12 matches no Case, so nothing is drawn apart from the counter
        ' update above.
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
