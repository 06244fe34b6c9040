''' <summary>
''' Runs a series of arithmetic-expression exercises. prep_int fills the shared counters and the
''' eserc table and then calls prep_intervento. ritorno uses esercx to pick the esercizioNN routine
''' for the current exercise. Each of those routines branches first on ne and then on sotto_es. On
''' the first sotto_es pass, and only when memorizza returns "inizio", it draws the instruction
''' panel through p_cons8 and the expression through p_t_7; on every pass it repeats the att_ call
''' for that step. Because ritorno_int, and inizio when MainForm.rit is visible, both end in
''' ritorno, esercx, ne and sotto_es must already hold the wanted position before either runs.
''' </summary>
Module ExerciseModule2
    ''' <summary>
    ''' Takes one of two paths depending on MainForm.rit.Visible. When it is hidden, only p_schermo
    ''' runs. When it is visible, the routine resets n_intervento, calls scarica_tutto and then
    ''' re-enters the current exercise through ritorno.
    ''' </summary>
    Sub inizio()
        If MainForm.rit.Visible = False Then
            p_schermo()
        Else
            If MainForm.rit.Visible = True Then
                ' n_intervento is zeroed first, so both scarica_tutto and ritorno run with the
                ' reset value.
                n_intervento = 0
                ' scarica_tutto runs before ritorno, so anything the selected exercise routine
                ' draws comes after it.
                scarica_tutto()
                ritorno()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets every counter below for a fresh run before prep_intervento is called, so they are
    ''' already in place when that routine runs.
    ''' </summary>
    Sub prep_int()
        'richiamo le routines di preparazione dell'INTERVENTO
        eserc(1) = 5
        ' For exercises 1 to 10, each eserc entry (starting with eserc(1) just above) equals the
        ' number of ne branches in the matching esercizioNN. The guided exercises 1, 2, 4, 5, 7
        ' and 8 have 5, one for each of their five steps. The table exercises 3, 6, 9 and 10 have
        ' 1, because they handle only ne = 1.
        eserc(2) = 5
        eserc(3) = 1
        eserc(4) = 5
        eserc(5) = 5
        eserc(6) = 1
        eserc(7) = 5
        eserc(8) = 5
        eserc(9) = 1
        eserc(10) = 1
        eserc(11) = 0
        eserc(12) = 0

        ' ult_eserc is used by ritorno as the top of the countdown. With 10 here, the label shows
        ' 9 for the first exercise and 0 for the tenth.
        ult_eserc = 10

        esercx = 1 'incominciamo con l'es. 1
        ' ne and sotto_es start at 1 because every esercizioNN acts only on ne values from 1 and
        ' on sotto_es equal to 1 or greater. A 0 in either would match no Case, and the routine
        ' would return without drawing or setting an answer.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        ' Called last, so esercx, ne, sotto_es and the eserc table are all set by the time
        ' prep_intervento runs.
        prep_intervento()
    End Sub
    ''' <summary>
    ''' Only forwards to ritorno, which is Private, so code outside the module reaches the
    ''' dispatcher through this routine.
    ''' </summary>
    Sub ritorno_int()
        'richiamato dal tasto 'continua' del pannello conclusivo
        ritorno()

    End Sub

    ''' <summary>
    ''' Refreshes the countdown label and then dispatches on esercx. A value outside 1 to 12 matches
    ''' no Case, so the label is updated but no exercise routine runs.
    ''' </summary>
    Private Sub ritorno()
        ' The numeric difference is converted to a string on assignment. For example, ult_eserc =
        ' 10 and esercx = 3 give the text 7.
        MainForm.conta_es.text = (ult_eserc - esercx)
        ' Each Case compares esercx for equality, so exactly one routine runs per call, and only
        ' for values 1 to 12.
        Select Case esercx
            Case Is = 1
                esercizio01()
            Case Is = 2
                esercizio02()
            Case Is = 3
                esercizio03()
            Case Is = 4
                esercizio04()
            Case Is = 5
                esercizio05()
            Case Is = 6
                esercizio06()
            Case Is = 7
                esercizio07()
            Case Is = 8
                esercizio08()
            Case Is = 9
                esercizio09()
            Case Is = 10
                esercizio10()
            Case Is = 11
                esercizio11()
            Case Is = 12
                esercizio12()
        End Select
    End Sub ' ##############################################
    ''' <summary>
    ''' Guides the learner through 4+3-2 in five ne steps: a presentation, the partial result 7,
    ''' rewriting -2, the final =5, and a closing message. Read in order, the expected strings of
    ''' steps 2 to 4 spell 7-2=5.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        ' The result of memorizza is stored in risp before the second memorizza
                        ' call. This way the "inizio" test uses the value from before that call.
                        ' Only the presentation branches make the second call.
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        ' If the value is not "inizio", this first pass draws nothing and makes no
                        ' att_ call.
                        If risp = "inizio" Then
                            Dim dox1 = "Quella che vedi scritta qui sotto, è un'ESPRESSIONE cioè una concatenazione di due o più operazioni. Per risolverla segui le istruzioni che appariranno su questo pannello dopo aver premuto'Invio'."
                            Dim dox03 = ""
                            ' The last argument of p_cons8 is 0 on presentation panels, 3 on step
                            ' panels and 1 on the table panels. In the guided exercises, dox03 is
                            ' always the empty string.
                            p_cons8(dox1, 110, 14, 12, 5, True, dox03, 0) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' Each array holds one element because only one expression is drawn
                            ' here; the table exercises pass eight strings instead.
                            p_t_7({80}, {350}, {50}, {250}, {"4+3-2="}, 36, {Color.Yellow})
                            ' The presentation step calls att_niente rather than an
                            ' expected-answer routine, both here and on later sotto_es passes.
                            att_niente()


                        End If
                    ' Later sotto_es passes only repeat the att_ call. The panel and expression
                    ' drawn on the first pass are not redrawn.
                    Case Is > 1
                        att_niente()
                End Select
                '**************************************** 
            Case Is = 2 ' prima operazione
                ' Step 2 expects 7, the value of the leading 4+3.
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "1. Esegui la prima operazione 4+3, scrivi il risultato e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 5, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            att_scrivi_etich_t_3b("7", 1, True) ' risultato
                        End If
                    ' The same expected string is passed again on every later pass, so when you
                    ' edit a step, keep it identical to the one in the first branch.
                    Case Is > 1
                        att_scrivi_etich_t_3b("7", 1, True) ' risultato
                End Select


                '*****************************************
            Case Is = 3 ' prima parte dell'ultima operazione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "2. ora scrivi il resto dell'espressione cioè -2 e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 5, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' tt(1) is set yellow in steps 3 and 4 but not in step 2. Each of
                            ' those steps sets it again on its own first pass rather than relying
                            ' on the other.
                            tt(1).BackColor = Color.Yellow
                            ' Expects -2, the part of the expression left after 4+3 has become 7.
                            att_scrivi_etich_t_3b("-2", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("-2", 1, True)
                End Select


                '*****************************************
            Case Is = 4 ' risultato prima espressione seugita dalla seconda
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "3. Ora metti il segno di uguale, calcola 7-2, scrivi il risultato e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 5, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects =5, the result of 7-2 with the equals sign typed first.
                            att_scrivi_etich_t_3b("=5", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("=5", 1, True)
                End Select
                '********************************************
            Case Is = 5 ' conclusione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "L'espressione è terminata, puoi proseguire."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 5, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' The closing step ends with att_niente. No branch in this routine
                            ' changes ne or esercx, so moving on from ne = 5 depends on code
                            ' outside these branches.
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select


                '*****************************************
        End Select '(fine ne )
    End Sub
    ''' <summary>
    ''' Uses the same five-step layout as esercizio01, this time for 4x3+5. The expected strings are
    ''' 12, +5 and =17, which in order spell 12+5=17.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "Esegui questa ESPRESSIONE seguendo le istruzioni che appariranno su questo pannello. Premi'Invio' per incominciare."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 14, 12, 5, True, dox03, 0) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' Same drawing call as in esercizio01, except the second value is 400
                            ' instead of 350.
                            p_t_7({80}, {400}, {50}, {250}, {"4x3+5="}, 36, {Color.Yellow})
                            att_niente()


                        End If
                    Case Is > 1
                        att_niente()
                End Select
                '**************************************** 
            Case Is = 2 ' prima operazione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "1. Esegui la prima operazione 4x3, scrivi il risultato e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 5, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' Expects 12, the result of the multiplication done first.
                            att_scrivi_etich_t_3b("12", 1, True) ' risultato
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("12", 1, True) ' risultato
                End Select


                '*****************************************
            Case Is = 3 ' prima parte dell'ultima operazione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "2. ora scrivi il resto dell'espressione cioè +5 e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 5, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects +5, the remaining sign and operand after 4x3 becomes 12.
                            att_scrivi_etich_t_3b("+5", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("+5", 1, True)
                End Select


                '*****************************************
            Case Is = 4 ' risultato prima espressione seugita dalla seconda
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "3. Ora metti il segno di uguale, calcola 12+5, scrivi il risultato e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 5, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects =17, from 12+5.
                            att_scrivi_etich_t_3b("=17", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("=17", 1, True)
                End Select
                '********************************************
            Case Is = 5 ' conclusione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "L'espressione è terminata, puoi proseguire."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 5, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select


                '*****************************************
        End Select '(fine ne )
    End Sub


    ''' <summary>
    ''' Shows eight unbracketed expressions at once, with the first already solved, and sets all
    ''' remaining answers in one table call. Only ne = 1 is handled.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "Esegui queste espressioni da solo ricordando di scrivere il risultato della prima operazione, poi riscrivere il resto dell'espressione e infine mettere il risultato finale (la prima espressione è già svolta come esempio)."
                            Dim dox03 = spieg_scrivi_tab_t_3 'impostare 1 e spiegazione. Ricorda:1. spiegazione, 2. testo normale, 3. testo UCASE.
                            p_cons8(dox1, 110, 14, 12, 5, True, dox03, 1) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' calc_posx and calc_posy both receive 8 as their third argument,
                            ' matching the eight strings in the text array. The text size drops to
                            ' 18, compared with 36 for the single expressions.
                            p_t_7({40}, {400}, calc_posx(100, 68, 8, 1), calc_posy(120, 55, 8, 1), {"5x3+5=15+5=20", "12:6+4=", "25:5+3=", "4x2x3=", "4x3:2=", "10x10-50=", "10:2x8=", "24:4x5="}, 18, {Color.Yellow})
                            ' The index array runs from 2 to 8 and lines up with the second to
                            ' eighth strings drawn above. Index 1 is skipped because that
                            ' expression is shown already solved. For example, index 2, 12:6+4=,
                            ' pairs with 2+4=6: 12:6 gives 2, then 2+4 gives 6.
                            att_scrivi_tab_ucase_t_3({"2+4=6", "5+3=8", "8x3=24", "12:2=6", "100-50=50", "5x8=40", "6x5=30"}, {2, 3, 4, 5, 6, 7, 8}, tt, True)


                        End If
                    Case Is > 1
                        ' On later sotto_es passes, the same routine receives zeros in all four
                        ' slots instead of the answer array, the indices and tt.
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select '(fine ne )
    End Sub
    ''' <summary>
    ''' Guides the learner through 8+(3x2) in five steps: rewrite 8+, enter the bracket result 6,
    ''' then enter =14. Read in order, these expected strings spell 8+6=14.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne

            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "Questa è un'espressione con l'uso della parentesi. La parentesi ci indica che si deve svolgere per prima l'operazione che sta dentro la parentesi e poi si esegue l'altra. Esegui passo a passo questa espressione seguendo le istruzioni che appariranno su questo pannello. Premi 'Invio' per cominciare."
                            Dim dox03 = ""
                            p_cons8(dox1, 120, 12, 12, 9, True, dox03, 0) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            p_t_7({80}, {450}, {50}, {250}, {"8+(3x2)="}, 36, {Color.Yellow})
                            att_niente()


                        End If
                    Case Is > 1
                        att_niente()
                End Select
                '**************************************** 
            Case Is = 2 'riscrivi espressione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "1. Riscrivi la prima parte dell'espressione cioè 8+ e poi premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 9, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' Unlike esercizio01 and esercizio02, the first answer is the
                            ' untouched left part, not a computed value.
                            att_scrivi_etich_t_3b("8+", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("8+", 1, True)
                End Select


                '*****************************************
            Case Is = 3 ' prima operazione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "2. Ora scrivi il risultato di 3x2 cioè 6 e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 9, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects 6, the result of 3x2 inside the parentheses.
                            att_scrivi_etich_t_3b("6", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("6", 1, True)
                End Select
            ' Step 4 expects =14, from 8+6.
            Case Is = 4 ' risultato prima espressione seugita dalla seconda
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "3. Ora metti il segno di uguale, calcola 8+6, scrivi il risultato e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 9, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            att_scrivi_etich_t_3b("=14", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("=14", 1, True)
                End Select
                '********************************************
            Case Is = 5 ' conclusione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "L'espressione è terminata, puoi proseguire."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 9, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select


                '*****************************************
        End Select '(fine ne )
    End Sub

    ''' <summary>
    ''' Uses the same layout as esercizio04, for 4x(3+2). The expected strings 4x, 5 and =20 spell
    ''' 4x5=20.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne

            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "esegui questa espressione. segui passo a passo le istruzioni che appariranno su questo pannello. premi 'invio' per cominciare."
                            Dim dox03 = ""
                            p_cons8(dox1, 120, 14, 12, 9, True, dox03, 0) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            p_t_7({80}, {450}, {50}, {250}, {"4x(3+2)="}, 36, {Color.Yellow})
                            att_niente()


                        End If
                    Case Is > 1
                        att_niente()
                End Select
                '**************************************** 
            Case Is = 2 'riscrivi espressione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "1. riscrivi la prima parte dell'espressione cioè 4x e poi premi 'invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 9, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' As in esercizio04, the learner first retypes the part before the
                            ' parentheses.
                            att_scrivi_etich_t_3b("4x", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("4x", 1, True)
                End Select


                '*****************************************
            Case Is = 3 ' prima operazione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "2. ora scrivi il risultato di 3+2 cioè 5 e premi 'invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 9, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects 5, from the bracketed 3+2.
                            att_scrivi_etich_t_3b("5", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("5", 1, True)
                End Select
            Case Is = 4 ' risultato prima espressione seugita dalla seconda
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "3. ora metti il segno di uguale, calcola 4x5, scrivi il risultato e premi 'invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 9, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects =20, from 4x5.
                            att_scrivi_etich_t_3b("=20", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("=20", 1, True)
                End Select
                '********************************************
            Case Is = 5 ' conclusione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "l'espressione è terminata, puoi proseguire."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 9, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select


                '*****************************************
        End Select '(fine ne )
    End Sub

    ''' <summary>
    ''' Table version of the bracketed exercises. It shows eight expressions, with the first worked
    ''' out, and expects the bracket to be resolved before the outer operation.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "Esegui queste espressioni da solo ricordando di riscrivere la prima parte dell'espressione, poi mettere il risultato dell'operazione che si trova tra le parentesi e infine mettere il risultato finale (la prima espressione è già svolta come esempio)."
                            Dim dox03 = spieg_scrivi_tab_t_3 'impostare 1 e spiegazione. Ricorda:1. spiegazione, 2. testo normale, 3. testo UCASE.
                            p_cons8(dox1, 110, 12, 12, 5, True, dox03, 1) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' The first string, 5x(3+3)=5x6=30, is the worked example that the
                            ' panel text points to.
                            p_t_7({40}, {400}, calc_posx(100, 68, 8, 1), calc_posy(120, 55, 8, 1), {"5x(3+3)=5x6=30", "12:(3x2)=", "25:(7-2)=", "4x(2+3)=", "4x(6:2)=", "10+(10:2)=", "10-(2x4)=", "24:(4+2)="}, 18, {Color.Yellow})
                            ' The answers line up with expressions 2 to 8. For example, index 5,
                            ' 4x(6:2)=, expects 4x3=12: the bracket 6:2 gives 3, then 4x3 gives
                            ' 12.
                            att_scrivi_tab_ucase_t_3({"12:6=2", "25:5=5", "4x5=20", "4x3=12", "10+5=15", "10-8=2", "24:6=4"}, {2, 3, 4, 5, 6, 7, 8}, tt, True)


                        End If
                    Case Is > 1
                        ' Later passes repeat the table routine with zeros in all four slots, as
                        ' in esercizio03.
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select '(fine ne )
    End Sub
    ''' <summary>
    ''' Guides the learner through (8:2)+(3x2), where both brackets are resolved before the
    ''' addition. The expected strings 4, +6 and =10 spell 4+6=10.
    ''' </summary>
    Private Sub esercizio07()
        Select Case ne

            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "Questa è un'espressione con due parentesi. Prima si devono svolgere le operazioni che stanno dentro le parentesi e poi si esegue quella che rimane. Esegui passo a passo questa espressione seguendo le istruzioni che appariranno su questo pannello. Premi 'Invio' per cominciare."
                            Dim dox03 = ""
                            p_cons8(dox1, 130, 12, 12, 8, True, dox03, 0) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            p_t_7({80}, {500}, {50}, {250}, {"(8:2)+(3x2)="}, 36, {Color.Yellow})
                            att_niente()


                        End If
                    Case Is > 1
                        att_niente()
                End Select
                '**************************************** 
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "1. Calcola 8:2, scrivi il risultato poi premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 8, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' Expects 4, the first bracket 8:2.
                            att_scrivi_etich_t_3b("4", 1, True) 'risultato

                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("4", 1, True)
                End Select


                '*****************************************
            Case Is = 3 ' prima operazione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "2. ora riscrivi il segno + , metti il risultato di 3x2 e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 8, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' +6 joins the retyped sign and the second bracket's result 3x2 in a
                            ' single answer.
                            att_scrivi_etich_t_3b("+6", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("+6", 1, True)
                End Select
            Case Is = 4 ' risultato prima espressione seugita dalla seconda
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "3. Ora metti il segno di uguale, calcola 4+6 , scrivi il risultato e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 8, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects =10, from 4+6.
                            att_scrivi_etich_t_3b("=10", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("=10", 1, True)
                End Select
                '********************************************
            Case Is = 5 ' conclusione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "L'espressione è terminata, puoi proseguire."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 8, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select


                '*****************************************
        End Select '(fine ne )
    End Sub

    ''' <summary>
    ''' Uses the same layout as esercizio07, for (4x3)+(3x2). The expected strings 12, +6 and =18
    ''' spell 12+6=18.
    ''' </summary>
    Private Sub esercizio08()
        Select Case ne

            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "Esegui questa espressione con due parentesi. Segui passo a passo le istruzioni che appariranno su questo pannello. Premi 'Invio' per cominciare."
                            Dim dox03 = ""
                            p_cons8(dox1, 130, 14, 12, 8, True, dox03, 0) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' Passes 550 as the second value, wider than the 500 used for the
                            ' two-bracket expression in esercizio07.
                            p_t_7({80}, {550}, {5}, {250}, {"(4x3)+(3x2)="}, 36, {Color.Yellow})
                            att_niente()


                        End If
                    Case Is > 1
                        att_niente()
                End Select
                '**************************************** 
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "1. Calcola 4x3, scrivi il risultato, poi premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 8, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            ' Expects 12, the first bracket 4x3.
                            att_scrivi_etich_t_3b("12", 1, True) 'risultato

                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("12", 1, True)
                End Select


                '*****************************************
            Case Is = 3 ' prima operazione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "2. Ora riscrivi il segno + , metti il risultato di 3x2 e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 8, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects +6, the sign plus the second bracket 3x2.
                            att_scrivi_etich_t_3b("+6", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("+6", 1, True)
                End Select
            Case Is = 4 ' risultato prima espressione seugita dalla seconda
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "3. Ora metti il segno di uguale, calcola 12+6 , scrivi il risultato e premi 'Invio'."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 8, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            tt(1).BackColor = Color.Yellow
                            ' Expects =18, from 12+6.
                            att_scrivi_etich_t_3b("=18", 1, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3b("=18", 1, True)
                End Select
                '********************************************
            Case Is = 5 ' conclusione
                Select Case sotto_es
                    Case Is = 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Dim dox1 = "L'espressione è terminata, puoi proseguire."
                            Dim dox03 = ""
                            p_cons8(dox1, 110, 18, 12, 8, True, dox03, 3) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select


                '*****************************************
        End Select '(fine ne )
    End Sub
    ''' <summary>
    ''' Table of eight two-bracket expressions, with the first solved as (5x2)+(3x3)=10+9=19. The
    ''' remaining seven answers are set in one call.
    ''' </summary>
    Private Sub esercizio09()
        Select Case ne
            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "Esegui queste espressioni da solo ricordando di risolvere prima le operazioni dentro le parentesi e poi quella che rimane (la prima espressione è già svolta come esempio)."
                            Dim dox03 = spieg_scrivi_tab_t_3 'impostare 1 e spiegazione. Ricorda:1. spiegazione, 2. testo normale, 3. testo UCASE.
                            p_cons8(dox1, 110, 12, 12, 5, True, dox03, 1) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            p_t_7({40}, {400}, calc_posx(100, 68, 8, 1), calc_posy(120, 55, 8, 1), {"(5x2)+(3x3)=10+9=19", "(5x3)+(5x2)=", "(3+2)x(5+3)=", "(4x5)+(10x2)=", "(4x6):(6-2)=", "(10x3)+(10x5)=", "(10x5)-(5x4)=", "(5x8)+(5x4)="}, 18, {Color.Yellow})
                            ' Each answer gives both bracket results and the final value. For
                            ' example, index 3, (3+2)x(5+3)=, expects 5x8=40: the brackets give 5
                            ' and 8, then 5x8 gives 40.
                            att_scrivi_tab_ucase_t_3({"15+10=25", "5x8=40", "20+20=40", "24:4=6", "30+50=80", "50-20=30", "40+20=60"}, {2, 3, 4, 5, 6, 7, 8}, tt, True)


                        End If
                    Case Is > 1
                        ' Later passes repeat the table routine with zeros in all four slots.
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select '(fine ne )
    End Sub
    ''' <summary>
    ''' Mixed table of eight expressions, with and without parentheses. None is shown solved.
    ''' </summary>
    Private Sub esercizio10()
        Select Case ne
            Case Is = 1 'presentazione
                Select Case sotto_es
                    Case Is = 1
                        Dim risp = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If risp = "inizio" Then
                            Dim dox1 = "Esegui questi vari tipi di espressione ricordando le regole esposte precedentemente."
                            Dim dox03 = spieg_scrivi_tab_t_3 'impostare 1 e spiegazione. Ricorda:1. spiegazione, 2. testo normale, 3. testo UCASE.
                            ' Unlike the other table panels, dox1 here gives no worked-example
                            ' hint, because no expression is pre-solved.
                            p_cons8(dox1, 110, 18, 12, 4, True, dox03, 1) 'scrive tutto ciò che c'è dentro l' ''oggetto cons''.
                            p_t_7({40}, {400}, calc_posx(100, 68, 8, 1), calc_posy(120, 55, 8, 1), {"5x2+3=", "(6x3)+(5x2)=", "2x(5+5)=", "20+(10x3)=", "(4x10):(6+2)=", "(10x3)+(8x3)=", "(10x5)-(10x4)=", "(5x6)+(5x4)="}, 18, {Color.Yellow})
                            ' Here there are eight answers with indices 1 to 8, since no
                            ' expression is pre-solved. For example, index 5, (4x10):(6+2)=,
                            ' expects 40:8=5: the brackets give 40 and 8, then 40:8 gives 5.
                            att_scrivi_tab_ucase_t_3({"10+3=13", "18+10=28", "2x10=20", "20+30=50", "40:8=5", "30+24=54", "50-40=10", "30+20=50"}, {1, 2, 3, 4, 5, 6, 7, 8}, tt, True)


                        End If
                    Case Is > 1
                        ' Later passes repeat the table routine with zeros in all four slots, as
                        ' in the other table exercises.
                        att_scrivi_tab_ucase_t_3(0, 0, 0, 0)
                End Select
        End Select '(fine ne )
    End Sub
    Private Sub esercizio11()


    End Sub
    Private Sub esercizio12()
    End Sub
End Module
