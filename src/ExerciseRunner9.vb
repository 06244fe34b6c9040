''' <summary>
''' Runs a set of fraction exercises built on coloured strips. Each of exercises 1 to 6 draws six
''' strips with prep_fraz.p_strisce_fraz, then adds either text labels with blanks to fill in or
''' three clickable choices per strip. prep_int turns on exercises 1 to 6, sets the entries for 7 to
''' 12 to 0 and resets the shared counters (esercx, ne, sotto_es and others) before calling
''' ScreenPreparer.prep_intervento. ritorno updates MainForm.conta_es and dispatches on esercx to
''' the matching exercise routine. inizio either prepares the screen or, when MainForm.rit is
''' visible, clears n_intervento, calls ExerciseGenerator.scarica_tutto and re-enters ritorno. An
''' exercise builds its controls only when ne and sotto_es are both 1 and memorizza returns
''' "inizio"; when sotto_es is above 1 it only re-arms the input or the answer check.
''' </summary>
Friend Module ExerciseRunner9
    ''' <summary>
    ''' Six strips split into 2, 3, 4, 3, 4 and 5 parts, each with one part coloured. The first
    ''' three labels give the fraction in full, and the last three end in "..." for the pupil to
    ''' complete.
    ''' </summary>
    Private Sub esercizio01() 'esercizio 1
        ' The whole body runs only when ne is 1. When sotto_es is 1 the screen is built; any
        ' higher sotto_es only calls the writing routine again.
        If ne = 1 Then
            If sotto_es = 1 Then
                ' Controls are created only when memorizza, called with just its twelfth argument
                ' set to True, returns "inizio". Any other result leaves this branch without
                ' drawing anything.
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    Dim testo_es As String = "Osserva queste strisce delle quali è colorata solo una parte. Leggi le scritte sotto le prime 3 strisce e completa le altre con la parola che manca. Dopo aver inserito la parola premere 'Invio'"
                    Dim spiegazione As String = ""
                    prep_cons.p_cons8(testo_es, 100, 14, 12, 0, True, spiegazione, 1)
                    Dim x_min As Integer = 1
                    Dim y_min As Integer = 115
                    Dim x_gen As Integer = 6
                    Dim lato_y As Integer = 40
                    Dim lato_x As Integer = 550
                    Dim lato_orizz As Integer = 80
                    ' Element i of both arrays describes strip i+1. For example, strip 4 has 3
                    ' parts with 1 coloured, which is why its label needs "terzo". Each array has
                    ' six entries, matching the six sentences and the six positions below.
                    Dim num_divis() As Integer = {2, 3, 4, 3, 4, 5}
                    Dim num_colorate() As Integer = {1, 1, 1, 1, 1, 1}
                    Dim col_trasp As Color = Color.White
                    Dim col_colorato As Color = Color.Magenta
                    prep_fraz.p_strisce_fraz(x_min, y_min, x_gen, lato_y, lato_x, lato_orizz, num_divis, num_colorate, col_trasp, col_colorato)
                    Dim frase1 As String = "questa striscia è divisa in due parti uguali, quindi è colorata per una metà."
                    Dim frase2 As String = "questa striscia è divisa in tre parti uguali, quindi è colorata per un terzo."
                    Dim frase3 As String = "questa striscia è divisa in quattro parti uguali, quindi è colorata per un quarto."
                    Dim frase4 As String = "questa striscia è divisa in tre parti uguali, quindi è colorata per un ..."
                    Dim frase5 As String = "questa striscia è divisa in quattro parti uguali, quindi è colorata per un ..."
                    Dim frase6 As String = "questa striscia è divisa in cinque parti uguali, quindi è colorata per un ..."
                    Dim minimo_larghezza() As Integer = {558}
                    Dim minimo_altezza() As Integer = {25}
                    ' The third argument, 6, matches the six strips, and the last argument, 1,
                    ' matches one label per strip. The 80 passed to calc_posy is the same value
                    ' given as lato_orizz for the strips. The first row starts at 160, below the
                    ' first strip, which begins at y 115 and is 40 high (115 + 40 = 155).
                    Dim cx = calc_posx(1, 68, 6, 1)
                    Dim cy = calc_posy(160, 80, 6, 1)
                    Dim testi() = {frase1, frase2, frase3, frase4, frase5, frase6}
                    ' The font size is scaled by rsh. Size, font and colours are passed as
                    ' single-element arrays next to six texts.
                    Dim font() As Font = {New Font("arial", 10 * rsh, FontStyle.Bold)}
                    Dim colS() As Color = {Color.Yellow}
                    Dim ColSfondo() As Color = {Color.Black}
                    prep_tx.p_t6(minimo_altezza, minimo_larghezza, testi, cx, cy, colS, ColSfondo, font)

                    ' Each entry of n_campi is the word expected in the blank of the strip given
                    ' at the same index in num_sequenza. Strip 4 is split in 3, so "terzo"; strip
                    ' 5 in 4, so "quarto"; strip 6 in 5, so "quinto". All of n_campi,
                    ' num_sequenza, finali and char_max have three entries, one per blank.
                    Dim n_campi() As String = {"terzo", "quarto", "quinto"}
                    Dim num_sequenza() As Integer = {4, 5, 6}
                    Dim caselle = t6_t
                    Dim finali() As String = {"", "", ""}
                    Dim char_max() As Integer = {3, 3, 3}
                    attiva_scrivi.att_scrivi_tab_mezzo_t_6(n_campi, num_sequenza, caselle, finali, char_max, True)
                End If
            ElseIf sotto_es > 1 Then
                ' For later sub-steps the same routine is called with 0 in every argument, and no
                ' strips or labels are drawn again.
                attiva_scrivi.att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Six strips split into 3, 4, 6, 8, 10 and 5 parts, each with one part coloured. The pupil
    ''' picks the right fraction from three choices under each strip.
    ''' </summary>
    Private Sub esercizio02() 'esercizio 2
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    Dim testo_es As String = "Quanta parte dell'unità è colorata in ognuna di queste strisce? Fra le 3 risposte scritte sotto ad ogni striscia indica quella giusta con un clic."
                    Dim spiegazione As String = ""
                    prep_cons.p_cons8(testo_es, 110, 16, 12, 1, True, spiegazione, 1)
                    Dim x_min As Integer = 1
                    Dim y_min As Integer = 115

                    Dim x_gen As Integer = 6
                    Dim lato_y As Integer = 40
                    Dim lato_x As Integer = 550
                    Dim lato_orizz As Integer = 80
                    Dim num_divis() As Integer = {3, 4, 6, 8, 10, 5}
                    Dim num_colorate() As Integer = {1, 1, 1, 1, 1, 1}
                    Dim col_trasp As Color = Color.White
                    Dim col_colorato As Color = Color.Magenta
                    prep_fraz.p_strisce_fraz(x_min, y_min, x_gen, lato_y, lato_x, lato_orizz, num_divis, num_colorate, col_trasp, col_colorato)
                    Dim minimo_larghezza() As Integer = {150}
                    Dim minimo_altezza() As Integer = {25}
                    ' The third argument, 6, matches the six strips, and the last argument, 3,
                    ' matches the three choices under each strip. The 80 passed to calc_posy is
                    ' again the lato_orizz value used for the strips.
                    Dim cx = calc_posx(50, 150, 6, 3)
                    Dim cy = calc_posy(160, 80, 6, 3)
                    ' The eighteen texts are six groups of three, taken in order, one group per
                    ' strip. The line breaks do not follow the groups: the third line holds the
                    ' choices for both strip 3 and strip 4.
                    Dim testi() As String = {
                        "un terzo", "un quarto", "un quinto",
                        "un terzo", "un quarto", "un quinto",
                        "un quinto", "un sesto", "un settimo", "un ottavo", "un nono", "un decimo",
                        "un ottavo", "un nono", "un decimo",
                        "un terzo", "un quarto", "un quinto"
                    }

                    Dim v_mx As Integer = 10
                    prep_cb.p_c_6(minimo_altezza, minimo_larghezza, cx, cy, v_mx, testi)
                    ' Read as 1-based positions in testi, these values pick one choice in each
                    ' group of three. Strip 2 has 4 parts, and "un quarto" is 5th overall. Strip 5
                    ' has 10 parts, and "un decimo" is 15th.
                    Dim risp_esatta(5) As Integer
                    risp_esatta(0) = 1 : risp_esatta(1) = 5 : risp_esatta(2) = 8 : risp_esatta(3) = 10 : risp_esatta(4) = 15 : risp_esatta(5) = 18
                    att_risposte_c(risp_esatta, False)
                End If
            ElseIf sotto_es > 1 Then
                ' This repeats the values set on the first pass. Both copies must stay equal, or
                ' later sub-steps would check against different answers.
                Dim risp_esatta(5) As Integer
                risp_esatta(0) = 1 : risp_esatta(1) = 5 : risp_esatta(2) = 8 : risp_esatta(3) = 10 : risp_esatta(4) = 15 : risp_esatta(5) = 18
                att_risposte_c(risp_esatta, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Six strips split into 3, 4, 5, 4, 5 and 6 parts, each with two parts coloured. The last
    ''' three labels need the plural fraction word.
    ''' </summary>
    Private Sub esercizio03() 'esercizio 3
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    Dim testo_es As String = "Osserva queste strisce delle quali sono colorate solo due parti. Leggi le scritte sotto le prime 3 strisce e completa le altre con la parola che manca. Dopo aver inserito la parola premere 'Invio'"
                    Dim spiegazione As String = ""
                    prep_cons.p_cons8(testo_es, 100, 14, 12, 0, True, spiegazione, 1)
                    Dim x_min As Integer = 1
                    Dim y_min As Integer = 115
                    Dim x_gen As Integer = 6
                    Dim lato_y As Integer = 40
                    Dim lato_x As Integer = 550
                    Dim lato_orizz As Integer = 80
                    Dim num_divis() As Integer = {3, 4, 5, 4, 5, 6}
                    Dim num_colorate() As Integer = {2, 2, 2, 2, 2, 2}
                    Dim col_trasp As Color = Color.White
                    Dim col_colorato As Color = Color.Magenta
                    prep_fraz.p_strisce_fraz(x_min, y_min, x_gen, lato_y, lato_x, lato_orizz, num_divis, num_colorate, col_trasp, col_colorato)

                    Dim frase1 As String = "La striscia è divisa in 3 parti e 2 sono colorate, quindi è colorata per 2 terzi."
                    Dim frase2 As String = "La striscia è divisa in 4 parti e 2 sono colorate, quindi è colorata per 2 quarti."
                    Dim frase3 As String = "La striscia è divisa in 5 parti e 2 sono colorate, quindi è colorata per 2 quinti."
                    Dim frase4 As String = "La striscia è divisa in 4 parti e 2 sono colorate, quindi è colorata per 2 ..."
                    Dim frase5 As String = "La striscia è divisa in 5 parti e 2 sono colorate, quindi è colorata per 2 ..."
                    Dim frase6 As String = "La striscia è divisa in 6 parti e 2 sono colorate, quindi è colorata per 2 ..."
                    Dim minimo_larghezza() As Integer = {558}
                    Dim minimo_altezza() As Integer = {25}
                    Dim cx = calc_posx(1, 68, 6, 1)
                    Dim cy = calc_posy(160, 80, 6, 1)
                    Dim testi() = {frase1, frase2, frase3, frase4, frase5, frase6}
                    Dim font() As Font = {New Font("arial", 10 * rsh, FontStyle.Bold)}
                    Dim colS() As Color = {Color.Yellow}
                    Dim ColSfondo() As Color = {Color.Black}

                    prep_tx.p_t6(minimo_altezza, minimo_larghezza, testi, cx, cy, colS, ColSfondo, font)
                    ' Strips 4, 5 and 6 are split into 4, 5 and 6 parts, so the expected words are
                    ' "quarti", "quinti" and "sesti". The order here follows num_sequenza.
                    Dim n_campi() As String = {"quarti", "quinti", "sesti"}
                    Dim num_sequenza() As Integer = {4, 5, 6}
                    Dim caselle = t6_t
                    Dim finali() As String = {"", "", ""}
                    Dim char_max() As Integer = {3, 3, 3}
                    attiva_scrivi.att_scrivi_tab_mezzo_t_6(n_campi, num_sequenza, caselle, finali, char_max, True)

                End If
            ElseIf sotto_es > 1 Then
                attiva_scrivi.att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The strips have mixed parts and coloured counts: 2 of 5, 1 of 4, 2 of 3, 3 of 5, 2 of 7 and
    ''' 4 of 5. Each strip offers three written choices.
    ''' </summary>
    Private Sub esercizio04() 'esercizio 4
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    Dim testo_es As String = "Quanta parte dell'unità è colorata in ognuna di queste strisce? Fra le 3 risposte scritte sotto ad ogni striscia indica quella giusta con un clic."
                    Dim spiegazione As String = ""
                    prep_cons.p_cons8(testo_es, 110, 16, 12, 1, True, spiegazione, 1)
                    Dim x_min As Integer = 1
                    Dim y_min As Integer = 115
                    Dim x_gen As Integer = 6
                    Dim lato_y As Integer = 40
                    Dim lato_x As Integer = 550
                    Dim lato_orizz As Integer = 80
                    Dim num_divis() As Integer = {5, 4, 3, 5, 7, 5}
                    Dim num_colorate() As Integer = {2, 1, 2, 3, 2, 4}
                    Dim col_trasp As Color = Color.White
                    Dim col_colorato As Color = Color.Magenta
                    prep_fraz.p_strisce_fraz(x_min, y_min, x_gen, lato_y, lato_x, lato_orizz, num_divis, num_colorate, col_trasp, col_colorato)
                    ' The named strings are listed below three per strip. Names ending in 2 hold
                    ' the same text as an earlier string but take a different position in testi.
                    Dim due_quinti As String = "2 quinti"
                    Dim uno_quinto As String = "1 quinto"
                    Dim cinque_mezzi As String = "5 metà"
                    Dim due_quarti As String = "2 quarti"
                    Dim tre_quarti As String = "3 quarti"
                    Dim uno_quarto As String = "1 quarto"
                    Dim due_terzi As String = "2 terzi"
                    Dim tre_mezzi As String = "3 metà"
                    Dim uno_mezzo As String = "1 metà"
                    Dim due_terzi2 As String = "2 terzi"
                    Dim cinque_terzi As String = "5 terzi"
                    Dim tre_quinti As String = "3 quinti"
                    Dim due_settimi As String = "2 settimi"
                    Dim due_quinti2 As String = "2 quinti"
                    Dim sette_mezzi As String = "7 metà"
                    Dim cinque_quarti As String = "5 quarti"
                    Dim tre_quarti2 As String = "3 quarti"
                    Dim quattro_quinti As String = "4 quinti"
                    Dim minimo_larghezza() As Integer = {150}
                    Dim minimo_altezza() As Integer = {25}
                    Dim cx = calc_posx(50, 150, 6, 3)
                    Dim cy = calc_posy(160, 80, 6, 3)
                    Dim testi() As String = {
                        due_quinti, uno_quinto, cinque_mezzi,
                        due_quarti, tre_quarti, uno_quarto,
                        due_terzi, tre_mezzi, uno_mezzo,
                        due_terzi2, cinque_terzi, tre_quinti,
                        due_settimi, due_quinti2, sette_mezzi,
                        cinque_quarti, tre_quarti2, quattro_quinti
                    }
                    Dim v_mx As Integer = 10
                    prep_cb.p_c_6(minimo_altezza, minimo_larghezza, cx, cy, v_mx, testi)
                    ' As 1-based positions in groups of three, these mark "2 quinti" (1), "1
                    ' quarto" (6), "2 terzi" (7), "3 quinti" (12), "2 settimi" (13) and "4 quinti"
                    ' (18). Each matches the coloured-over-total of its strip.
                    Dim risp_esatta(5) As Integer : risp_esatta(0) = 1 : risp_esatta(1) = 6 : risp_esatta(2) = 7
                    risp_esatta(3) = 12 : risp_esatta(4) = 13 : risp_esatta(5) = 18
                    att_risposte_c(risp_esatta, False)
                End If
            ElseIf sotto_es > 1 Then
                ' This must match the values set on the first pass so that repeated sub-steps
                ' check the same answers.
                Dim risp_esatta(5) As Integer : risp_esatta(0) = 1 : risp_esatta(1) = 6 : risp_esatta(2) = 7
                risp_esatta(3) = 12 : risp_esatta(4) = 13 : risp_esatta(5) = 18
                att_risposte_c(risp_esatta, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The strips here are 400 wide instead of 550. This leaves room on the right for a label next
    ''' to each strip, which the pupil fills in.
    ''' </summary>
    Private Sub esercizio05() 'esercizio 5
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then

                    Dim testo_es As String = "Osserva queste strisce e scrivi nei cartellini a fianco quanta parte di striscia è colorata (il primo cartellino è già stato completato come esempio)."
                    ' Unlike exercises 1 to 4, this passes a help text from prep_testo into the
                    ' console setup instead of an empty explanation.
                    Dim spiegazione = prep_testo.spieg_scrivi_tab_mezzo_t_6
                    prep_cons.p_cons8(testo_es, 110, 14, 12, 1, True, spiegazione, 1)
                    Dim x_min As Integer = 1
                    Dim y_min As Integer = 115
                    Dim x_gen As Integer = 6
                    Dim lato_y As Integer = 40
                    Dim lato_x As Integer = 400
                    Dim lato_orizz As Integer = 80
                    Dim num_divis() As Integer = {3, 4, 5, 6, 3, 4}
                    Dim num_colorate() As Integer = {2, 3, 2, 4, 1, 4}
                    Dim col_trasp As Color = Color.White
                    Dim col_colorato As Color = Color.Magenta
                    prep_fraz.p_strisce_fraz(x_min, y_min, x_gen, lato_y, lato_x, lato_orizz, num_divis, num_colorate, col_trasp, col_colorato)
                    ' Only the first label is filled in, as the example. Strip 1 has 3 parts with
                    ' 2 coloured, so "2 terzi". The other five start empty for the pupil to write.
                    Dim frase1 As String = "2 terzi"
                    Dim frase2 As String = ""
                    Dim frase3 As String = ""
                    Dim frase4 As String = ""
                    Dim frase5 As String = ""
                    Dim frase6 As String = ""
                    Dim minimo_larghezza() As Integer = {143}
                    Dim minimo_altezza() As Integer = {30}
                    ' The labels start at x 410, just right of strips that begin at x 1 and are
                    ' 400 wide. The first row starts at y 123, slightly below the first strip's
                    ' top at 115.
                    Dim cx = calc_posx(410, 68, 6, 1)
                    Dim cy = calc_posy(123, 80, 6, 1)
                    Dim testi() = {frase1, frase2, frase3, frase4, frase5, frase6}
                    Dim font() As Font = {New Font("arial", 12 * rsh, FontStyle.Bold)}
                    Dim colS() As Color = {Color.Yellow}
                    Dim ColSfondo() As Color = {Color.Black}

                    ' This calls p_t5_10 instead of p_t6, and the fields are then taken from t5_t
                    ' instead of t6_t.
                    prep_tx.p_t5_10(minimo_altezza, minimo_larghezza, testi, cx, cy, colS, ColSfondo, font)
                    'attivazione cartellini che devono essere scritti
                    Dim n_campi() As String = {"3 quarti", "2 quinti", "4 sesti", "1 terzo", "4 quarti"}
                    Dim num_sequenza() As Integer = {2, 3, 4, 5, 6}
                    Dim caselle = t5_t
                    Dim finali() As String = {"", "", "", "", ""}
                    ' This declares five elements, one for each of the five writable labels listed
                    ' in num_sequenza.
                    Dim char_max(4) As Integer
                    attiva_scrivi.att_scrivi_tab_mezzo_t_6(n_campi, num_sequenza, caselle, finali, char_max, True)
                End If
            ElseIf sotto_es > 1 Then
                attiva_scrivi.att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' This has the same layout as exercise 5, but with larger denominators. Strip 1 has 10 parts
    ''' with 3 coloured and is given as the example "3 decimi".
    ''' </summary>
    Private Sub esercizio06() 'esercizio 6
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then

                    Dim testo_es As String = "Osserva queste strisce e scrivi nei cartellini a fianco quanta parte di striscia è colorata (il primo cartellino è già stato completato come esempio)."
                    Dim spiegazione = prep_testo.spieg_scrivi_tab_mezzo_t_6
                    prep_cons.p_cons8(testo_es, 110, 14, 12, 1, True, spiegazione, 1)
                    Dim x_min As Integer = 1
                    Dim y_min As Integer = 115
                    Dim x_gen As Integer = 6
                    Dim lato_y As Integer = 40
                    Dim lato_x As Integer = 400
                    Dim lato_orizz As Integer = 80
                    Dim num_divis() As Integer = {10, 8, 10, 7, 10, 4}
                    Dim num_colorate() As Integer = {3, 7, 4, 4, 6, 3}
                    Dim col_trasp As Color = Color.White
                    Dim col_colorato As Color = Color.Magenta
                    prep_fraz.p_strisce_fraz(x_min, y_min, x_gen, lato_y, lato_x, lato_orizz, num_divis, num_colorate, col_trasp, col_colorato)
                    Dim frase1 As String = "3 decimi"
                    Dim frase2 As String = ""
                    Dim frase3 As String = ""
                    Dim frase4 As String = ""
                    Dim frase5 As String = ""
                    Dim frase6 As String = ""
                    Dim minimo_larghezza() As Integer = {143}
                    Dim minimo_altezza() As Integer = {30}
                    Dim cx = calc_posx(410, 68, 6, 1)
                    Dim cy = calc_posy(123, 80, 6, 1)
                    Dim testi() = {frase1, frase2, frase3, frase4, frase5, frase6}
                    Dim font() As Font = {New Font("arial", 12 * rsh, FontStyle.Bold)}
                    Dim colS() As Color = {Color.Yellow}
                    Dim ColSfondo() As Color = {Color.Black}

                    prep_tx.p_t5_10(minimo_altezza, minimo_larghezza, testi, cx, cy, colS, ColSfondo, font)
                    'attivazione cartellini che devono essere scritti
                    Dim n_campi() As String = {"7 ottavi", "4 decimi", "4 settimi", "6 decimi", "3 quarti"}
                    Dim num_sequenza() As Integer = {2, 3, 4, 5, 6}
                    Dim caselle = t5_t
                    Dim finali() As String = {"", "", "", "", ""}
                    Dim char_max(4) As Integer
                    attiva_scrivi.att_scrivi_tab_mezzo_t_6(n_campi, num_sequenza, caselle, finali, char_max, True)
                End If
            ElseIf sotto_es > 1 Then
                attiva_scrivi.att_scrivi_tab_mezzo_t_6(0, 0, 0, 0, 0, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Exercises 7 to 12 have empty bodies. prep_int sets their eserc entries to 0 and ult_eserc to
    ''' 6, while ritorno still maps esercx values 7 to 12 to them.
    ''' </summary>
    Private Sub esercizio07() 'esercizio 7

    End Sub
    Private Sub esercizio08() 'esercizio 8

    End Sub
    Private Sub esercizio09() 'esercizio 9

    End Sub
    Private Sub esercizio10() 'esercizio 10

    End Sub
    Private Sub esercizio11() 'esercizio 11

    End Sub
    Private Sub esercizio12() 'esercizio 12

    End Sub


    ''' <summary>
    ''' The branch depends on whether MainForm.rit is visible. When it is hidden, only the screen is
    ''' prepared. When it is shown, n_intervento is cleared and ExerciseGenerator.scarica_tutto runs
    ''' before ritorno re-enters the current exercise.
    ''' </summary>
    Public Sub inizio()
        If MainForm.rit.Visible = False Then
            ScreenPreparer.p_schermo()
        ElseIf MainForm.rit.Visible = True Then
            n_intervento = 0
            ExerciseGenerator.scarica_tutto()
            ritorno()
        End If
    End Sub
    ''' <summary>
    ''' Resets the shared state before the first exercise. Exercises 1 to 6 are marked 1 and 7 to 12
    ''' are marked 0, and the sub-step counters start at 1 so that the next exercise routine builds
    ''' its screen.
    ''' </summary>
    Public Sub prep_int()
        eserc(1) = 1 : eserc(2) = 1 : eserc(3) = 1
        eserc(4) = 1 : eserc(5) = 1 : eserc(6) = 1
        eserc(7) = 0 : eserc(8) = 0 : eserc(9) = 0
        eserc(10) = 0 : eserc(11) = 0 : eserc(12) = 0
        ' ult_eserc is the last enabled exercise and esercx is the current one. ritorno uses both
        ' for the counter and for dispatch.
        ult_eserc = 6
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
    ''' <summary>
    ''' Sets the remaining-count display and then calls the routine chosen by esercx. An esercx
    ''' outside 1 to 12 matches no Case, so nothing is drawn.
    ''' </summary>
    Private Sub ritorno()
        'riprende il ritorno
        MainForm.conta_es.text = ult_eserc - esercx
        Select Case esercx
            Case 1 : esercizio01()
            Case 2 : esercizio02()
            Case 3 : esercizio03()
            Case 4 : esercizio04()
            Case 5 : esercizio05()
            Case 6 : esercizio06()
            Case 7 : esercizio07()
            Case 8 : esercizio08()
            Case 9 : esercizio09()
            Case 10 : esercizio10()
            Case 11 : esercizio11()
            Case 12 : esercizio12()
        End Select
    End Sub
End Module
