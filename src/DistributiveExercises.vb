''' <summary>
''' Runs six multiplication exercises that teach two-digit by two-digit products by splitting the
''' second factor into tens plus units and then applying the distributive property. prep_int fills
''' eserc with the step count of each exercise, resets the counters esercx, ne, sotto_es,
''' sotto_sotto_es and numi, and then calls prep_intervento. ritorno picks the esercizioNN routine
''' that matches esercx. Each routine branches on the step ne and then on sotto_es. At sotto_es 1,
''' when memorizza returns "inizio", it shows the instruction, draws the labels or the squared grid
''' and registers the expected answers; on later sub-steps it calls the same checking routine with
''' no arguments.
''' </summary>
Module DistributiveExercises
    ' ##############################################################################################################################
    '                                                       ESERCIZI
    ' ##############################################################################################################################
    Private Sub esercizio01()
        ' 2 cifre x 2 cifre con procedimento
        Select Case ne
            ' Step 1 of 2 (eserc(1) = 2) goes backwards: the child turns a split product such as
            ' 32x(20+5) back into 32x25.
            Case 1
                Select Case sotto_es
                    Case 1
                        ' Setup runs only when memorizza, called with just its twelfth argument
                        ' set to True, returns "inizio"; any other result skips the block.
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Esegui parzialmente queste espressioni eseguendo l'operazione dentro la parentesi come nell'esempio e senza mettere il risultato.",
                             100, 16, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            ' Eight texts are laid out in 4 rows by 2 columns through
                            ' calc_posx/calc_posy. The first row is the solved example, and the
                            ' empty strings at 1-based positions 4, 6 and 8 are the boxes to fill.
                            p_t({40}, {170}, {"23x(20+4)=", "23x24=", "32x(20+5)=", "", "51x(40+2)=", "", "43x(20+1)=", ""}, calc_posx(80, 200, 4, 2),
                                calc_posy(110, 50, 4, 2), {Color.Yellow}, {Color.Black}, {New Font("curier New", 16 * rsh, FontStyle.Bold)})
                            ' Expected answers pair by position with the indices {4, 6, 8}, so
                            ' "32x25=" is expected in the blank beside "32x(20+5)=".
                            att_scrivi_tab_t_3({"32x25=", "51x42=", "43x21="}, {4, 6, 8}, tt, True)
                        End If
                    ' On later sub-steps the checker is called with no arguments; answers and
                    ' indices are supplied only by the sub-step 1 call.
                    Case > 1
                        att_scrivi_tab_t_3()
                End Select
            ' Step 2 reverses step 1: the second factor is split into a tens addend and a units
            ' addend.
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Ora facciamo viceversa cioè scomponiamo il secondo numero in due addendi (così si chiamano i termini dell'addizione)in modo che il primo contenga le decine e il secondo le unità: osserva l'esempio.",
                             100, 14, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            ' The blanks here are at positions 4, 6 and 8 of this new set of eight
                            ' texts, and the indices used below (12, 14, 16) are those positions
                            ' plus the 8 texts drawn in step 1.
                            p_t({40}, {170}, {"31x22=", "31x(20+2)=", "45x33=", "", "28x26=", "", "53x42=", ""}, calc_posx(80, 200, 4, 2), calc_posy(380, 50, 4, 2),
                                {Color.Yellow}, {Color.Black}, {New Font("curier New", 16 * rsh, FontStyle.Bold)})
                            att_scrivi_tab_t_3({"45x(30+3)=", "28x(20+6)=", "53x(40+2)="}, {12, 14, 16}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Two steps on the same four products (23x25, 38x42, 63x34, 51x62): step 1 splits the second
    ''' factor, and step 2 distributes it.
    ''' </summary>
    Private Sub esercizio02()
        ' 2 cifre x 2 cifre con procedimento
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Scomponi il secondo numero in due addendi come nell'esempio.",
                             100, 16, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            ' This is the same 4 by 2 layout as esercizio01, with the example
                            ' 23x25 = 23x(20+5) and blanks at positions 4, 6 and 8.
                            p_t({40}, {150}, {"23x25=", "23x(20+5)=", "38x42=", "", "63x34=", "", "51x62=", ""}, calc_posx(1, 170, 4, 2),
                                calc_posy(120, 120, 4, 2), {Color.Yellow}, {Color.Black}, {New Font("curier New", 16 * rsh, FontStyle.Bold)})
                            att_scrivi_tab_t_3({"38x(40+2)=", "63x(30+4)=", "51x(60+2)="}, {4, 6, 8}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Ora applica la proprietà distributiva moltiplicando il primo termine per ognuno degli addendi che stanno dentro la parentesi. Osserva l'esempio e completa le espressioni leggendo gli aiuti.",
                             100, 12, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            ' Three hint texts are placed in 3 rows by 1 column, in the same row
                            ' order as the three incomplete expressions drawn next.
                            p_l1_11({60}, {200}, {"Nella seconda parentesi devi inserire 38x2", "Nella prima parentesi devi inserire 63x30", "Nella seconda parentesi scopri tu che cosa devi inserire."},
                            calc_posx(341, 200, 3, 1), calc_posy(280, 120, 3, 1), {New Font("arial", 12 * rsh, FontStyle.Bold)}, {1}, New Integer(0) {}, {Color.Yellow}, {Color.Transparent})
                            p_t({40}, {200}, {"(23x20)+(23x5)=", "(38x40)+(..)=", "(..)+(63x4)=", "(51x60)+(..)="}, calc_posx(341, 200, 4, 1),
                                calc_posy(120, 120, 4, 1), {Color.Yellow}, {Color.Black}, {New Font("curier New", 16 * rsh, FontStyle.Bold)})
                            ' Indices 10 to 12 are 8 plus the positions 2 to 4 of the four
                            ' expressions just drawn, which are the ones containing "..". So the
                            ' answers 38x2, 63x30 and 51x2 each fill the gap in their own row.
                            att_scrivi_tab_mezzo_t_6({"38x2", "63x30", "51x2"}, {10, 11, 12}, tt, {"**", "*********", "**"}, {2, 2, 2}, True)
                        End If
                    Case > 1
                        att_scrivi_tab_mezzo_t_6()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' A single step: each row asks for the split form and the distributed form together.
    ''' </summary>
    Private Sub esercizio03()
        ' 2 cifre x 2 cifre con procedimento
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Ora prova da solo senza aiuto: nella seconda colonna scomponi il secondo numero della moltiplicazione e nella terza colonna applica la proprietà distributiva. Osserva l'esempio.",
                             100, 14, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            ' Twelve texts form 4 rows by 3 columns (product, split form,
                            ' distributed form). Only the first row is filled, and the blanks sit
                            ' at 1-based positions 5, 6, 8, 9, 11 and 12.
                            p_t({35}, {180}, {"28x15=", "28x(10+5)=", "(28x10)+(28x5)=", "32x23=", "", "", "35x32=", "", "", "46x24=", "", ""}, calc_posx(1, 185, 4, 3),
                                calc_posy(120, 120, 4, 3), {Color.Yellow}, {Color.Black}, {New Font("arial", 14 * rsh, FontStyle.Bold)})
                            ' There are six answers, two per row, matching those positions; for
                            ' example, row 2 expects "32x(20+3)=" at 5 and "(32x20)+(32x3)=" at 6.
                            att_scrivi_tab_t_3({"32x(20+3)=", "(32x20)+(32x3)=", "35x(30+2)=", "(35x30)+(35x2)=", "46x(20+4)=", "(46x20)+(46x4)="}, {5, 6, 8, 9, 11, 12}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' A single step that splits and distributes in one expression, starting from partly filled
    ''' texts.
    ''' </summary>
    Private Sub esercizio04()
        ' 2 cifre x 2 cifre con procedimento
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Ora prova a scomporre e ad applicare la proprietà distributiva in un unico passaggio come nell'esempio. Per aiutarti ci sono già alcuni dati inseriti nei catellini.",
                             100, 14, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            ' The second-column texts are partial, and each expected answer is the
                            ' text that completes its gap. For example, "(53x.." plus
                            ' "20)+(53x8)=" gives "(53x20)+(53x8)=".
                            p_t({35}, {200}, {"28x17=", "(28x10)+(28x7)=", "26x21=", "(26x20)+(..)=", "34x32=", "(..)+(34x2)=", "53x28=", "(53x.."}, calc_posx(50, 250, 4, 2),
                                calc_posy(120, 120, 4, 2), {Color.Yellow}, {Color.Black}, {New Font("arial", 14 * rsh, FontStyle.Bold)})
                            ' Indices 4, 6 and 8 are the partial expressions in column 2 of the 4
                            ' by 2 layout.
                            att_scrivi_tab_mezzo_t_6({"26x1", "34x30", "20)+(53x8)="}, {4, 6, 8}, tt, {"**", "*********", ""}, {2, 2, 2}, True)
                        End If
                    Case > 1
                        att_scrivi_tab_mezzo_t_6()
                End Select
        End Select
    End Sub
    Private Sub esercizio05()
        ' 2 cifre x 2 cifre applico la proprietà distributiva
        Select Case ne
            ' Step 1 of five. Steps 2 to 4 work out 35x20, 35x6 and their sum on the grid, and
            ' step 5 asks for the final result.
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Scomponi e applica la proprietà distributiva come nell'esempio della prima riga. Con questa operazione si trasforma una moltiplicazione difficile in due moltiplicazioni più semplici che sai eseguire sul quadrettato.",
                             100, 12, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            ' Four texts are drawn 2 by 2. The cyan pair is the worked example
                            ' 24x23, and the yellow pair is 35x26 with its blank at index 4.
                            p_t({35}, {230}, {"24x23=", "(24x20)+(24x3)=", "35x26=", ""}, calc_posx(20, 250, 2, 2),
                                calc_posy(120, 80, 2, 2), {Color.Cyan, Color.Cyan, Color.Yellow, Color.Yellow}, {Color.Black}, {New Font("arial", 14 * rsh, FontStyle.Bold)})
                            att_scrivi_tab_t_3({"(35x20)+(35x6)="}, {4}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Per risolvere l'espressione devi fare 3 operazioni cioè le due moltiplicazioni dentro le parentesi e poi sommare i risultati. Comincia a risolvere la prima operazione che vedi già scritta nel quadrettato.",
                             100, 12, 12, 1, True, spieg_operaz, 1)
                            ' Writes 35x20 on the grid: "3", "5" and "x" at columns 3 to 5 of row
                            ' 2, and "2", "0" and "=" at columns 3 to 5 of row 3.
                            p_operaz(5, 350, 30, 30, 18, 5, {"3", "5", "x", "2", "0", "="}, New Integer(5) {3, 4, 5, 3, 4, 5}, New Integer(5) {2, 2, 2, 3, 3, 3},
                                    {2, 8, 14}, New Integer(2) {4, 4, 4}, New Integer(2) {4, 10, 16}, 18, 3)
                            Dim testo As Object = "Scrivi il risultato"
                            ' The answer digits go to row 4 at columns 3, 2 and 4. Read left to
                            ' right from column 2, they spell 700, which is 35x20.
                            att_operaz({"0", "7", "0"}, New Integer(2) {3, 2, 4}, New Integer(2) {4, 4, 4}, New Integer(0) {}, {testo}, New Integer(0) {}, 18, 5, 0)
                        End If
                    Case > 1
                        att_operaz()
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Esegui ora la seconda operazione, quella dentro la seconda parentesi.",
                             100, 14, 12, 1, True, spieg_operaz, 1)
                            Dim testo As Object = "Scrivi il risultato"
                            ' vet holds the five written symbols of 35x6 followed by the three
                            ' answer digits. The {5} passed below matches that count of leading
                            ' symbols, and {2,2,2,3,3,4,4,4} gives their rows.
                            Dim vet = {"3", "5", "x", "6", "=", "0", "1", "2"}
                            Dim n = {3, 4, 5, 4, 5, 4, 3, 2}
                            For a = 0 To UBound(n)
                                ' Shifts this operation six columns right of the first one
                                ' (columns 3 to 5 become 9 to 11).
                                n(a) = n(a) + 6
                            Next
                            ' After the shift the answer digits "0", "1" and "2" sit at columns
                            ' 10, 9 and 8 of row 4, so they read 210 = 35x6.
                            att_operaz(vet, n, {2, 2, 2, 3, 3, 4, 4, 4}, {5}, {testo}, {0}, 18, 5, 0)
                        End If
                    Case > 1
                        att_operaz()
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Esegui ora la somma dei due risultati precedenti scrivendo 700+210.",
                             100, 14, 12, 1, True, spieg_operaz, 1)
                            Dim testo As Object = "Scrivi il risultato"
                            ' 700 and 210 go on rows 2 and 3 with "+" and "=" in column 5, and the
                            ' answer digits "0", "1" and "9" at columns 4, 3 and 2 read 910.
                            Dim vet = {"7", "0", "0", "+", "2", "1", "0", "=", "0", "1", "9"}
                            Dim n = {2, 3, 4, 5, 2, 3, 4, 5, 4, 3, 2}
                            For a = 0 To UBound(n)
                                ' Moves the sum twelve columns right (columns 2 to 5 become 14 to
                                ' 17), past the two multiplications at columns 3 to 5 and 9 to 11.
                                n(a) = n(a) + 12
                            Next
                            ' {8} matches the eight written symbols that come before the three
                            ' answer digits in vet.
                            att_operaz(vet, n, {2, 2, 2, 2, 3, 3, 3, 3, 4, 4, 4}, {8}, {testo}, {0}, 18, 5, 0)
                        End If
                    Case > 1
                        att_operaz()
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Metti ora il risultato finale nel cartellino giallo",
                             100, 12, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            ' Index 4 is the one that expected "(35x20)+(35x6)=" in step 1. It is
                            ' colored yellow and now expects the final product 910 = 700 + 210.
                            pt(4).BackColor = Color.Yellow
                            att_scrivi_tab_t_3({"910"}, {4}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3()
                End Select
        End Select
    End Sub
    Private Sub esercizio06()
        ' 2 cifre x 2 cifre applico la proprietà distributiva
        Select Case ne
            ' Same five-step structure as esercizio05, with 28x24 in place of 35x26: 28x20 = 560,
            ' 28x4 = 112, and 560 + 112 = 672.
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Scomponi e applica la proprietà distributiva come nell'esempio della prima riga. Con questa operazione si trasforma una moltiplicazione difficile in due moltiplicazioni più semplici che sai eseguire sul quadrettato.",
                             100, 12, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            p_t({35}, {230}, {"24x23=", "(24x20)+(24x3)=", "28x24=", ""}, calc_posx(20, 250, 2, 2),
                                calc_posy(120, 80, 2, 2), {Color.Cyan, Color.Cyan, Color.Yellow, Color.Yellow}, {Color.Black}, {New Font("arial", 14 * rsh, FontStyle.Bold)})
                            att_scrivi_tab_t_3({"(28x20)+(28x4)="}, {4}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Per risolvere l'espressione devi fare 3 operazioni cioè le due moltiplicazioni dentro le parentesi e poi sommare i risultati. Comincia a risolvere la prima operazione che vedi già scritta nel quadrettato.",
                             100, 12, 12, 1, True, spieg_operaz, 1)
                            p_operaz(5, 350, 30, 30, 18, 5, {"2", "8", "x", "2", "0", "="}, New Integer(5) {3, 4, 5, 3, 4, 5}, New Integer(5) {2, 2, 2, 3, 3, 3},
                                    {2, 8, 14}, New Integer(2) {4, 4, 4}, New Integer(2) {4, 10, 16}, 18, 3)
                            Dim testo As Object = "Scrivi il risultato"
                            ' The digits "6", "5" and "0" at columns 3, 2 and 4 read 560 = 28x20.
                            att_operaz({"6", "5", "0"}, New Integer(2) {3, 2, 4}, New Integer(2) {4, 4, 4}, New Integer(0) {}, {testo}, New Integer(0) {}, 18, 5, 0)
                        End If
                    Case > 1
                        att_operaz()
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Esegui ora la seconda operazione, quella dentro la seconda parentesi.",
                             100, 14, 12, 1, True, spieg_operaz, 1)
                            Dim testo As Object = "Scrivi il risultato"
                            Dim vet = {"2", "8", "x", "4", "=", "2", "1", "1"}
                            Dim n = {3, 4, 5, 4, 5, 4, 3, 2}
                            For a = 0 To UBound(n)
                                n(a) = n(a) + 6
                            Next
                            ' After the six-column shift, the digits "2", "1" and "1" sit at
                            ' columns 10, 9 and 8 and read 112 = 28x4.
                            att_operaz(vet, n, {2, 2, 2, 3, 3, 4, 4, 4}, {5}, {testo}, {0}, 18, 5, 0)
                        End If
                    Case > 1
                        att_operaz()
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Esegui ora la somma dei due risultati precedenti scrivendo 560+112.",
                             100, 14, 12, 1, True, spieg_operaz, 1)
                            Dim testo As Object = "Scrivi il risultato"
                            Dim vet = {"5", "6", "0", "+", "1", "1", "2", "=", "2", "7", "6"}
                            Dim n = {2, 3, 4, 5, 2, 3, 4, 5, 4, 3, 2}
                            For a = 0 To UBound(n)
                                n(a) = n(a) + 12
                            Next
                            ' After the twelve-column shift, the digits "2", "7" and "6" land at
                            ' columns 16, 15 and 14 and read 672 = 560 + 112.
                            att_operaz(vet, n, {2, 2, 2, 2, 3, 3, 3, 3, 4, 4, 4}, {8}, {testo}, {0}, 18, 5, 0)
                        End If
                    Case > 1
                        att_operaz()
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        If memorizza(, , , , , , , , , , , True) = "inizio" Then
                            p_cons8("Metti ora il risultato finale nel cartellino giallo",
                             100, 12, 12, 1, True, spieg_scrivi_tab_t_3, 1)
                            pt(4).BackColor = Color.Yellow
                            ' The final product 672 is expected at index 4, the label that took
                            ' the distributed expression in step 1.
                            att_scrivi_tab_t_3({"672"}, {4}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' The empty routines 7 to 14 let ritorno dispatch any esercx from 1 to 14; prep_int gives them
    ''' 0 steps and sets ult_eserc to 6.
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
    Private Sub esercizio13()
    End Sub
    Private Sub esercizio14()
    End Sub
    ' ##############################################################################################################################
    '                                                       PREPARAZIONE INTERVENTO
    ' ##############################################################################################################################
    ' questa routine richiama quelle che dichiarano gli schermi e cominciano l'intervento
    Public Sub inizio()
        ' When rit is hidden, the screens are set up through p_schermo. When it is visible,
        ' n_intervento is reset to 0, scarica_tutto runs, and ritorno redraws the exercise at the
        ' current esercx.
        If MainForm.rit.Visible = False Then 'se rit è nascosto
            p_schermo()
        Else 'se rit è visibile
            If MainForm.rit.Visible = True Then
                n_intervento = 0
                scarica_tutto()
                Call ritorno()

            End If
        End If
    End Sub
    ' prepara e stabilisce gli eserc da svolgere e quanti soni
    Public Sub prep_int()
        ' Each value equals the number of ne cases in the matching esercizioNN routine (2, 2, 1,
        ' 1, 5, 5), so keep them equal when a step is added or removed.
        eserc(1) = 2 '2 cifre x 2 cifre con procedimento
        eserc(2) = 2 '2 cifre x 2 cifre con procedimento
        eserc(3) = 1 '2 cifre x 2 cifre applico la proprietà distributiva
        eserc(4) = 1 '2 cifre x 2 cifre applico la proprietà distributiva
        eserc(5) = 5 '2 cifre x 2 cifre applico la proprietà distributiva
        eserc(6) = 5 '2 cifre x 2 cifre applico la proprietà distributiva prima parte, seconda parte, terza parte, quarta parte, quinta parte
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        eserc(13) = 0
        eserc(14) = 0
        ' ult_eserc makes exercise 6 the last; ritorno shows ult_eserc - esercx as the remaining
        ' count.
        ult_eserc = 6
        ' The counters start at exercise 1, step 1, sub-step 1 and sub-sub-step 1.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' Called last, after eserc and every counter above have been set.
        Call prep_intervento()
    End Sub
    ' ##############################################################################################################################
    '                                                       RITORNO
    ' ##############################################################################################################################
    Public Sub ritorno_int()
        ' questa routine viene richiamata al ritorno in questo intervento
        Call ritorno()
    End Sub
    ''' <summary>
    ''' Puts ult_eserc - esercx into conta_es (5 at exercise 1, 0 at exercise 6), relying on
    ''' implicit conversion from integer to text, then calls the routine for esercx. An esercx
    ''' outside 1 to 14 matches no case, so nothing is drawn.
    ''' </summary>
    Private Sub ritorno()
        ' l'intervento comincia a ripresentarsi

        MainForm.conta_es.text = ult_eserc - esercx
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
            Case 13
                Call esercizio13()
            Case 14
                Call esercizio14()
        End Select
    End Sub
End Module
