''' <summary>
''' Runs a session of timed speed-calculation drills on the multiples of 40, 50 and 60. prep_int
''' resets the shared counters, enables exercise slots one to six and hands off to screen
''' preparation; inizio and ritorno_int then lead to ritorno, which shows how many exercises remain
''' and dispatches on esercx. On its first sub-step, each active exercise clears the previous one,
''' shows instructions, lays out ten prompts and starts a timer with the expected answers. Later
''' sub-steps only resume the drill, and slots seven to twelve have empty bodies.
''' </summary>
Module ExerciseRunner6
    Private Sub esercizio01()
        ' Only ne = 1 is handled here, and any other value leaves the exercise doing nothing.
        If ne = 1 Then '------------------------------------------------------------------------------------------------------------------
            Select Case sotto_es

                Case 1
                    ' memorizza is called with only its twelfth argument set to True, and setup
                    ' runs only when it returns "inizio". Any other return value matches no case
                    ' and falls through silently.
                    Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True) '----------
                        Case "inizio"

                            ExerciseGenerator.scarica_es()

                            ' The time in the instruction text must agree with the first argument
                            ' of att_calc_vel below, which here is 60 seconds.
                            prep_cons.p_cons8("Esegui la tabellina del 40 entro 60 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)

                            ' The ten prompts are shown in ascending order, and 140 is passed
                            ' unchanged to the layout routine.
                            ScreenPreparer.p_calc_vel({"40x1=", "40x2=", "40x3=", "40x4=", "40x5=", "40x6=", "40x7=", "40x8=", "40x9=", "40x10="}, 140)

                            ' Answers are matched to prompts by position, so "40x1=" pairs with
                            ' "40" and "40x10=" with "400". Reordering either array without the
                            ' other breaks the checking.
                            attiva.att_calc_vel(60, {"40", "80", "120", "160", "200", "240", "280", "320", "360", "400"})

                    End Select

                ' Any sub-step past the first skips all setup and calls att_calc_vel with no
                ' arguments.
                Case Is > 1
                    attiva.att_calc_vel()

            End Select
        End If
    End Sub


    Private Sub esercizio02()
        If ne = 1 Then '-----------------------------------------------------------------------------------------------------------------
            Select Case sotto_es

                Case 1
                    Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True) '----------------------
                        Case "inizio"

                            ExerciseGenerator.scarica_es()

                            ' The text promises 40 seconds, the same limit passed to att_calc_vel
                            ' below.
                            prep_cons.p_cons8("Esegui la tabellina del 50 entro 40 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)

                            ScreenPreparer.p_calc_vel({"50x1=", "50x2=", "50x3=", "50x4=", "50x5=", "50x6=", "50x7=", "50x8=", "50x9=", "50x10="}, 140)

                            attiva.att_calc_vel(40, {"50", "100", "150", "200", "250", "300", "350", "400", "450", "500"})

                    End Select

                Case Is > 1
                    attiva.att_calc_vel()

            End Select
        End If
    End Sub

    Private Sub esercizio03()
        If ne = 1 Then '-----------------------------------------------------------------------------------------------------------------
            Select Case sotto_es

                Case 1
                    Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True) '--------------------
                        Case "inizio"

                            ExerciseGenerator.scarica_es()

                            ' The text promises 60 seconds, the same limit passed to att_calc_vel
                            ' below.
                            prep_cons.p_cons8("Esegui la tabellina del 60 entro 60 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)

                            ScreenPreparer.p_calc_vel({"60x1=", "60x2=", "60x3=", "60x4=", "60x5=", "60x6=", "60x7=", "60x8=", "60x9=", "60x10="}, 140)

                            attiva.att_calc_vel(60, {"60", "120", "180", "240", "300", "360", "420", "480", "540", "600"})

                    End Select

                Case Is > 1
                    attiva.att_calc_vel()

            End Select
        End If
    End Sub

    Private Sub esercizio04()
        If ne = 1 Then '-------------------------------------------------------- 40 x 2
            Select Case sotto_es

                Case 1
                    Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True) '-------------------------------------------- SP. 40 x 2
                        Case "inizio"

                            ExerciseGenerator.scarica_es()

                            prep_cons.p_cons8("Esegui la tabellina saltata del 40 entro 120 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)

                            ' Prompts are in a fixed shuffled order: 3, 8, 5, 1, 7, 10, 2, 6, 4,
                            ' 9.
                            ScreenPreparer.p_calc_vel({"40x3=", "40x8=", "40x5=", "40x1=", "40x7=", "40x10=", "40x2=", "40x6=", "40x4=", "40x9="}, 140)

                            ' The answers follow the same shuffled order as the prompts, so 40x3
                            ' gives 120 and 40x8 gives 320.
                            attiva.att_calc_vel(120, {"120", "320", "200", "40", "280", "400", "80", "240", "160", "360"})

                    End Select

                Case Is > 1
                    attiva.att_calc_vel()

            End Select
        End If
    End Sub
    Private Sub esercizio05()
        '-------------------------------------------------------- 50 x 3

        If ne = 1 Then
            Select Case sotto_es

                Case 1
                    Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True) '--------------------------------------------
                        Case "inizio"

                            ExerciseGenerator.scarica_es()

                            prep_cons.p_cons8("Esegui la tabellina saltata del 50 entro 90 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)

                            ScreenPreparer.p_calc_vel({"50x3=", "50x8=", "50x5=", "50x1=", "50x7=", "50x10=", "50x2=", "50x6=", "50x4=", "50x9="}, 140)

                            ' The limit here is 90 seconds, and the answers keep the shuffled
                            ' order, so 50x3 gives 150 and 50x1 gives 50.
                            attiva.att_calc_vel(90, {"150", "400", "250", "50", "350", "500", "100", "300", "200", "450"})

                    End Select

                Case Is > 1
                    attiva.att_calc_vel()

            End Select
        End If
    End Sub
    Private Sub esercizio06()
        '-------------------------------------------------------- 60x3
        If ne = 1 Then
            Select Case sotto_es

                Case 1
                    Select Case ExerciseGenerator.memorizza(, , , , , , , , , , , True) '--------------------------------------------
                        Case "inizio"

                            ExerciseGenerator.scarica_es()

                            prep_cons.p_cons8("Esegui la tabellina saltata del 60 entro 120 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)

                            ScreenPreparer.p_calc_vel({"60x3=", "60x8=", "60x5=", "60x1=", "60x7=", "60x10=", "60x2=", "60x6=", "60x4=", "60x9="}, 140)

                            ' The limit is 120 seconds, and the answers keep the shuffled order,
                            ' so 60x3 gives 180 and 60x10 gives 600.
                            attiva.att_calc_vel(120, {"180", "480", "300", "60", "420", "600", "120", "360", "240", "540"})

                    End Select

                Case Is > 1
                    attiva.att_calc_vel()

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Dispatching to slots seven to twelve does nothing, and prep_int marks these slots 0 in
    ''' eserc.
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

    ''' <summary>
    ''' When rit is hidden, only the screen is prepared. When it is visible, n_intervento is zeroed
    ''' and everything is cleared before ritorno dispatches the current exercise.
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
    ''' Marks slots one to six as 1 and slots seven to twelve as 0. It also sets the last exercise
    ''' to 6 and starts at exercise 1, sub-step 1, with ne = 1 so the exercise bodies run.
    ''' </summary>
    Public Sub prep_int()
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
        ' ult_eserc must match the highest populated slot, because ritorno derives the remaining
        ' count from it.
        ult_eserc = 6
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ScreenPreparer.prep_intervento()
    End Sub

    ''' <summary>
    ''' This public entry point only forwards to the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------- 
    Private Sub ritorno()
        ' The remaining count is ult_eserc minus esercx, converted implicitly to text. For
        ' example, esercx 1 shows 5 and esercx 6 shows 0.
        MainForm.conta_es.text = ult_eserc - esercx

        ' An esercx outside 1 to 12 matches no case, so nothing runs and only the counter is
        ' updated.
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
