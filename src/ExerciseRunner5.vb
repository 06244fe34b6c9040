''' <summary>
''' Runs four one-operation word problems in turn, each walked through in five steps chosen by the
''' shared counters esercx (which problem), ne (which step) and sotto_es (sub-step). prep_int resets
''' those counters and the eserc table, then hands off to prep_intervento. ritorno, reached through
''' inizio or ritorno_int, updates the remaining-problems counter and dispatches on esercx to the
''' matching esercizio routine. In each routine, step 1 places the problem and a sentence with a
''' blank, step 2 asks for the operation as typed text, step 3 sets up a column grid and the digits
''' expected on it, step 4 hides that grid and asks for the answer, and step 5 closes. Screen setup
''' happens only on sub-step 1, when memorizza returns "inizio"; later sub-steps just repeat the
''' att_ call, so the controls already placed stay in use.
''' </summary>
Module ExerciseRunner5
    ''' <summary>
    ''' Chocolates problem, solved as 154 x 8 = 1232. The outer Select picks the step from ne and
    ''' the inner one the sub-step from sotto_es, so only one branch runs per call.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' Setup runs only when memorizza, called with its twelfth argument True
                        ' and every other argument Nothing, returns "inizio". On any other result,
                        ' sub-step 1 of this step draws and waits for nothing.
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare."
                            Dim indi2 As Object = ""
                            ' The prompt asks the learner to solve the one-operation problem and
                            ' press 'Continua' to begin. indi2 is an empty string here because no
                            ' side explanation is needed yet.
                            p_cons8(indi, 80, 18, 12, 9, True, indi2, 3)
                            ' The key pair "probl_12" and "f.i.n.e.12" selects this problem's
                            ' text. The four exercises use 12, 13, 14 and 15 in order.
                            p_rtb(100, 560, 0, 80, Color.Yellow, "probl_12", "f.i.n.e.12")
                            p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                            ' The sentence leaves "......." for the answer. Its ending "
                            ' cioccolatini." is the same suffix step 4 passes to
                            ' att_scrivi_etich_mezzo_t, so the two strings have to be changed
                            ' together.
                            p_t_7({30}, {558}, {1}, {560}, {" Il negoziante ha acquistato in tutto ....... cioccolatini."}, 12, {Color.Yellow})
                            ' Places the two captions "Operazione" and "Risposta", both in
                            ' Color.LightCyan at size 10.
                            p_t2_7({100}, {20}, {1, 1}, {430, 540}, {Color.LightCyan}, {"Operazione", "Risposta"}, 10)
                            att_niente()
                        End If
                    ' Past the first sub-step, only the wait is repeated; the screen built above
                    ' is not rebuilt.
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'."
                            p_cons1(indi)
                            ' Four typed forms are accepted: both operand orders, each with and
                            ' without a trailing "=". "8x154=" passes as well as "154x8".
                            att_scrivi_etich_mult_t2_2({"154x8", "154x8=", "8x154", "8x154="}, 1)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"154x8", "154x8=", "8x154", "8x154="}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                            Dim indi2 As Object = spieg_operaz
                            p_cons3(indi, indi2, 1)
                            ' The grid is 7 columns by 5 rows, which is why step 4 hides 35 cells.
                            ' 154 is prefilled on row 2 in columns 3 to 5, "x" in column 6, then 8
                            ' on row 3 under the 4 in column 5, with "=" in column 6.
                            p_operaz(300, 400, 30, 30, 7, 5, {"1", "5", "4", "x", "8", "="}, {3, 4, 5, 6, 5, 6}, {2, 2, 2, 2, 3, 3}, {2}, {4}, {5}, 18, 1)
                            ' The expected digits go on row 4 in columns 5, 4, 3, 2, units first:
                            ' 2, 3, 2, 1. Read left to right this gives 1232, which is 154 x 8.
                            att_operaz({"2", "3", "2", "1"}, {5, 4, 3, 2}, {4, 4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 7, 5, 1)
                        End If
                    Case Is > 1
                        ' Repeats the exact arrays from sub-step 1. Any change to the expected
                        ' digits or positions must be made in both calls.
                        att_operaz({"2", "3", "2", "1"}, {5, 4, 3, 2}, {4, 4, 4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 7, 5, 1)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' Clears the worked grid from step 3 before the answer step. op_t
                            ' needs indices 1 to 35 (7 columns by 5 rows) and lin_t needs 1 to 10.
                            For a = 1 To 35
                                op_t(a).visible = False
                            Next
                            For a = 1 To 10
                                lin_t(a).visible = False
                            Next
                            ' Hides the cursor along with the grid, so nothing from the column
                            ' work remains visible while the answer is typed.
                            MainForm.curs.Visible = False
                            ' Puts the full equation, result included, into t2_t(1) before the
                            ' answer is requested.
                            t2_t(1).Text = "154 x 8 = 1232"
                            Dim indi As Object = "Completa il cartellino con la risposta."
                            Dim indi2 As Object = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            p_cons3(indi, indi2, 1)
                            ' The expected answer is "1232", followed by the suffix "
                            ' cioccolatini."; 7 and False are passed as the other exercises pass
                            ' them.
                            att_scrivi_etich_mezzo_t("1232", tt(1), " cioccolatini.", 7, False)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("1232", tt(1), " cioccolatini.", 7, False)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' The closing message says the problem is finished and the learner may
                            ' go on. The step then only waits.
                            Dim indi As Object = "Il problema  è finito, puoi procedere."
                            p_cons1(indi)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Change problem, solved as 100 - 72 = 28. It follows the same five-step layout as
    ''' esercizio01, but the learner also fills in the operands on the grid.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare."
                            Dim indi2 As Object = ""
                            p_cons8(indi, 80, 18, 12, 9, True, indi2, 3)
                            ' The key pair uses 13, one above the chocolates problem.
                            p_rtb(100, 560, 0, 80, Color.Yellow, "probl_13", "f.i.n.e.13")
                            p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                            ' The blank sentence ends in " euro.", which matches the suffix given
                            ' to att_scrivi_etich_mezzo_t in step 4.
                            p_t_7({30}, {558}, {1}, {560}, {" Il signor Rossi riceve di resto ....... euro."}, 12, {Color.Yellow})
                            p_t2_7({100}, {20}, {1, 1}, {430, 540}, {Color.LightCyan}, {"Operazione", "Risposta"}, 10)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'."
                            p_cons1(indi)
                            ' Subtraction cannot swap its operands, so "100-72" and "100-72=" each
                            ' appear twice. The list keeps the same four-entry shape as the other
                            ' exercises without accepting "72-100".
                            att_scrivi_etich_mult_t2_2({"100-72", "100-72=", "100-72", "100-72="}, 1)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"100-72", "100-72=", "100-72", "100-72="}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                            Dim indi2 As Object = spieg_operaz
                            p_cons3(indi, indi2, 1)
                            ' The grid is 6 columns by 5 rows. All six prefill strings are empty
                            ' and the last argument is 0, whereas the other exercises prefill the
                            ' operation and pass 1.
                            p_operaz(300, 400, 30, 30, 6, 5, {"", "", "", "", "", ""}, {3, 4, 5, 6, 5, 6}, {2, 2, 2, 2, 3, 3}, {2}, {4}, {4}, 18, 0)
                            ' The learner enters all ten cells. 100 goes on row 2 in columns 2 to
                            ' 4 with "-" in column 5, then 72 on row 3 in columns 3 to 4 with "="
                            ' in column 5. Row 4 takes 8 in column 4 and 2 in column 3, which
                            ' reads 28, plus a "-" in column 2, paired with the hint "Metti un
                            ' trattino".
                            att_operaz_2({"1", "0", "0", "-", "7", "2", "=", "8", "2", "-"}, {2, 3, 4, 5, 3, 4, 5, 4, 3, 2}, {2, 2, 2, 2, 3, 3, 3, 4, 4, 4}, {7}, New Object() {"Metti un trattino"}, {9}, 6, 5, 0)
                        End If
                    Case Is > 1
                        ' Mirrors the sub-step 1 call exactly; both copies must stay in step.
                        att_operaz_2({"1", "0", "0", "-", "7", "2", "=", "8", "2", "-"}, {2, 3, 4, 5, 3, 4, 5, 4, 3, 2}, {2, 2, 2, 2, 3, 3, 3, 4, 4, 4}, {7}, New Object() {"Metti un trattino"}, {9}, 6, 5, 0)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' 30 is the 6 by 5 grid from step 3. It is fewer cells than
                            ' esercizio01 hides because that grid is 7 columns wide.
                            For a = 1 To 30
                                op_t(a).visible = False
                            Next
                            For a = 1 To 10
                                lin_t(a).visible = False
                            Next
                            MainForm.curs.Visible = False
                            ' Sets the full equation, result included, into t2_t(1) before the
                            ' learner types the answer.
                            t2_t(1).Text = "100 - 72 = 28"
                            Dim indi As Object = "Completa il cartellino con la risposta."
                            Dim indi2 As Object = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            p_cons3(indi, indi2, 1)
                            ' The expected answer is "28" with the suffix " euro.".
                            att_scrivi_etich_mezzo_t("28", tt(1), " euro.", 7, False)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("28", tt(1), " euro.", 7, False)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' Same closing message as every other exercise; the step only waits.
                            Dim indi As Object = "Il problema  è finito, puoi procedere."
                            p_cons1(indi)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Cyclist problem, solved as 276 + 145 = 421.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare."
                            Dim indi2 As Object = ""
                            p_cons8(indi, 80, 18, 12, 9, True, indi2, 3)
                            ' The key pair uses 14.
                            p_rtb(100, 560, 0, 80, Color.Yellow, "probl_14", "f.i.n.e.14")
                            p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                            ' The blank sentence ends in " km.", which must match the suffix in
                            ' step 4.
                            p_t_7({30}, {558}, {1}, {560}, {" Il ciclista ha percorso intutto ....... km."}, 12, {Color.Yellow})
                            p_t2_7({100}, {20}, {1, 1}, {430, 540}, {Color.LightCyan}, {"Operazione", "Risposta"}, 10)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'."
                            p_cons1(indi)
                            ' Addition commutes, so both "276+145" and "145+276" are accepted,
                            ' each with or without "=".
                            att_scrivi_etich_mult_t2_2({"276+145", "276+145=", "145+276", "145+276="}, 1)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"276+145", "276+145=", "145+276", "145+276="}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                            Dim indi2 As Object = spieg_operaz
                            p_cons3(indi, indi2, 1)
                            ' 276 is prefilled on row 2 in columns 2 to 4 with "+" in column 5,
                            ' and 145 on row 3 in the same columns with "=" in column 5.
                            p_operaz(300, 400, 30, 30, 6, 5, {"2", "7", "6", "+", "1", "4", "5", "="}, {2, 3, 4, 5, 2, 3, 4, 5}, {2, 2, 2, 2, 3, 3, 3, 3}, {2}, {4}, {4}, 18, 1)
                            ' The expected digits are 1, 2, 4 at columns 4, 3, 2 on row 4. Column
                            ' 2 holds 4, column 3 holds 2 and column 4 holds 1, which reads 421.
                            ' No carry digits are in the expected list.
                            att_operaz_2({"1", "2", "4"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Metti un trattino"}, {0}, 6, 5, 1)
                        End If
                    Case Is > 1
                        ' Identical to the sub-step 1 call.
                        att_operaz_2({"1", "2", "4"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Metti un trattino"}, {0}, 6, 5, 1)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' Hides the 30 cells of the 6 by 5 grid and the 10 lines before the
                            ' answer step.
                            For a = 1 To 30
                                op_t(a).visible = False
                            Next
                            For a = 1 To 10
                                lin_t(a).visible = False
                            Next
                            MainForm.curs.Visible = False
                            ' Sets the completed addition into t2_t(1).
                            t2_t(1).Text = "276 + 145 = 421"
                            Dim indi As Object = "Completa il cartellino con la risposta."
                            Dim indi2 As Object = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            p_cons3(indi, indi2, 1)
                            ' The expected answer is "421" with the suffix " km.".
                            att_scrivi_etich_mezzo_t("421", tt(1), " km.", 7, False)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("421", tt(1), " km.", 7, False)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Il problema  è finito, puoi procedere."
                            p_cons1(indi)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Race-length problem, solved as 64 x 4 = 256.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare."
                            Dim indi2 As Object = ""
                            p_cons8(indi, 80, 18, 12, 9, True, indi2, 3)
                            ' The key pair uses 15, the last of the four.
                            p_rtb(100, 560, 0, 80, Color.Yellow, "probl_15", "f.i.n.e.15")
                            p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                            ' The blank sentence ends in " km.", the same suffix esercizio03 uses.
                            p_t_7({30}, {558}, {1}, {560}, {" La gara è lunga ....... km."}, 12, {Color.Yellow})
                            p_t2_7({100}, {20}, {1, 1}, {430, 540}, {Color.LightCyan}, {"Operazione", "Risposta"}, 10)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'."
                            p_cons1(indi)
                            ' Both operand orders are accepted, with or without a trailing "=".
                            att_scrivi_etich_mult_t2_2({"64x4", "64x4=", "4x64", "4x64="}, 1)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"64x4", "64x4=", "4x64", "4x64="}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                            Dim indi2 As Object = spieg_operaz
                            p_cons3(indi, indi2, 1)
                            ' 64 is prefilled on row 2 in columns 3 to 4 with "x" in column 5, and
                            ' 4 on row 3 in column 4 with "=" in column 5.
                            p_operaz(300, 400, 30, 30, 6, 5, {"6", "4", "x", "4", "="}, {3, 4, 5, 4, 5}, {2, 2, 2, 3, 3}, {2}, {4}, {4}, 18, 1)
                            ' The expected digits are 6, 5, 2 at columns 4, 3, 2 on row 4, which
                            ' read left to right as 256, that is 64 x 4.
                            att_operaz_2({"6", "5", "2"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Metti un trattino"}, {0}, 6, 5, 1)
                        End If
                    Case Is > 1
                        att_operaz_2({"6", "5", "2"}, {4, 3, 2}, {4, 4, 4}, {0}, New Object() {"Metti un trattino"}, {0}, 6, 5, 1)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' The grid here is 6 by 5 as in step 3, so 30 cells are hidden.
                            For a = 1 To 30
                                op_t(a).visible = False
                            Next
                            For a = 1 To 10
                                lin_t(a).visible = False
                            Next
                            MainForm.curs.Visible = False
                            ' Sets the completed multiplication into t2_t(1).
                            t2_t(1).Text = "64 x 4 = 256"
                            Dim indi As Object = "Completa il cartellino con la risposta."
                            Dim indi2 As Object = "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                            p_cons3(indi, indi2, 1)
                            ' The expected answer is "256" with the suffix " km.".
                            att_scrivi_etich_mezzo_t("256", tt(1), " km.", 7, False)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("256", tt(1), " km.", 7, False)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim indi As Object = "Il problema  è finito, puoi procedere."
                            p_cons1(indi)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
        End Select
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
        Select Case MainForm.rit.Visible
            ' When hidden, the screen is built with p_schermo. When shown, the intervention
            ' counter is reset, everything is unloaded and the current step is redrawn through
            ' ritorno.
            Case False
                p_schermo()
            Case True
                ' The intervention counter is reset before scarica_tutto and ritorno run. ritorno
                ' then dispatches on esercx with whatever ne and sotto_es are current.
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select
    End Sub

    ''' <summary>
    ''' Sets up the starting state, then calls prep_intervento only after every counter below is in
    ''' place.
    ''' </summary>
    Public Sub prep_int()
        ' The first four entries are 5, matching the five ne steps that each of esercizio01 to
        ' esercizio04 handles. Entries 5 to 12 are 0.
        eserc(1) = 5
        eserc(2) = 5
        eserc(3) = 5
        eserc(4) = 5
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' Four problems, starting at the first. ritorno shows ult_eserc - esercx, so the counter
        ' reads 3 on the first problem and 0 on the fourth.
        ult_eserc = 4
        esercx = 1

        ' With ne and sotto_es both 1, the first dispatch reaches the setup branch of step 1 of
        ' esercizio01.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        prep_intervento()
    End Sub

    ''' <summary>
    ''' Public entry that simply runs the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows how many problems remain after the current one. For example, with esercx = 2 the
        ' counter reads 4 - 2 = 2.
        MainForm.conta_es.text = ult_eserc - esercx
        ' Dispatches on esercx: values 1 to 4 reach the four problems shown above.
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
            Case 6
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
