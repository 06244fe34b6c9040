''' <summary>
''' Runs a fixed series of six exercises on units of liquid capacity (litre, decilitre, centilitre,
''' millilitre). prep_int sets the shared counters and flags, and inizio either prepares the screen
''' or resets and redraws. ritorno then picks an exercise procedure from esercx. Each exercise acts
''' only when ne is 1. When sotto_es is 1, it asks ExerciseGenerator.memorizza for a state string
''' and builds its screen only if that string is "inizio", then arms an answer checker. When
''' sotto_es is greater than 1, it only re-arms the same checker with no rebuild. This keeps the
''' answer key in two places per exercise.
''' </summary>
Module ExerciseRunner2
    Private Sub esercizio01()
        ' With any other value of ne the procedure does nothing; sotto_es then picks between the
        ' first pass, which builds everything, and later passes, which only call the checker
        ' again.
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    ' Only the twelfth argument of memorizza is set here; the screen is built only
                    ' when the returned string equals "inizio", so any other return leaves the
                    ' exercise untouched on this pass.
                    If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                        Dim t = "Leggi il seguente testo e poi rispondi alle domande."
                        prep_cons.p_cons8(t, 70, 14, 12, 1, True, prep_testo.spieg_scrivi_tab_t_3, 3)
                        prep_rtbox.p_rtb(230, 560, 0, 71, Color.LawnGreen, "probl_06", "f.i.n.e.06")

                        ' These locals are left untyped so they can hold arrays. x and y are
                        ' reused below to hold whatever calc_posx and calc_posy return.
                        Dim o, x, y, p, s
                        ' Each array holds exactly one entry, one for each argument that p_im2
                        ' takes.
                        p = {215}
                        x = {20}
                        y = {480}
                        s = {0.8}
                        o = {0}
                        prep_imm.p_im2(x, y, p, s, o)

                        Dim xx, yy, tx, co
                        xx = {30}
                        yy = {550}
                        ' The third argument, 3, matches the three questions in tx; change both
                        ' together if a question is added or removed.
                        x = ExerciseGenerator.calc_posx(2, 68, 3, 1)
                        y = ExerciseGenerator.calc_posy(490, 35, 3, 1)
                        co = {Color.Yellow}
                        tx = {"Quanti millilitri ci vogliono per fare un litro?     ",
                            "Quanti centilitri ci vogliono per fare un litro?    ",
                            "Quanti decilitri ci vogliono per fare un litro?     "}
                        p_t_7(xx, yy, x, y, tx, 12, co)
                        ' vr holds the expected answers in the order of tx: 1 litre is 1000 ml,
                        ' 100 cl and 10 dl. op numbers the rows 1 to 3 so row i is checked against
                        ' vr(i).
                        Dim op = {1, 2, 3}
                        Dim vr = {"1000", "100", "10"}
                        ' tt is not declared in this module; it is passed through to the checker
                        ' exactly as it stands.
                        att_scrivi_tab_ucase_t_3(vr, op, tt, True)
                    End If

                Case Is > 1
                    ' On later passes the checker gets zeros in place of the arrays from the first
                    ' pass, so any state it needs must already be held from that call.
                    att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
            End Select
        End If
    End Sub

    Private Sub esercizio02()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    ' The state is read before the second memorizza call, which sets the
                    ' fourteenth argument instead. The If below therefore tests the value from
                    ' before that call.
                    Dim stato = ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                    ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                    If stato = "inizio" Then
                        Dim t = "Metti questi recipienti a fianco del rispettivo cartellino che ne indica la capacità."
                        prep_cons.p_cons8(t, 95, 18, 12, 9, True, prep_testo.spieg_ass_im, 3)

                        Dim yy = 10
                        Dim w = 120
                        Dim h = 150
                        Dim x = 100
                        Dim xr = 150
                        Dim yd = 300
                        Dim wd = 150
                        Dim hd = 18
                        ' Each label begins with two line feeds before the unit name.
                        Dim trd = {vbLf & vbLf & "Litro", vbLf & vbLf & "Decilitro", vbLf & vbLf & "Centilitro"}

                        Dim nrd = {217, 216, 218}                                    'numeri delle immagini contenenti le risposte
                        Dim coi = {Color.Yellow}

                        prep_ass.p_ass_vert_im_11(yy, w, h, x, xr, yd, wd, 0.7, hd, trd, nrd, coi)
                        ' The order {2, 1, 3} must match the array passed again under Case Is > 1.
                        ' If the two differ, first and later passes check against different keys.
                        attiva.att_ass_im({2, 1, 3}, True)
                    End If

                Case Is > 1
                    attiva.att_ass_im({2, 1, 3}, True)
            End Select
        End If
    End Sub

    Private Sub esercizio03()

        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim stato = ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                    ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                    If stato = "inizio" Then
                        Dim t = "Metti in ordine queste unità di misura dalla più piccola alla più grande."
                        prep_cons.p_cons8(t, 95, 18, 12, 9, True, prep_testo.spieg_ass_im, 3)

                        Dim yy = 30
                        Dim w = 130
                        Dim h = 50
                        Dim x = 200
                        Dim xr = 40
                        Dim yd = 320
                        Dim wd = 110
                        Dim hd = 24
                        ' trd holds the slot labels 1 to 4 and txd holds the words to place in
                        ' them.
                        Dim trd = {"1", "2", "3", "4"}
                        Dim txd = {"decilitro", "millilitro", "litro", "centilitro"}
                        Dim trc = {Color.Yellow}
                        Dim txc = {Color.Magenta, Color.Magenta, Color.Green, Color.Magenta}
                        prep_ass.p_ass_vert_l2_12(yy, w, h, x, xr, yd, wd, hd, trd, txd, trc, txc)
                        ' Entry i is the slot for txd(i), ranked from smallest to largest.
                        ' decilitro goes to 3, millilitro to 1, litro to 4 and centilitro to 2,
                        ' which gives {3, 1, 4, 2}.
                        attiva.att_ass_l2({3, 1, 4, 2})
                    End If

                Case Is > 1
                    ' This must stay equal to the key above so that a later pass checks the same
                    ' order.
                    attiva.att_ass_l2({3, 1, 4, 2})
            End Select
        End If
    End Sub

    Private Sub esercizio04()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim stato = ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                    ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                    If stato = "inizio" Then
                        Dim t = "Per ogni unità di misura esiste un simbolo, che è più breve da scrivere. Individua il simbolo  e mettilo accanto alla relativa unità di misura."
                        prep_cons.p_cons8(t, 95, 16, 12, 9, True, prep_testo.spieg_ass_im, 3)

                        Dim yy = 30
                        Dim w = 130
                        Dim h = 200
                        Dim x = 70
                        Dim xr = 40
                        Dim yd = 320
                        Dim wd = 110
                        Dim hd = 24
                        Dim trd = {"millilitro", "centilitro", "decilitro", "litro"}
                        ' Each symbol is matched to its row in trd: cl to 2 (centilitro), l to 4
                        ' (litro), ml to 1 (millilitro) and dl to 3 (decilitro), which gives {2,
                        ' 4, 1, 3}.
                        Dim txd = {"cl", "l", "ml", "dl"}
                        Dim trc = {Color.Yellow}
                        ' Only "l" is coloured green; the other symbols are magenta.
                        Dim txc = {Color.Magenta, Color.Green, Color.Magenta, Color.Magenta}
                        prep_ass.p_ass_vert_l2_12(yy, w, h, x, xr, yd, wd, hd, trd, txd, trc, txc)
                        attiva.att_ass_l2({2, 4, 1, 3})
                    End If

                Case Is > 1
                    attiva.att_ass_l2({2, 4, 1, 3})
            End Select
        End If
    End Sub

    Private Sub esercizio05()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim stato = ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                    ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                    If stato = "inizio" Then
                        Dim t = "Metti in ordine questi simboli dal minore al maggiore."
                        prep_cons.p_cons8(t, 95, 16, 12, 9, True, prep_testo.spieg_ass_im, 3)

                        Dim yy = 30
                        Dim w = 130
                        Dim h = 50
                        Dim x = 70
                        Dim xr = 40
                        Dim yd = 220
                        Dim wd = 110
                        Dim hd = 24
                        Dim trd = {"1", "2", "3", "4"}
                        ' The symbols are the same as in esercizio04, and ranking them as ml < cl
                        ' < dl < l puts cl at 2, l at 4, ml at 1 and dl at 3. The key is therefore
                        ' the same {2, 4, 1, 3}.
                        Dim txd = {"cl", "l", "ml", "dl"}
                        Dim trc = {Color.Yellow}
                        Dim txc = {Color.Magenta, Color.Green, Color.Magenta, Color.Magenta}
                        prep_ass.p_ass_vert_l2_12(yy, w, h, x, xr, yd, wd, hd, trd, txd, trc, txc)
                        attiva.att_ass_l2({2, 4, 1, 3})
                    End If

                Case Is > 1
                    ' This must stay equal to the key passed on the first pass.
                    attiva.att_ass_l2({2, 4, 1, 3})
            End Select
        End If
    End Sub

    Private Sub esercizio06()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    Dim stato = ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                    ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                    If stato = "inizio" Then
                        Dim t = "Scrivi vicino ad ogni simbolo il nome dell'unità di misura che rappresenta."
                        prep_cons.p_cons8(t, 95, 16, 12, 7, True, prep_testo.spieg_scrivi_tab_t_3, 1)

                        Dim altezze, larghezze
                        altezze = {48}
                        larghezze = {300}

                        ' The count argument 4 matches the four entries in simboli, one position
                        ' for each symbol row.
                        Dim xs = ExerciseGenerator.calc_posx(130, 68, 4, 1)
                        Dim ys = ExerciseGenerator.calc_posy(150, 100, 4, 1)
                        Dim co = {Color.Yellow}
                        ' The symbols are padded with leading spaces, so "l" lines up with the
                        ' two-letter symbols.
                        Dim simboli = {"  l = ", " dl = ", " cl = ", " ml = "}
                        p_t_7(altezze, larghezze, xs, ys, simboli, 24, co)

                        Dim tx, fis
                        tx = {"litro", "decilitro", "centilitro", "millilitro"}
                        ' tx lists the names in the same order as the symbols in simboli, so entry
                        ' i is the answer for row i.
                        fis = {1, 2, 3, 4}
                        ' Unlike esercizio01, this uses att_scrivi_tab_t_3 rather than the ucase
                        ' variant, and it passes the same shared tt.
                        att_scrivi_tab_t_3(tx, fis, tt, True)
                    End If

                Case Is > 1
                    ' A later pass re-arms the checker with zeros, as esercizio01 does, and
                    ' nothing is redrawn.
                    att_scrivi_tab_t_3(0, 0, 0, 0)
            End Select
        End If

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

    Sub inizio()
        ' When rit is hidden, only the screen is prepared. When it is visible, n_intervento is set
        ' to 0 and scarica_tutto runs before ritorno redraws the current exercise, so the reset
        ' always comes before the redraw.
        Select Case MainForm.rit.Visible
            Case False
                ScreenPreparer.p_schermo()
            Case True
                n_intervento = 0
                ExerciseGenerator.scarica_tutto()
                ritorno()
        End Select
    End Sub

    Sub prep_int()
        ' Entries 1 to 6 are set to 1 and entries 7 to 12 to 0, matching ult_eserc = 6 below.
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 1
        eserc(5) = 1
        eserc(6) = 1
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' The run starts at exercise 1 with ne, sotto_es and sotto_sotto_es all at 1. This is the
        ' state every exercise procedure checks before it draws anything.
        ult_eserc = 6
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' prep_intervento is called only after every shared counter has been set.
        ScreenPreparer.prep_intervento()
    End Sub

    Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        ' Shows how many exercises remain after the current one; for example, on exercise 2 of 6
        ' the counter reads 4. The integer is converted implicitly when assigned to text.
        MainForm.conta_es.text = ult_eserc - esercx
        ' A value of esercx outside 1 to 12 matches no Case, so nothing is drawn.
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
