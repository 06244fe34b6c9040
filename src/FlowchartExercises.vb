''' <summary>
''' Runs a series of flowchart lessons in Italian, in which the learner reads a diagram, clicks the
''' right blocks and drags sentences back into an emptied copy. prep_int fills eserc with 5, 1, 5
''' and 1 for the first four exercises, sets ult_eserc to 4 and puts esercx, ne and sotto_es at 1.
''' ritorno picks the exercise routine from esercx, and each routine then branches on ne and
''' sotto_es. A memorizza result of "inizio" builds a step's screen, and in the drag exercises a
''' result of "ok" scores the layout. inizio either resumes through ritorno or calls p_schermo,
''' depending on whether MainForm.rit is visible.
''' </summary>
Module FlowchartExercises
    Private Sub esercizio01()
        ' Exercise 1 has five ne cases, matching eserc(1) = 5 in prep_int. Each case builds its
        ' screen only when sotto_es is 1.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The screen is built only when memorizza returns "inizio", so any other
                        ' result leaves the current controls as they are.
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Osserva questo DIAGRAMMA DI FLUSSO. Esso rappresenta la sequenza delle azioni che Luca compie al mattino prima di colazione. Dopo aver letto il diagramma di flusso premi 'Continua' o 'Invio'.", 100, 12, 12, 2, True, "", 1)
                            ' The diagram picture is drawn first, and the five sentence labels are
                            ' then laid over its blocks.
                            Call p_im({450}, {250}, {1}, {110}, {mag_imm3.PictureBox58.Image}, {PictureBoxSizeMode.StretchImage}, {0})
                            Call p_l1_11({30}, {200}, {"Inizio", "Luca si alza dal letto", "Si lava i denti", "Si veste", "Fine"}, calc_posx(26, 200, 5, 1), calc_posy(130, 95, 5, 1), {New Font("arial", 12 * rsh, FontStyle.Bold)}, {2}, {0}, {Color.Black}, {Color.Transparent})
                            ' The labels are raised above the picture in the z-order so the image
                            ' placed just before them cannot hide them.
                            For a = 1 To 5
                                l1_t(a).BringToFront()
                            Next
                            Call att_niente()
                        End If
                    ' Any later sub-step calls att_niente again and leaves the screen untouched.
                    Case Is > 1
                        Call att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Che cosa fa Luca dopo essersi alzato dal letto (per indicarlo devi fare clic sul diagramma nel punto in cui c'è scritta questa azione)?", 100, 12, 12, 1, True, "", 2)
                            ' Label 3, the third sentence ("Si lava i denti"), is the accepted
                            ' answer because it follows label 2 in the list given in step 1.
                            Call att_risposte_l1({3}, False)
                        End If
                    Case Is > 1
                        ' Later sub-steps call att_risposte_l1 with 0 in place of a list of
                        ' correct labels.
                        Call att_risposte_l1({0}, 0)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Che cosa fa Luca dopo essersi lavato i denti?", 100, 12, 12, 1, True, "", 2)
                            ' Every label is set back to the transparent background it was created
                            ' with before the next question starts.
                            For a = 1 To 5
                                l1_t(a).Backcolor = Color.Transparent
                            Next
                            Call att_risposte_l1({4}, False)
                        End If
                    Case Is > 1
                        Call att_risposte_l1(0, 0)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Ogni sequenza di un diagramma di flusso è chiamata BLOCCO e i blocchi non hanno tutti la stessa forma geometrica. Evidenzia con un clic le parole scritte nei blocchi ovali (i blocchi ovali si mettono solo all'inizio e alla fine di un diagramma di flusso).", 100, 12, 12, 1, True, "", 2)
                            For a = 1 To 5
                                l1_t(a).Backcolor = Color.Transparent
                            Next
                            ' Labels 1 and 5 hold "Inizio" and "Fine", the two sentences in oval
                            ' blocks.
                            Call att_risposte_l1({1, 5}, False)
                        End If
                    Case Is > 1
                        Call att_risposte_l1(0, 0)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("I blocchi rettangolari indicano un'azione. Evidenzia con un clic le parole scritte in questi blocchi", 100, 12, 12, 1, True, "", 2)
                            For a = 1 To 5
                                l1_t(a).Backcolor = Color.Transparent
                            Next
                            ' The three middle labels, 2 to 4, are the rectangular action blocks.
                            Call att_risposte_l1({2, 3, 4}, False)
                        End If
                    Case Is > 1
                        Call att_risposte_l1(0, 0)
                End Select
        End Select
    End Sub
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Questo è il diagramma di flusso dell'esercizio precedente a cui sono state tolte le frasi. Ricolloca al posto giusto le frasi nella giusta sequenza e poi premi 'Invio'.", 100, 12, 12, 1, True, spieg_spost_im, 2)
                            Call p_im({450}, {250}, {1}, {110}, {mag_imm3.PictureBox58.Image}, {PictureBoxSizeMode.StretchImage}, {0})
                            ' The same positions as in exercise 1 are reused, but with empty text,
                            ' so labels 1 to 5 act as drop slots over the diagram.
                            Call p_l1_11({30}, {200}, {"", "", "", "", ""}, calc_posx(26, 200, 5, 1), calc_posy(130, 95, 5, 1), {New Font("arial", 12 * rsh, FontStyle.Bold)}, {2}, {0}, {Color.Black}, {Color.Transparent})
                            For a = 1 To 5
                                l1_t(a).BringToFront()
                            Next
                            ' The shuffled sentences share the slots' calc_posy arguments but
                            ' start at x 300 instead of 26, so they form a column beside the
                            ' diagram. They become labels 6 to 10, the indices passed to
                            ' att_spost_l1.
                            Call p_l1_11({30}, {200}, New Object() {"Si lava i denti", "Luca si alza dal letto", "Inizio", "Fine", "Si veste"}, calc_posx(300, 200, 5, 1), calc_posy(130, 95, 5, 1), {New Font("arial", 12 * rsh, FontStyle.Bold)}, {2}, {0}, {Color.Black}, {Color.Transparent})
                            Call att_spost_l1({6, 7, 8, 9, 10})
                        End If
                    ' Sub-steps 2 and 3 re-enable dragging of the same labels. The scoring branch
                    ' sets sotto_es back to 2 after a wrong layout, so the learner returns here to
                    ' try again.
                    Case Is = 2
                        Call att_spost_l1({6, 7, 8, 9, 10})
                    Case Is = 3
                        Call att_spost_l1({6, 7, 8, 9, 10})
                    Case Is = 4
                        ' The layout is scored only when memorizza returns "ok". Any other result
                        ' leaves sotto_es at 4 and does nothing.
                        If memorizza(, , , , , , , , , , , True) = "ok" Then
                            Dim d, r, c, giusti
                            ' nuovo(a - 1) gives, for slot a, the position of its correct sentence
                            ' in the shuffled list, and adding d turns that position into a label
                            ' index. For slot 1, nuovo(0) = 3 and d = 5 give label 8, "Inizio".
                            Dim nuovo = {3, 2, 1, 5, 4}
                            ' d is the number of slots, 5, which is also the offset from a
                            ' shuffled sentence's position to its label index.
                            d = UBound(nuovo) + 1
                            ' r (15) is the vertical tolerance and c (50) is the horizontal one.
                            ' Both are in the same units as Top and Left.
                            r = 15
                            c = 50
                            giusti = 0
                            For a = 1 To 5
                                ' A sentence counts as correct only when it lies within both
                                ' tolerances of its own slot. With the slot at Top 130, a label at
                                ' 140 passes (10 < 15), while one at 146 fails (16).
                                If Math.Abs(l1_t(a).Top - l1_t(nuovo(a - 1) + d).Top) < r And Math.Abs(l1_t(a).Left - l1_t(nuovo(a - 1) + d).Left) < c Then
                                    ' An accepted sentence is snapped exactly onto its slot, so
                                    ' the correct ones line up even when the learner dropped them
                                    ' a little off.
                                    l1_t(nuovo(a - 1) + d).Top = l1_t(a).Top
                                    l1_t(nuovo(a - 1) + d).Left = l1_t(a).Left
                                    ' After the loop giusti holds the number of correctly placed
                                    ' sentences, from 0 to 5.
                                    giusti = giusti + 1
                                End If
                            Next

                            ' One misplaced sentence is enough to fail. errore is called, and
                            ' sotto_es goes back to 2 so dragging resumes with the correct
                            ' sentences already snapped into place.
                            If giusti <> UBound(nuovo) + 1 Then
                                Call errore()
                                sotto_es = 2
                            End If
                            ' p_inizio(5, True) runs only when all slots were matched.
                            If giusti = UBound(nuovo) + 1 Then
                                Call p_inizio(5, True)
                            End If
                        End If
                    Case Is = 5
                        ' Sub-step 5 calls fine once memorizza returns "inizio".
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Call fine()
                        End If
                End Select
        End Select
    End Sub
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Osserva questo DIAGRAMMA DI FLUSSO. Esso rappresenta la sequenza delle azioni che si compiono per fare una telefonata. Dopo aver letto il diagramma di flusso premi 'Continua' o 'Invio'.", 100, 12, 12, 2, True, "", 1)
                            Call p_im({470}, {250}, {1}, {110}, {mag_imm3.PictureBox59.Image}, {PictureBoxSizeMode.StretchImage}, {0})
                            ' The telephone diagram has six blocks, so six labels are placed with
                            ' a row step of 83 instead of 95.
                            Call p_l1_11({30}, {200}, {"Inizio", "Si alza il ricevitore.", "Si compone il numero.", "Si parla", "Si abbassa il ricevitore", "Fine"}, calc_posx(26, 200, 6, 1), calc_posy(125, 83, 6, 1), {New Font("arial", 12 * rsh, FontStyle.Bold)}, {2}, {0}, {Color.Black}, {Color.Transparent})
                            For a = 1 To 6
                                l1_t(a).BringToFront()
                            Next
                            Call att_niente()
                        End If
                    Case Is > 1
                        Call att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Che cosa si fa dopo aver alzato il ricevitore(per indicarlo devi fare clic sul diagramma nel punto in cui c'è scritta questa azione)?", 100, 12, 12, 1, True, "", 2)
                            ' Label 3, "Si compone il numero.", comes right after label 2, lifting
                            ' the receiver.
                            Call att_risposte_l1({3}, False)
                        End If
                    Case Is > 1
                        Call att_risposte_l1({0}, 0)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Che cosa si fa quando si è finito di parlare?", 100, 12, 12, 1, True, "", 2)
                            For a = 1 To 6
                                l1_t(a).Backcolor = Color.Transparent
                            Next
                            ' Label 5, "Si abbassa il ricevitore", is the action after "Si parla".
                            Call att_risposte_l1({5}, False)
                        End If
                    Case Is > 1
                        Call att_risposte_l1(0, 0)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Evidenzia con un clic le parole scritte nei blocchi ovali (i blocchi ovali si mettono solo all'inizio e alla fine di un diagramma di flusso).", 100, 12, 12, 1, True, "", 2)
                            For a = 1 To 6
                                l1_t(a).Backcolor = Color.Transparent
                            Next
                            ' Labels 1 and 6 are the oval start and end blocks of this six-block
                            ' diagram.
                            Call att_risposte_l1({1, 6}, False)
                        End If
                    Case Is > 1
                        Call att_risposte_l1(0, 0)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("I blocchi rettangolari indicano un'azione. Evidenzia con un clic le parole scritte in questi blocchi", 100, 12, 12, 1, True, "", 2)
                            For a = 1 To 6
                                l1_t(a).Backcolor = Color.Transparent
                            Next
                            ' Labels 2 to 5 are the four rectangular action blocks.
                            Call att_risposte_l1({2, 3, 4, 5}, False)
                        End If
                    Case Is > 1
                        Call att_risposte_l1(0, 0)
                End Select
        End Select
    End Sub
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Questo è il diagramma di flusso dell'esercizio precedente a cui sono state tolte le frasi. Ricolloca al posto giusto le frasi nella giusta sequenza e poi premi 'Invio'.", 100, 12, 12, 1, True, spieg_spost_im, 2)
                            Call p_im({470}, {250}, {1}, {110}, {mag_imm3.PictureBox59.Image}, {PictureBoxSizeMode.StretchImage}, {0})
                            ' Here the slot column's calc_posy starts at 123, where exercise 3
                            ' used 125. The shuffled column uses the same 123, so both columns
                            ' line up.
                            Call p_l1_11({30}, {200}, {"", "", "", "", "", ""}, calc_posx(26, 200, 6, 1), calc_posy(123, 83, 6, 1), {New Font("arial", 12 * rsh, FontStyle.Bold)}, {2}, {0}, {Color.Black}, {Color.Transparent})
                            For a = 1 To 6
                                l1_t(a).BringToFront()
                            Next

                            ' These six shuffled sentences become labels 7 to 12, the indices
                            ' handed to att_spost_l1.
                            Call p_l1_11({30}, {200}, New Object() {"Si compone il numero.", "Fine", "Si alza il ricevitore.", "Inizio", "Si abbassa il ricevitore", "Si parla"}, calc_posx(300, 200, 6, 1), calc_posy(123, 83, 6, 1), {New Font("arial", 12 * rsh, FontStyle.Bold)}, {2}, {0}, {Color.Black}, {Color.Transparent})
                            Call att_spost_l1({7, 8, 9, 10, 11, 12})
                        End If
                    Case Is = 2
                        Call att_spost_l1({7, 8, 9, 10, 11, 12})
                    Case Is = 3
                        Call att_spost_l1({7, 8, 9, 10, 11, 12})
                    Case Is = 4
                        If memorizza(, , , , , , , , , , , True) = "ok" Then
                            Dim d, r, c, giusti
                            ' The indices follow the shuffled list: slot 1 needs "Inizio", fourth
                            ' in the list, so 4 + d = 10. Slot 6 needs "Fine", second, so 2 + d =
                            ' 8.
                            Dim nuovo = {4, 3, 1, 6, 5, 2}
                            d = UBound(nuovo) + 1
                            r = 15
                            c = 50
                            giusti = 0
                            ' The loop bound comes from nuovo, so it covers all six slots.
                            For a = 1 To UBound(nuovo) + 1
                                If Math.Abs(l1_t(a).Top - l1_t(nuovo(a - 1) + d).Top) < r And Math.Abs(l1_t(a).Left - l1_t(nuovo(a - 1) + d).Left) < c Then
                                    l1_t(nuovo(a - 1) + d).Top = l1_t(a).Top
                                    l1_t(nuovo(a - 1) + d).Left = l1_t(a).Left
                                    giusti = giusti + 1
                                End If
                            Next

                            ' The pass and fail outcomes follow the same rule as in exercise 2: a
                            ' full match of 6 advances, and anything less returns to sub-step 2.
                            If giusti <> UBound(nuovo) + 1 Then
                                Call errore()
                                sotto_es = 2
                            End If
                            If giusti = UBound(nuovo) + 1 Then
                                Call p_inizio(5, True)
                            End If
                        End If
                    Case Is = 5
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            Call fine()
                        End If
                End Select
        End Select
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
        ' A visible MainForm.rit leads to a reset: n_intervento goes to 0, scarica_tutto is
        ' called, and ritorno re-enters the exercise given by esercx. Otherwise p_schermo is
        ' called.
        Select Case MainForm.rit.Visible
            Case True
                n_intervento = 0
                Call scarica_tutto()
                Call ritorno()
            Case False
                Call p_schermo()
        End Select
    End Sub

    Public Sub prep_int()
        ' Each eserc entry equals the number of ne cases its routine handles: 5, 1, 5 and 1 for
        ' exercises 1 to 4.
        eserc(1) = 5
        eserc(2) = 1
        eserc(3) = 5
        eserc(4) = 1
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' ult_eserc is 4, the last exercise with content, and ritorno's counter is computed from
        ' it.
        ult_eserc = 4
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        ' prep_intervento runs only after every counter above has been set.
        Call prep_intervento()
    End Sub
    Public Sub ritorno_int()
        Call ritorno()
    End Sub
    Private Sub ritorno()
        ' The counter shows how many exercises remain after the current one. With ult_eserc = 4
        ' and esercx = 1 it shows 3, and on exercise 4 it shows 0.
        MainForm.conta_es.text = ult_eserc - esercx
        ' Each call into an exercise routine runs just one ne and sotto_es step, so ritorno is the
        ' single entry point that is re-entered as the learner advances.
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
