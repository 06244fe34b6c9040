''' <summary>
''' Runs timed multiplication-table drills for the tables of 10, 20 and 30, first in order and then
''' in a fixed shuffled order. prep_int sets shared state (enabled-exercise flags, last exercise
''' number, current exercise, step and sub-step counters) and then calls
''' ScreenPreparer.prep_intervento. inizio and ritorno_int lead to ritorno, which updates the
''' remaining-exercise counter and picks an esercizio routine based on esercx. On its first
''' sub-step, each active routine checks memorizza for "inizio", then shows the instructions, builds
''' ten prompts and starts the timed check with ten matching answers.
''' </summary>
Module ExerciseModule
    ' *********************************************************
    ' programma per  La classe 3 elementare pp. 142-157
    ' *********************************************************

    ' *****************  ESERCIZI  ****************
    ' ********************************************
    Private Sub esercizio01()
        ' Work only happens on step ne = 1. The first sub-step sets up the drill, and any later
        ' sub-step goes to the check call below.
        If ne = 1 Then
            If sotto_es = 1 Then
                ' True is the twelfth of nineteen arguments. Set-up goes ahead only when the
                ' returned string is "inizio"; otherwise nothing is shown.
                If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                    ExerciseGenerator.scarica_es()
                    ' The instruction text states the 20-second limit, which is also passed as the
                    ' first argument of att_calc_vel two lines below, so both must change
                    ' together.
                    prep_cons.p_cons8("Esegui la tabellina del 10 entro 20 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                    ScreenPreparer.p_calc_vel(New String(9) {"10x1=", "10x2=", "10x3=", "10x4=", "10x5=", "10x6=", "10x7=", "10x8=", "10x9=", "10x10="}, 140)
                    ' Answers are matched to prompts by position: index 0 "10x1=" expects "10",
                    ' and index 9 "10x10=" expects "100". Both arrays hold ten entries (New
                    ' String(9)).
                    attiva.att_calc_vel(20, New String(9) {"10", "20", "30", "40", "50", "60", "70", "80", "90", "100"})
                End If
            ElseIf sotto_es > 1 Then
                ' Later sub-steps call the same routine with zero for the time and zero in place
                ' of the answer array.
                attiva.att_calc_vel(0, 0)
            End If
        End If
    End Sub
    Private Sub esercizio02()
        If ne = 1 Then
            If sotto_es = 1 Then
                If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                    ExerciseGenerator.scarica_es()
                    ' The hint relies on the 2 table: 20x7 is 2x7 = 14 with a zero appended,
                    ' giving "140", the seventh answer in the array.
                    prep_cons.p_cons8("Esegui la tabellina del 20 entro 40 secondi. La tabellina del 20 si esegue come quella del 2 aggiungendo uno zero finale.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                    ScreenPreparer.p_calc_vel(New String(9) {"20x1=", "20x2=", "20x3=", "20x4=", "20x5=", "20x6=", "20x7=", "20x8=", "20x9=", "20x10="}, 150)
                    attiva.att_calc_vel(40, New String(9) {"20", "40", "60", "80", "100", "120", "140", "160", "180", "200"})
                End If
            ElseIf sotto_es > 1 Then
                attiva.att_calc_vel(0, 0)
            End If
        End If
    End Sub
    Private Sub esercizio03()
        If ne = 1 Then
            If sotto_es = 1 Then
                If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                    ExerciseGenerator.scarica_es()
                    prep_cons.p_cons8("Esegui la tabellina del 30 entro 40 secondi (si esegue la tabellina del 3 aggiungendo uno zero finale).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                    ScreenPreparer.p_calc_vel(New String(9) {"30x1=", "30x2=", "30x3=", "30x4=", "30x5=", "30x6=", "30x7=", "30x8=", "30x9=", "30x10="}, 150)
                    ' Uses the same 40-second limit as exercise 2, as stated in its instruction
                    ' text.
                    attiva.att_calc_vel(40, New String(9) {"30", "60", "90", "120", "150", "180", "210", "240", "270", "300"})
                End If
            ElseIf sotto_es > 1 Then
                attiva.att_calc_vel(0, 0)
            End If
        End If
    End Sub
    Private Sub esercizio04()
        If ne = 1 Then
            If sotto_es = 1 Then
                If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                    ExerciseGenerator.scarica_es()
                    prep_cons.p_cons8("Esegui la tabellina del 10 (saltata)entro 30 secondi.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                    ' The prompts follow a fixed shuffled order rather than running from 1 to 10.
                    ScreenPreparer.p_calc_vel(New String(9) {"10x5=", "10x2=", "10x4=", "10x1=", "10x6=", "10x9=", "10x7=", "10x8=", "10x3=", "10x10="}, 150)
                    ' The answer list follows the same shuffled order: "10x5=" comes first and
                    ' expects "50", while "10x3=" comes ninth and expects "30". Reordering one
                    ' array without the other breaks the pairing.
                    attiva.att_calc_vel(30, New String(9) {"50", "20", "40", "10", "60", "90", "70", "80", "30", "100"})
                End If
            ElseIf sotto_es > 1 Then
                attiva.att_calc_vel(0, 0)
            End If
        End If
    End Sub
    Private Sub esercizio05()
        If ne = 1 Then
            If sotto_es = 1 Then
                If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                    ExerciseGenerator.scarica_es()
                    prep_cons.p_cons8("Esegui la tabellina del 20 (saltata)entro 50 secondi.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                    ScreenPreparer.p_calc_vel(New String(9) {"20x5=", "20x2=", "20x4=", "20x1=", "20x6=", "20x9=", "20x7=", "20x8=", "20x3=", "20x10="}, 150)
                    ' Uses the same shuffled order as exercise 4 with doubled values; for example,
                    ' the fourth prompt "20x1=" expects "20". The limit rises to 50 seconds.
                    attiva.att_calc_vel(50, New String(9) {"100", "40", "80", "20", "120", "180", "140", "160", "60", "200"})
                End If
            ElseIf sotto_es > 1 Then
                attiva.att_calc_vel(0, 0)
            End If
        End If
    End Sub
    Private Sub esercizio06()
        If ne = 1 Then
            If sotto_es = 1 Then
                If ExerciseGenerator.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                    ExerciseGenerator.scarica_es()
                    prep_cons.p_cons8("Esegui la tabellina del 30 (saltata)entro 60 secondi.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                    ScreenPreparer.p_calc_vel(New String(9) {"30x5=", "30x2=", "30x4=", "30x1=", "30x6=", "30x9=", "30x7=", "30x8=", "30x3=", "30x10="}, 150)
                    ' The limit is 60 seconds, and the ninth entry "30x3=" expects "90".
                    attiva.att_calc_vel(60, New String(9) {"150", "60", "120", "30", "180", "270", "210", "240", "90", "300"})
                End If
            ElseIf sotto_es > 1 Then
                attiva.att_calc_vel(0, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Exercises 7 to 12 have no body. prep_int leaves their eserc flags at 0 and sets ult_eserc to
    ''' 6, so an esercx of 7 or more shows nothing new.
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
    ' *********************************************************
    Sub inizio()
        ' se è chiuso  apro
        If MainForm.rit.Visible = False Then
            ' When the rit control is hidden, the screen is built from scratch.
            ScreenPreparer.p_schermo()
            ' se apro da e stesso nuovamente è  un modo di forzare la ripetizione dell'esercizio 
        ElseIf MainForm.rit.Visible = True Then
            ' When rit is already visible, calling inizio again forces the current exercise to
            ' repeat: n_intervento is reset and ExerciseGenerator.scarica_tutto runs before
            ' ritorno redraws it.
            n_intervento = 0
            ExerciseGenerator.scarica_tutto()
            ritorno()
        End If
    End Sub
    ' preparazione e inizio
    '******************************************************
    Public Sub prep_int()
        ' Flags 1 to 6 mark the implemented drills as enabled, and flags 7 to 12 are off.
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

        ' ult_eserc is the last exercise number; together with esercx it drives the
        ' remaining-exercise counter shown by ritorno.
        ult_eserc = 6
        esercx = 1
        ' All counters restart at the first exercise, step and sub-step before the screen is
        ' prepared.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ScreenPreparer.prep_intervento()
    End Sub
    ' ripetizione
    '****************************************************
    Public Sub ritorno_int()
        ' Public entry point that replays the current exercise through the private ritorno.
        ritorno()
    End Sub
    ' *********************************************************
    ' ripetizione
    '************************************************
    Private Sub ritorno()
        ' The counter shows how many exercises are left after the current one: with ult_eserc = 6
        ' and esercx = 1 it reads 5, and on exercise 6 it reads 0.
        MainForm.conta_es.text = ult_eserc - esercx
        ' There is no Case Else, so an esercx outside 1 to 12 changes only the counter.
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
