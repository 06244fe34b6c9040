''' <summary>
''' Runs a series of guided multiplications with carrying (two-digit by one-digit), with Italian
''' instruction text for each step. prep_int sets the per-exercise counts and resets the position to
''' esercx 1, ne 1, sotto_es 1. ritorno then branches on esercx to one of the esercizioNN routines,
''' and each of those branches on ne and sotto_es. A routine first fills token and position arrays
''' for p_operaz, then passes the expected answer digits, their positions and the follow-up texts to
''' att_operaz, either in a second ne phase or in the same block. Every setup block runs only when
''' memorizza returns "inizio", and inizio either calls p_schermo or resets state and re-enters
''' ritorno.
''' </summary>
Module MultiplicationTutorial

    ''' <summary>
    ''' Handles 14 x 3 = 42 in two ne phases. With ne = 1, sotto_es 1 draws the operation; with ne =
    ''' 2, sotto_es 1 builds the digit and text data for att_operaz. Any sotto_es above 1 in either
    ''' phase skips the setup and makes a placeholder call.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim st1
                        ' st1 is declared without a type, so it is Object and the comparison with
                        ' "inizio" below is late-bound on whatever memorizza returns.
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        ' The return value of this call is not kept, and True goes in the
                        ' fourteenth position rather than the twelfth. Only phase-one blocks and
                        ' the single-phase exercises make this second call; the phase-two blocks
                        ' call memorizza once.
                        memorizza(, , , , , , , , , , , , , True)
                        ' When st1 holds anything other than "inizio", sotto_es 1 of this phase
                        ' does nothing at all.
                        If st1 = "inizio" Then
                            ' scarica_es runs before the new panel text and operation are drawn.
                            scarica_es()
                            Dim t1$ = "Questa moltiplicazione ha il riporto delle decine. Eseguila sul quadrettato seguendo passo a passo le istruzioni che appariranno su questo pannello. Premi 'Invio' o il pulsante 'Continua' per incominciare."
                            ' The opening text uses 110, 14, 12 and 8 as the numeric arguments;
                            ' the phase-two prompts use 90 and 12 in the second and third
                            ' positions.
                            p_cons8(t1, 110, 14, 12, 8, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            ' mc_tot1 is 5 and p5(0) below is 3. In every exercise of this module,
                            ' p5(0) equals mc_tot1 minus 2, and mc_tot2 is 5.
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 5, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            ' mc1 holds the tokens 1, 4, x, 3, =, and p1 and p2 pair with them by
                            ' index. Tokens 0 to 2 share p2 = 2 with p1 = 2, 3, 4. The second
                            ' factor and the equals sign share p2 = 3 with p1 = 3 and 4.
                            mc1(0) = "1" : mc1(1) = "4" : mc1(2) = "x" : mc1(3) = "3" : mc1(4) = "=" : p1(0) = 2 : p1(1) = 3 : p1(2) = 4 : p1(3) = 3 : p1(4) = 4 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 3 : p2(4) = 3 : p3(0) = 2 : p4(0) = 4 : p5(0) = 3
                            ' Exercise 9 is the only caller here that passes 130 instead of 170 as
                            ' the first value.
                            p_operaz(170, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            ' att_niente follows the drawing; it is the same call made when
                            ' sotto_es is above 1 in this phase.
                            att_niente()
                        End If
                    ' For later sotto_es values of phase one, nothing is rebuilt.
                    Case Is > 1
                        att_niente()
                End Select
            ' Phase two draws nothing with p_operaz; it only sends the first prompt to p_cons8 and
            ' builds the data passed to att_operaz.
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim p1
                        ' Each Case block is its own scope, so this untyped p1 does not clash with
                        ' the integer array p1 of phase one.
                        p1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        If p1 = "inizio" Then
                            Dim f1$
                            ' 4 x 3 = 12, so the unit digit 2 is written and 1 is carried; the
                            ' tens step then gives 1 x 3 + 1 = 4, for 42.
                            f1$ = "1. Moltiplica le unità: cioè 4x3=12 e scrivi solo la cifra delle unità cioè 2."
                            p_cons8(f1$, 90, 12, 12, 8, True, spieg_operaz, 1)
                            ' mc_tot3 and mc_tot4 repeat phase one's mc_tot1 and mc_tot2, both 5.
                            Dim mc2(2) As String, p6(2) As Integer, p7(2) As Integer, mc_tot3 As Integer = 5, mc_tot4 As Integer = 5, mc2_ris As Integer = 1
                            ' ft1's single element stays 0, and ft2 is Object so it can carry the
                            ' step strings.
                            Dim ft1(0) As Integer, ft2(1) As Object, ft3(1) As Integer
                            Dim f2$ = "2. La decina che prima non hai scritto ora la riporti (cioè la scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarla alle altre."
                            Dim f3$ = "3. Ora moltiplichi le decine 1 x 3 = 3 e aggiungi il riporto cioè la decina scritta sopra e scrivi 4."
                            ' mc2 lists the digits in the order the steps produce them: 2, then
                            ' the carried 1, then 4. p6 and p7 pair with those digits by index.
                            ' The carry at index 1 has p7 = 1, while both result digits have p7 =
                            ' 4, the value passed as p4(0) in phase one. The first digit's p6 of 3
                            ' equals p5(0).
                            mc2(0) = "2" : mc2(1) = "1" : mc2(2) = "4" : p6(0) = 3 : p6(1) = 2 : p6(2) = 2 : p7(0) = 4 : p7(1) = 1 : p7(2) = 4
                            ' Step 1 has already gone to p_cons8, so ft2 holds the texts for steps
                            ' 2 and 3, and ft3 holds 1 and 2 at the same indices.
                            ft2(0) = f2$ : ft2(1) = f3$ : ft3(0) = 1 : ft3(1) = 2
                            ' Every array passed here is built in this block; none is shared with
                            ' phase one.
                            att_operaz(mc2, p6, p7, ft1, ft2, ft3, mc_tot3, mc_tot4, mc2_ris)
                        End If
                    Case Is > 1
                        ' When sotto_es is above 1, zero goes in all nine positions instead of the
                        ' arrays.
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same two-phase shape as exercise 1, for 45 x 3 = 135, where the tens step produces a
    ''' two-digit number.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim st1
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        memorizza(, , , , , , , , , , , , , True)
                        If st1 = "inizio" Then
                            scarica_es()
                            Dim t1$ = "Esegui questa moltiplicazione seguendo passo a passo le istruzioni che appariranno su questo pannello. Premi 'Invio' per incominciare."
                            p_cons8(t1, 110, 14, 12, 8, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            ' mc_tot1 rises to 6 for this three-digit product, and p5(0) becomes
                            ' 4.
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 6, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            mc1(0) = "4" : mc1(1) = "5" : mc1(2) = "x" : mc1(3) = "3" : mc1(4) = "=" : p1(0) = 3 : p1(1) = 4 : p1(2) = 5 : p1(3) = 4 : p1(4) = 5 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 3 : p2(4) = 3 : p3(0) = 2 : p4(0) = 4 : p5(0) = 4
                            p_operaz(170, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            att_niente()
                        End If

                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim p1
                        p1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        If p1 = "inizio" Then
                            Dim f1$
                            f1$ = "1. Moltiplica le unità: cioè 5x3=15 e scrivi solo la cifra delle unità cioè 5."
                            p_cons8(f1$, 90, 12, 12, 8, True, spieg_operaz, 1)
                            Dim mc2(3) As String, p6(3) As Integer, p7(3) As Integer, mc_tot3 As Integer = 6, mc_tot4 As Integer = 5, mc2_ris As Integer = 1
                            Dim ft1(0) As Integer, ft2(1) As Object, ft3(1) As Integer
                            Dim f2$ = "2. La decina che prima non hai scritto ora la riporti (cioè la scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarla alle altre."
                            Dim f3$ = "3. Ora moltiplichi le decine 4 x 3 = 12 e aggiungi il riporto cioè la decina scritta sopra e scrivi 13 (prima 1 e poi 3)."
                            ' The order follows the step texts: unit 5, carried 1, then 13 written
                            ' as 1 and then 3, giving four entries. The hundreds digit 1 sits at
                            ' p6 = 2, before the tens digit 3 at p6 = 3, and the carry again alone
                            ' has p7 = 1.
                            mc2(0) = "5" : mc2(1) = "1" : mc2(2) = "1" : mc2(3) = "3" : p6(0) = 4 : p6(1) = 3 : p6(2) = 2 : p6(3) = 3 : p7(0) = 4 : p7(1) = 1 : p7(2) = 4 : p7(3) = 4
                            ft2(0) = f2$ : ft2(1) = f3$ : ft3(0) = 1 : ft3(1) = 2
                            att_operaz(mc2, p6, p7, ft1, ft2, ft3, mc_tot3, mc_tot4, mc2_ris)
                        End If
                    Case Is > 1
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 28 x 3 = 84: 8 x 3 = 24 writes 4 and carries 2, then 2 x 3 + 2 = 8. All positions and counts
    ''' match exercise 1.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim st1
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        memorizza(, , , , , , , , , , , , , True)
                        If st1 = "inizio" Then
                            scarica_es()
                            Dim t1$ = "Esegui la moltiplicazione seguendo le istruzioni. Premi 'Invio' per incominciare."
                            p_cons8(t1, 110, 14, 12, 8, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 5, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            mc1(0) = "2" : mc1(1) = "8" : mc1(2) = "x" : mc1(3) = "3" : mc1(4) = "=" : p1(0) = 2 : p1(1) = 3 : p1(2) = 4 : p1(3) = 3 : p1(4) = 4 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 3 : p2(4) = 3 : p3(0) = 2 : p4(0) = 4 : p5(0) = 3
                            p_operaz(170, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim p1
                        p1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        If p1 = "inizio" Then
                            Dim f1$
                            f1$ = "1. Moltiplica le unità: cioè 8x3=24 e scrivi solo la cifra delle unità cioè 4."
                            p_cons8(f1$, 90, 12, 12, 8, True, spieg_operaz, 1)
                            Dim mc2(2) As String, p6(2) As Integer, p7(2) As Integer, mc_tot3 As Integer = 5, mc_tot4 As Integer = 5, mc2_ris As Integer = 1
                            Dim ft1(0) As Integer, ft2(1) As Object, ft3(1) As Integer
                            Dim f2$ = "2. Le 2 decine che prima non hai scritto ora le riporti (cioè le scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarle alle altre."
                            Dim f3$ = "3. Ora moltiplichi le decine 2 x 3 = 6 e aggiungi il riporto cioè le 2 decine scritte sopra e scrivi 8."
                            ' The digits are 4, 2, 8 in step order, on the same p6 and p7 pattern
                            ' as exercise 1.
                            mc2(0) = "4" : mc2(1) = "2" : mc2(2) = "8" : p6(0) = 3 : p6(1) = 2 : p6(2) = 2 : p7(0) = 4 : p7(1) = 1 : p7(2) = 4
                            ft2(0) = f2$ : ft2(1) = f3$ : ft3(0) = 1 : ft3(1) = 2
                            att_operaz(mc2, p6, p7, ft1, ft2, ft3, mc_tot3, mc_tot4, mc2_ris)
                        End If
                    Case Is > 1
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 45 x 6 = 270: 5 x 6 = 30 writes 0 and carries 3, then 4 x 6 + 3 = 27 is written as 2 and
    ''' then 7. The operation tokens differ from exercise 2 only in the second factor, and all
    ''' positions match it.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim st1
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        memorizza(, , , , , , , , , , , , , True)
                        If st1 = "inizio" Then
                            scarica_es()
                            Dim t1$ = "Esegui questa moltiplicazione seguendo passo a passo le istruzioni che appariranno su questo pannello. Premi 'Invio' per incominciare."
                            p_cons8(t1, 110, 14, 12, 8, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 6, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            mc1(0) = "4" : mc1(1) = "5" : mc1(2) = "x" : mc1(3) = "6" : mc1(4) = "=" : p1(0) = 3 : p1(1) = 4 : p1(2) = 5 : p1(3) = 4 : p1(4) = 5 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 3 : p2(4) = 3 : p3(0) = 2 : p4(0) = 4 : p5(0) = 4
                            p_operaz(170, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim p1
                        p1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        If p1 = "inizio" Then
                            Dim f1$
                            f1$ = "1. Moltiplica le unità: cioè 5x6=30 e scrivi solo la cifra delle unità cioè 0."
                            p_cons8(f1$, 90, 12, 12, 8, True, spieg_operaz, 1)
                            Dim mc2(3) As String, p6(3) As Integer, p7(3) As Integer, mc_tot3 As Integer = 6, mc_tot4 As Integer = 5, mc2_ris As Integer = 1
                            Dim ft1(0) As Integer, ft2(1) As Object, ft3(1) As Integer
                            Dim f2$ = "2. Le 3 decine che prima non hai scritto ora le riporti (cioè le scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarle alle altre."
                            Dim f3$ = "3. Ora moltiplichi le decine 4 x 6 = 24 e aggiungi il riporto cioè le 3 decine scritte sopra e scrivi 27 (prima 2 e poi 7)."
                            mc2(0) = "0" : mc2(1) = "3" : mc2(2) = "2" : mc2(3) = "7" : p6(0) = 4 : p6(1) = 3 : p6(2) = 2 : p6(3) = 3 : p7(0) = 4 : p7(1) = 1 : p7(2) = 4 : p7(3) = 4
                            ft2(0) = f2$ : ft2(1) = f3$ : ft3(0) = 1 : ft3(1) = 2
                            att_operaz(mc2, p6, p7, ft1, ft2, ft3, mc_tot3, mc_tot4, mc2_ris)
                        End If
                    Case Is > 1
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Runs four rounds without step guidance, one for each ne from 1 to 4, each handled entirely
    ''' inside sotto_es 1. The operation and the expected digits are prepared together, so there is
    ''' no second ne phase.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case 1, 2, 3, 4
                Select Case sotto_es
                    Case 1
                        Dim st1
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        memorizza(, , , , , , , , , , , , , True)
                        If st1 = "inizio" Then
                            scarica_es()
                            Dim t1$
                            ' The Case limits ne to 1 through 4, so one of these two lines always
                            ' sets t1$.
                            If ne = 1 Then t1$ = "Esegui questa moltiplicazione da solo senza l'aiuto delle spiegazioni (stessa consegna per 4 volte)."
                            If ne > 1 Then t1$ = "Esegui questa moltiplicazione da solo."
                            ' The fifth argument is 2 here, where the guided exercises pass 8.
                            p_cons8(t1, 110, 14, 12, 2, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 6, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            ' On a single-line If, every colon-separated statement after Then
                            ' belongs to the condition, so each line fills all five tokens only
                            ' for its own round. The rounds are 25 x 6 = 150, 27 x 2 = 54, 34 x 7
                            ' = 238 and 24 x 8 = 192.
                            If ne = 1 Then mc1(0) = "2" : mc1(1) = "5" : mc1(2) = "x" : mc1(3) = "6" : mc1(4) = "="
                            If ne = 2 Then mc1(0) = "2" : mc1(1) = "7" : mc1(2) = "x" : mc1(3) = "2" : mc1(4) = "="
                            If ne = 3 Then mc1(0) = "3" : mc1(1) = "4" : mc1(2) = "x" : mc1(3) = "7" : mc1(4) = "="
                            If ne = 4 Then mc1(0) = "2" : mc1(1) = "4" : mc1(2) = "x" : mc1(3) = "8" : mc1(4) = "="
                            ' The positions are shared by all four rounds; only the tokens change.
                            p1(0) = 3 : p1(1) = 4 : p1(2) = 5 : p1(3) = 4 : p1(4) = 5 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 3 : p2(4) = 3 : p3(0) = 2 : p4(0) = 4 : p5(0) = 4
                            p_operaz(170, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            Dim f2$, f3$
                            ' These arrays have no bounds; each receives a sized array from the
                            ' literal on the ne branch that matches.
                            Dim mmc1() As String, p12() As Integer, p13() As Integer, mc_tot3 As Integer, mc_tot4 As Integer, mmc1_ris As Integer
                            Dim ft1(0) As Integer, ft2(1) As Object, ft3(1) As Integer
                            f2$ = "2. Le 3 decine che prima non hai scritto ora le riporti (cioè le scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarle alle altre."
                            f3$ = "3. Ora moltiplichi le decine 4 x 6 = 24 e aggiungi il riporto cioè le 3 decine scritte sopra e scrivi 27 (prima 2 e poi 7)."
                            ' For every ne, mmc1, p12 and p13 have equal lengths. Round 2 has
                            ' three entries because 7 x 2 = 14 carries 1 and 2 x 2 + 1 = 5 is one
                            ' digit. The other rounds write the tens result as two digits: 15, 23
                            ' and 19.
                            If ne = 1 Then mmc1 = {"0", "3", "1", "5"}
                            If ne = 2 Then mmc1 = {"4", "1", "5"}
                            If ne = 3 Then mmc1 = {"8", "2", "2", "3"}
                            If ne = 4 Then mmc1 = {"2", "3", "1", "9"}
                            ' In each round the first digit takes p12 = 4, matching p5(0), and the
                            ' carry at index 1 takes p13 = 1. Round 2's single tens digit takes
                            ' p12 = 3, while the other rounds use 2 and then 3.
                            If ne = 1 Then p12 = {4, 3, 2, 3}
                            If ne = 2 Then p12 = {4, 3, 3}
                            If ne = 3 Then p12 = {4, 3, 2, 3}
                            If ne = 4 Then p12 = {4, 3, 2, 3}
                            If ne = 1 Then p13 = {4, 1, 4, 4}
                            If ne = 2 Then p13 = {4, 1, 4}
                            If ne = 3 Then p13 = {4, 1, 4, 4}
                            If ne = 4 Then p13 = {4, 1, 4, 4}
                            ft2(0) = f2$ : ft2(1) = f3$ : mmc1_ris = 1
                            ' These repeat the phase-one counts of 6 and 5.
                            mc_tot3 = 6 : mc_tot4 = 5
                            att_operaz(mmc1, p12, p13, ft1, ft2, ft3, mc_tot3, mc_tot4, mmc1_ris)
                        End If
                    Case Is > 1
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 17 x 3 = 51 with the carry kept in mind rather than written, so phase two's mc2 has only the
    ''' result digits 1 and 5, both with p7 = 4.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim st1
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        memorizza(, , , , , , , , , , , , , True)
                        If st1 = "inizio" Then
                            scarica_es()
                            Dim t1$ = "Esegui questa moltiplicazione senza scrivere il riporto ma memorizzandolo. Segui passo a passo le istruzioni che appariranno su questo pannello. Premi 'Invio' per incominciare."
                            p_cons8(t1, 110, 14, 12, 8, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 5, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            ' The operation positions and counts match exercise 1.
                            mc1(0) = "1" : mc1(1) = "7" : mc1(2) = "x" : mc1(3) = "3" : mc1(4) = "=" : p1(0) = 2 : p1(1) = 3 : p1(2) = 4 : p1(3) = 3 : p1(4) = 4 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 3 : p2(4) = 3 : p3(0) = 2 : p4(0) = 4 : p5(0) = 3
                            p_operaz(170, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim p1
                        p1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        If p1 = "inizio" Then
                            Dim f1$
                            ' 7 x 3 = 21 writes 1 and keeps the 2 in mind; then 1 x 3 + 2 = 5.
                            f1$ = "1. Moltiplica le unità: cioè 7 x 3 = 21 e scrivi solo la cifra delle unità cioè 1 e fissa nella tua memoria le due decine."
                            p_cons8(f1$, 90, 14, 12, 8, True, spieg_operaz, 1)
                            ' Unlike exercises 1 to 4, mc2_ris is a one-element array, and ft2 and
                            ' ft3 each have a single slot.
                            Dim mc2(1) As String, p6(1) As Integer, p7(1) As Integer, mc_tot3 As Integer = 5, mc_tot4 As Integer = 5, mc2_ris(0) As Integer
                            Dim ft1(0) As Integer, ft2(0) As Object, ft3(0) As Integer
                            Dim f3$ = "2. Le 3 decine che prima non hai scritto ora le riporti (cioè le scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarle alle altre."
                            Dim f4$ = "3. Ora moltiplica le decine 1 x 3 = 3 e aggiungi il riporto cioè le 2 decine che hai memorizzato e scrivi il risultato che è 5."
                            mc2(0) = "1" : mc2(1) = "5" : p6(0) = 3 : p6(1) = 2 : p7(0) = 4 : p7(1) = 4
                            ' ft2 receives only f4$, the text for the tens step with the
                            ' remembered carry, paired with ft3(0) = 1.
                            ft2(0) = f4$ : ft3(0) = 1 : mc2_ris(0) = 1
                            mc_tot3 = 5 : mc_tot4 = 5
                            att_operaz(mc2, p6, p7, ft1, ft2, ft3, mc_tot3, mc_tot4, mc2_ris)
                        End If
                    Case Is > 1
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 48 x 3 = 144 with a remembered carry: 8 x 3 = 24 writes 4 and keeps 2, then 4 x 3 + 2 = 14
    ''' is written as 1 and then 4.
    ''' </summary>
    Private Sub esercizio07()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim st1
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        memorizza(, , , , , , , , , , , , , True)
                        If st1 = "inizio" Then
                            scarica_es()
                            Dim t1$ = "Esegui questa moltiplicazione memorizzando il riporto. Segui le istruzioni. Premi 'Invio'per incominciare."
                            p_cons8(t1, 110, 14, 12, 8, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 6, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            ' The operation positions and counts match exercise 2.
                            mc1(0) = "4" : mc1(1) = "8" : mc1(2) = "x" : mc1(3) = "3" : mc1(4) = "=" : p1(0) = 3 : p1(1) = 4 : p1(2) = 5 : p1(3) = 4 : p1(4) = 5 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 3 : p2(4) = 3 : p3(0) = 2 : p4(0) = 4 : p5(0) = 4
                            p_operaz(170, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            att_niente()
                        End If
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim p1
                        p1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        If p1 = "inizio" Then
                            Dim f1$
                            f1$ = "1. Moltiplica le unità: cioè 8 x 3 = 24 e scrivi solo la cifra delle unità cioè 4 e fissa nella tua memoria le due decine."
                            p_cons8(f1$, 90, 14, 12, 8, True, spieg_operaz, 1)
                            Dim f2$ = "2. Le 3 decine che prima non hai scritto ora le riporti (cioè le scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarle alle altre."
                            Dim f3$ = "3. Ora moltiplica le decine 4 x 3 = 12 e aggiungi il riporto cioè le 2 decine che hai memorizzato e scrivi il risultato che è 14."
                            Dim mc2(2) As String, p6(2) As Integer, p7(2) As Integer, mc_tot3 As Integer = 6, mc_tot4 As Integer = 5, mc2_ris(0) As Integer
                            Dim ft1(0) As Integer, ft2(0) As Object, ft3(0) As Integer
                            ' There are three result digits and no carry entry: the units 4 at p6
                            ' = 4, then the tens result 1 and 4 at p6 = 2 and 3. All have p7 = 4.
                            mc2(0) = "4" : mc2(1) = "1" : mc2(2) = "4" : p6(0) = 4 : p6(1) = 2 : p6(2) = 3 : p7(0) = 4 : p7(1) = 4 : p7(2) = 4
                            ' ft2 gets only the tens-step text f3$, paired with ft3(0) = 1.
                            ft2(0) = f3$ : ft3(0) = 1 : mc2_ris(0) = 1
                            mc_tot3 = 6 : mc_tot4 = 5
                            att_operaz(mc2, p6, p7, ft1, ft2, ft3, mc_tot3, mc_tot4, mc2_ris)
                        End If
                    Case Is > 1
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Four rounds like exercise 5, but with the carry remembered, so each mmc1 holds only result
    ''' digits: 38 x 6 = 228, 26 x 2 = 52, 32 x 7 = 224 and 44 x 8 = 352.
    ''' </summary>
    Private Sub esercizio08()
        Select Case ne
            Case 1, 2, 3, 4
                Select Case sotto_es
                    Case 1
                        Dim st1
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        memorizza(, , , , , , , , , , , , , True)
                        If st1 = "inizio" Then
                            scarica_es()
                            Dim t1$
                            If ne = 1 Then t1$ = "Esegui questa moltiplicazione da solo senza l'aiuto delle spiegazioni memorizzando il riporto (stessa consegna per 4 volte)."
                            If ne > 1 Then t1$ = "Esegui questa moltiplicazione da solo."
                            p_cons8(t1, 110, 14, 12, 2, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 6, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            ' As in exercise 5, each single-line If applies all five assignments
                            ' only for its own round.
                            If ne = 1 Then mc1(0) = "3" : mc1(1) = "8" : mc1(2) = "x" : mc1(3) = "6" : mc1(4) = "="
                            If ne = 2 Then mc1(0) = "2" : mc1(1) = "6" : mc1(2) = "x" : mc1(3) = "2" : mc1(4) = "="
                            If ne = 3 Then mc1(0) = "3" : mc1(1) = "2" : mc1(2) = "x" : mc1(3) = "7" : mc1(4) = "="
                            If ne = 4 Then mc1(0) = "4" : mc1(1) = "4" : mc1(2) = "x" : mc1(3) = "8" : mc1(4) = "="
                            p1(0) = 3 : p1(1) = 4 : p1(2) = 5 : p1(3) = 4 : p1(4) = 5 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 3 : p2(4) = 3 : p3(0) = 2 : p4(0) = 4 : p5(0) = 4
                            p_operaz(170, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            Dim f2$, f3$
                            Dim mmc1() As String, p12() As Integer, p13() As Integer, mc_tot3 As Integer, mc_tot4 As Integer, mmc1_ris As Integer
                            Dim ft1(0) As Integer, ft2(1) As Object, ft3(1) As Integer
                            f2$ = "2. Le 3 decine che prima non hai scritto ora le riporti (cioè le scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarle alle altre."
                            f3$ = "3. Ora moltiplichi le decine 4 x 6 = 24 e aggiungi il riporto cioè le 3 decine scritte sopra e scrivi 27 (prima 2 e poi 7)."
                            ' Round 2 has two entries because 6 x 2 = 12 carries 1 and 2 x 2 + 1 =
                            ' 5 is a single digit. The other rounds write the tens result as two
                            ' digits, at p12 = 2 and 3.
                            If ne = 1 Then mmc1 = {"8", "2", "2"}
                            If ne = 2 Then mmc1 = {"2", "5"}
                            If ne = 3 Then mmc1 = {"4", "2", "2"}
                            If ne = 4 Then mmc1 = {"2", "3", "5"}
                            If ne = 1 Then p12 = {4, 2, 3}
                            If ne = 2 Then p12 = {4, 3}
                            If ne = 3 Then p12 = {4, 2, 3}
                            If ne = 4 Then p12 = {4, 2, 3}
                            ' With no carry digit in the list, p13 is 4 for every entry.
                            If ne = 1 Then p13 = {4, 4, 4}
                            If ne = 2 Then p13 = {4, 4}
                            If ne = 3 Then p13 = {4, 4, 4}
                            If ne = 4 Then p13 = {4, 4, 4}

                            ft2(0) = f2$ : ft2(1) = f3$ : mmc1_ris = 1
                            mc_tot3 = 6 : mc_tot4 = 5
                            ' The call has the same shape as in exercise 5, with mmc1_ris 1 and
                            ' counts 6 and 5.
                            att_operaz(mmc1, p12, p13, ft1, ft2, ft3, mc_tot3, mc_tot4, mmc1_ris)
                        End If
                    Case Is > 1
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Eight rounds in which all five tokens share one p2 value, matching the instruction to keep
    ''' the terms on one row. The expected digits all take p13 = 3, the value passed here as p4(0).
    ''' </summary>
    Private Sub esercizio09()
        Select Case ne
            Case 1, 2, 3, 4, 5, 6, 7, 8
                Select Case sotto_es
                    Case 1
                        Dim st1
                        st1 = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
                        memorizza(, , , , , , , , , , , , , True)
                        If st1 = "inizio" Then
                            scarica_es()
                            Dim t1$
                            ' ne is limited to 1 through 8, so t1$ is always set by one of these
                            ' lines.
                            If ne = 1 Then t1$ = "Esegui questa operazione con i termini posti sulla stessa riga (stessa consegna per 8 volte)."
                            If ne > 1 Then t1$ = "Esegui questa moltiplicazione."
                            p_cons8(t1, 110, 14, 12, 8, True, spieg_operaz, 1)
                            'creaz e visual operaz
                            Dim mc1(4) As String, p1(4) As Integer, p2(4) As Integer, p3(0) As Integer, p4(0) As Integer, p5(0) As Integer
                            ' mc_tot1 is 7 and p5(0) is 5, which keeps p5(0) = mc_tot1 - 2.
                            Dim c0 As Integer = 20, mc_tot1 As Integer = 7, mc_tot2 As Integer = 5, mc1_ris As Integer = 1
                            If ne = 1 Then mc1(0) = "1" : mc1(1) = "4" : mc1(2) = "x" : mc1(3) = "5" : mc1(4) = "="
                            If ne = 2 Then mc1(0) = "2" : mc1(1) = "7" : mc1(2) = "x" : mc1(3) = "2" : mc1(4) = "="
                            If ne = 3 Then mc1(0) = "3" : mc1(1) = "4" : mc1(2) = "x" : mc1(3) = "6" : mc1(4) = "="
                            If ne = 4 Then mc1(0) = "3" : mc1(1) = "8" : mc1(2) = "x" : mc1(3) = "3" : mc1(4) = "="
                            If ne = 5 Then mc1(0) = "4" : mc1(1) = "6" : mc1(2) = "x" : mc1(3) = "3" : mc1(4) = "="
                            If ne = 6 Then mc1(0) = "2" : mc1(1) = "4" : mc1(2) = "x" : mc1(3) = "5" : mc1(4) = "="
                            If ne = 7 Then mc1(0) = "7" : mc1(1) = "5" : mc1(2) = "x" : mc1(3) = "4" : mc1(4) = "="
                            If ne = 8 Then mc1(0) = "1" : mc1(1) = "8" : mc1(2) = "x" : mc1(3) = "5" : mc1(4) = "="
                            ' Every p2 value is 2 here and p1 runs from 3 to 7. The column
                            ' exercises instead use p2 = 2 for tokens 0 to 2 and p2 = 3 for the
                            ' last two tokens.
                            p1(0) = 3 : p1(1) = 4 : p1(2) = 5 : p1(3) = 6 : p1(4) = 7 : p2(0) = 2 : p2(1) = 2 : p2(2) = 2 : p2(3) = 2 : p2(4) = 2 : p3(0) = 2 : p4(0) = 3 : p5(0) = 5
                            p_operaz(130, 150, 40, 40, mc_tot1, mc_tot2, mc1, p1, p2, p3, p4, p5, c0, mc1_ris)
                            Dim f2$, f3$
                            Dim mmc1() As String, p12() As Integer, p13() As Integer, mc_tot3 As Integer, mc_tot4 As Integer, mmc1_ris As Integer
                            Dim ft1(0) As Integer, ft2(0) As Object, ft3(1) As Integer
                            f2$ = "2. Le 3 decine che prima non hai scritto ora le riporti (cioè le scrivi) nella colonna delle decine per non dimenticarti che poi devi sommarle alle altre."
                            f3$ = "3. Ora moltiplichi le decine 4 x 6 = 24 e aggiungi il riporto cioè le 3 decine scritte sopra e scrivi 27 (prima 2 e poi 7)."
                            ' The units digit comes first, then the tens result from left to
                            ' right. For 34 x 6 = 204, the entries 4, 2, 0 sit at p12 = 5, 3, 4,
                            ' which in p12 order read 2, 0, 4.
                            If ne = 1 Then mmc1 = {"0", "7"}
                            If ne = 2 Then mmc1 = {"4", "5"}
                            If ne = 3 Then mmc1 = {"4", "2", "0"}
                            If ne = 4 Then mmc1 = {"4", "1", "1"}
                            If ne = 5 Then mmc1 = {"8", "1", "3"}
                            If ne = 6 Then mmc1 = {"0", "1", "2"}
                            If ne = 7 Then mmc1 = {"0", "3", "0"}
                            If ne = 8 Then mmc1 = {"0", "9"}
                            ' Two-digit products such as 14 x 5 = 70 and 18 x 5 = 90 have two
                            ' entries, at p12 = 5 and 4. The three-digit products add a leading
                            ' digit at 3.
                            If ne = 1 Then p12 = {5, 4}
                            If ne = 2 Then p12 = {5, 4}
                            If ne = 3 Then p12 = {5, 3, 4}
                            If ne = 4 Then p12 = {5, 3, 4}
                            If ne = 5 Then p12 = {5, 3, 4}
                            If ne = 6 Then p12 = {5, 3, 4}
                            If ne = 7 Then p12 = {5, 3, 4}
                            If ne = 8 Then p12 = {5, 4}
                            If ne = 1 Then p13 = {3, 3}
                            If ne = 2 Then p13 = {3, 3}
                            If ne = 3 Then p13 = {3, 3, 3}
                            If ne = 4 Then p13 = {3, 3, 3}
                            If ne = 5 Then p13 = {3, 3, 3}
                            If ne = 6 Then p13 = {3, 3, 3}
                            If ne = 7 Then p13 = {3, 3, 3}
                            If ne = 8 Then p13 = {3, 3}
                            ft2(0) = f2$ : mmc1_ris = 1
                            ' The counts 7 and 5 repeat phase one's mc_tot1 and mc_tot2.
                            mc_tot3 = 7 : mc_tot4 = 5
                            att_operaz(mmc1, p12, p13, ft1, ft2, ft3, mc_tot3, mc_tot4, mmc1_ris)
                        End If
                    Case Is > 1
                        att_operaz(0, 0, 0, 0, 0, 0, 0, 0, 0)
                End Select
        End Select
    End Sub

    Private Sub esercizio10()
    End Sub

    Private Sub esercizio11()
    End Sub

    Private Sub esercizio12()
    End Sub

    ''' <summary>
    ''' Branches on whether MainForm.rit is visible. If it is hidden, only p_schermo runs. If it is
    ''' shown, n_intervento is reset to 0, scarica_tutto runs, and ritorno re-enters the exercise
    ''' given by the current esercx, ne and sotto_es.
    ''' </summary>
    Public Sub inizio()
        If MainForm.rit.Visible = False Then
            p_schermo()
        ElseIf MainForm.rit.Visible = True Then
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End If


    End Sub
    ''' <summary>
    ''' For k = 1 to 9, each eserc(k) equals the number of ne values that exercise k's outer Select
    ''' handles, for example 4 for exercise 5 and 8 for exercise 9. Entries 10 to 12 are 0. The
    ''' position is reset to the first exercise and first sub-step before prep_intervento runs.
    ''' </summary>
    Public Sub prep_int()
        eserc(1) = 2
        eserc(2) = 2
        eserc(3) = 2
        eserc(4) = 2
        eserc(5) = 4
        eserc(6) = 2
        eserc(7) = 2
        eserc(8) = 4
        eserc(9) = 8
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' ritorno subtracts esercx from ult_eserc to produce the counter text.
        ult_eserc = 9
        esercx = 1
        ne = 1 : sotto_es = 1 : sotto_sotto_es = 1 : numi = 0
        prep_intervento()
    End Sub

    ''' <summary>
    ''' Public entry point that only forwards to the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub

    ''' <summary>
    ''' Writes ult_eserc - esercx to MainForm.conta_es, so with ult_eserc = 9 the first exercise
    ''' shows 8 and the ninth shows 0. It then calls the exercise routine for esercx; the routine
    ''' picks its branch from ne and sotto_es.
    ''' </summary>
    Private Sub ritorno()
        MainForm.conta_es.text = ult_eserc - esercx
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
            Case 11
            Case 12
        End Select
    End Sub

End Module
