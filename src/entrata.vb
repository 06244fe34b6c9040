''' <summary>
''' Starts the program and routes control to numbered learning units. partenza sets n_intervento to
''' -1 (the menu), runs every control loader and then calls comincia. comincia calls inizializza and
''' then the prep_int of whichever module matches n_intervento. inizializza computes the screen
''' scale factors and pi, and fills the contenuto descriptions. ritorno sends the same number to
''' that module's ritorno_int, so n_intervento is the state shared by all three routines, and a unit
''' added to one Select Case list must also be added to the other.
''' </summary>
Module entrata
    ''' <summary>
    ''' Assigns a fixed Italian description to each numbered slot of contenuto, with the topic
    ''' before " - " and the goal after it. It only writes slots and never clears any, so a slot it
    ''' skips keeps whatever value the array already had.
    ''' </summary>
    Public Sub definisci_contenuto()
        ' Several numbers carry word-for-word identical text (3 and 4, 12 and 13, 36 and 37, among
        ' others). The index tells entries apart, and the text does not.
        contenuto(1) = "Moltiplicazioni - Rappresentare graficamente la moltiplicazione attraverso gli schieramenti."
        contenuto(2) = "Moltiplicazioni - Eseguire moltiplicazioni con due o tre cifre nel primo termine."
        contenuto(3) = "Moltiplicazioni - Eseguire moltiplicazioni con il riporto."
        contenuto(4) = "Moltiplicazioni - Eseguire moltiplicazioni con il riporto."
        contenuto(5) = "Statistica -   Saper rappresentare dati di rilevamenti statistici attraverso un istogramma."
        contenuto(6) = "Problemi - Risolvere problemi con due operazioni e domanda intermedia (addizioni, sottrazioni e moltiplicazioni)."
        contenuto(7) = "Problemi - Risolvere problemi relativi alle unità di misura di lunghezza."
        contenuto(8) = "Calcolo - Numerare per 10, 20,30"
        contenuto(9) = "Misura - Conoscere i sottomultipli del litro."
        contenuto(10) = "Misurare - Conoscere i multipli del litro."
        contenuto(11) = "Espressione - Saper risolvere semplici espressioni."
        contenuto(12) = "Proprietà delle operazioni - Conoscere la proprietà distributiva della moltiplicazione rispetto all'addizione."
        contenuto(13) = "Proprietà delle operazioni - Conoscere la proprietà distributiva della moltiplicazione rispetto all'addizione."
        contenuto(14) = "Proprietà delle operazioni - Conoscere la proprietà commutativa e associativa della moltiplicazione."
        contenuto(15) = "Prodotto cartesiano. - Rappresentare tutte le possibili coppie ordinate di una relazione tra due insiemi."
        contenuto(16) = "Problemi -  Risolvere problemi con una operazione(addizione, sottrazione, moltiplicazione)."
        contenuto(17) = "Problemi -  Risolvere problemi ad una operazione(addizione,sottrazione, moltiplicazione)."
        contenuto(18) = "Calcolo - Numerare per 40, 50,60"
        contenuto(19) = "Misure di capacità -  Conoscere i multipli del litro."
        contenuto(20) = "Misura -  Conoscere i sottomultipli del litro (dl cl ml) ed eseguire equivalenze."
        contenuto(21) = "Divisioni - Rappresentare graficamente la divisione (di ripartizione) attraverso gli schieramenti."
        contenuto(22) = "Divisioni-2 - Rappresentare graficamente la divisione attraverso gli schieramenti."
        contenuto(23) = "Divisioni - Eseguire semplici divisioni e riconoscere la divisione come operazione inversa della moltiplicazione."
        contenuto(24) = "Divisioni - Conoscere il significato di resto di una divisione."
        contenuto(25) = "Diagrammi di flusso - Conoscere alcune importanti convenzioni grafiche per tracciare diagrammi di flusso."
        contenuto(26) = "Problemi -  Risolvere problemi con una operazione relativi alla divisione (ripartizione)."
        contenuto(27) = "Problemi -  Risolvere problemi a due operazioni relativi alla divisione (ripartizione)."
        contenuto(28) = "Calcolo - Numerare per 70, 80, 90."
        contenuto(29) = "Misure di capacità -  Confrontare e ordinare misure di capacità."
        contenuto(30) = "Misure di capacità -  Eseguire equivalenze tra misure di capacità."
        contenuto(31) = "Frazioni -  Rappresentare con una frazione le parti di una figura geometrica."
        contenuto(32) = "Frazioni -  Rappresentare una frazione mediante la suddivisione di figure geometriche."
        contenuto(33) = "Frazioni -  Rappresentare e confrontare frazioni decimali."
        contenuto(34) = "Numeri decimali -  Rappresentare i numeri decimali mediante tavolette divise in 10 e 100 parti."
        contenuto(35) = "Insiemi - Saper definire e rappresentare l'insieme intersezione."
        contenuto(36) = "Problemi -  Risolvere problemi con due operazione relativi a misure di capacità."
        contenuto(37) = "Problemi -  Risolvere problemi con due operazione relativi a misure di capacità."
        contenuto(38) = "Caselline -  Memorizzare le caselline del 6 e del 7 sia in sequenza che saltate."
        contenuto(39) = "Misure di peso - Conoscere il grammo e i suoi sottomultipli."
        contenuto(40) = "Misura -  Conoscere i sottomultipli del grammo (dg,cg,mg) ed eseguire equivalenze."
        contenuto(41) = "Divisioni - Rappresentare graficamente la divisione (di contenenza) attraverso gli schieramenti."
        contenuto(42) = "Divisioni - Rappresentare graficamente la divisione (di contenenza) attraverso gli schieramenti."
        contenuto(43) = "Operazioni -  Eseguire divisioni con più cifre nel dividendo."
        contenuto(44) = "Operazioni -  Eseguire divisioni con più cifre nel dividendo."
        contenuto(45) = "Probabilità - Confrontare le probabilità di semplici eventi in situazioni di gioco."
        contenuto(46) = "Problemi -  Risolvere problemi con un'operazione  relativi alla divisione (di conteneza)."
        contenuto(47) = "Problemi - Risolvere problemi con una o due operazioni."
        contenuto(48) = "Caselline -  Memorizzare le caselline del 8,9 sia in sequenza che saltate."
        contenuto(49) = "Misure di peso - Conoscere i multipli del grammo ."
        contenuto(50) = "Misura -  Conoscere i multipli del grammo (dag,hg,kg) ed eseguire equivalenze."
        contenuto(51) = "Operazioni -  Eseguire divisioni con più cifre nel dividendo."
        contenuto(52) = "Operazioni -  Eseguire moltiplicazioni con due cifre nel moltiplicatore."
        contenuto(53) = "Operazioni -  Eseguire moltiplicazioni con due cifre nel moltiplicatore."
        contenuto(54) = "Operazioni -  Eseguire moltiplicazioni con due cifre nel moltiplicatore."
        contenuto(55) = "Diagrammi di flusso - Conoscere alcune importanti convenzioni grafiche per tracciare diagrammi di flusso."
        contenuto(56) = "Problemi - Risolvere problemi con due operazioni relativi a moltiplicazione e divisione."
        contenuto(57) = "Problemi - Risolvere problemi con due operazioni relativi a moltiplicazione e divisione."
        contenuto(58) = "Caselline -  Memorizzare le caselline del 6 - 7 - 8 - 9 saltate."
        contenuto(59) = "Misure di peso - Conoscere i multipli del chilogrammo (q,t)."
        contenuto(60) = "Misura -  Conoscere i multipli del chilogrammo (q,t) ed eseguire equivalenze."
        contenuto(61) = "Frazioni e numeri decimali - Rappresentare frazioni decimali e numeri decimali."
        contenuto(62) = "Frazioni e numeri decimali - Trasformare frazioni decimali in numeri decimali e viceversa."
        contenuto(63) = "Divisioni -  Cogliere il concetto di divisione."
        contenuto(64) = "Divisioni -  Riconoscere la divisione come operazione inversa della moltiplicazione."
        contenuto(65) = "I connettivi logici 'e' 'o'. - Usare correttamente i connettivi logici ‘e’ ed ‘o’. "
        contenuto(66) = "Problemi -  Risolvere problemi relativi a spesa, ricavo e guadagno."
        contenuto(67) = "Problemi -  Risolvere problemi relativi a spesa, ricavo e guadagno."
        contenuto(68) = "Caselline -  Memorizzare le caselline del 8 e 9."
        contenuto(69) = "Misure di peso - Eseguire equivalenze tra misure di peso."
        contenuto(70) = "Triangoli - Classificare i triangoli in base ai lati e agli angoli."
        contenuto(71) = "Divisioni - Eseguire la divisione per 10 di un numero intero o decimale."
        contenuto(72) = "Divisioni - Conoscere la proprietà distributiva della divisione."
        contenuto(73) = "Divisioni - Conoscere la proprietà invariantiva della divisione, saper dividere per 100 un numero intero o decimale."
        contenuto(74) = "Numeri - Saper rappresentare con l'abaco i numeri fino ai milioni."
        contenuto(75) = "Grafico cartesiano - Saper interpretare e tracciare un grafico cartesiano."
        contenuto(76) = "Problemi -  Risolvere problemi relativi al calcolo dei perimetri."
        contenuto(77) = "Problemi -  Risolvere problemi relativi al calcolo dei perimetri."
        contenuto(78) = "Caselline -  Memorizzare le caselline del 6 - 7 - 8 e 9."
        contenuto(79) = "Triangoli - Classificare i triangoli in base ai lati e agli angoli."
        contenuto(80) = "Superfici - Comprendere il significato di estensione, equiestensione, area."
        contenuto(81) = "Numeri - Saper leggere scrivere e scomporre i numeri interi fino al milione."
        contenuto(82) = "Addizioni/sottrazioni - Riconoscere l'addizione e la sottrazione come operazioni inverse."
        contenuto(83) = "Addizioni - Riconoscere lo zero come elemento neutro dell'addizione."
        contenuto(84) = "Calcolo - Saper applicare nel calcolo orale la proprietà distributiva della moltiplicazione."
        contenuto(85) = "Insiemi -   Rappresentare insiemi disgiunti e congiunti mediante i diagrammi di Venn."
        contenuto(86) = "Problemi -  Risolvere problemi a 3 operazioni relativi a peso netto, peso lordo e tara."
        contenuto(87) = "Problemi -  Risolvere problemi a 3 operazioni relativi a peso netto, peso lordo e tara."
        contenuto(88) = "Calcolo - Eseguire moltiplicazioni con 2 cifre nel moltiplicando."
        contenuto(89) = "Superfici - Acquisire il concetto di unità di misura di superficie e comprendere il significato di equivalenza e congruenza."
        contenuto(90) = "Poligoni regolari - Cogliere il rapporto tra poligoni regolari ed assi di simmetria."
        ' Numbering jumps from 90 to 98. Slots 91 through 97 and slot 0 are never assigned here,
        ' so any code reading them gets the array's prior contents, not a description.
        contenuto(98) = "Calcolo - Eseguire moltiplicazioni con 2 cifre nel moltiplicando."
        contenuto(99) = "Piano cartesiano - Individuare punti su un reticolato a coordinate intere positive e realizzare ingrandimenti e impicciolimenti in scala."
        contenuto(100) = "traslazioni e rotazioni - Realizzare traslazioni e rotazioni di figure geometriche in un piano."
    End Sub
    ''' <summary>
    ''' Calls inizializza before the dispatch on every call, not only the first. Each change of unit
    ''' therefore recomputes rs, rsh and rst from the current screen metrics and rewrites every
    ''' contenuto slot that definisci_contenuto sets.
    ''' </summary>
    Public Sub comincia()
        inizializza()

        ' Only the menu (-1) and the units of this program have a case. There is no Case Else, so
        ' any other number runs inizializza, opens nothing and raises no error.
        Select Case n_intervento
            ' -1 is the value partenza stores just before its loaders run, so a fresh start
            ' reaches InterventionMinusOne unless something in between changes n_intervento.
            Case -1
                InterventionMinusOne.prep_int()
            ' Each case hands over to a separate module's prep_int and adds nothing else. Adding a
            ' unit means adding a case here and the matching case in ritorno.
            Case 3
                MultiplicationTutorial.prep_int()
            Case 7
                ExerciseRunner.prep_int()
            Case 8
                ExerciseModule.prep_int()
            Case 9
                ExerciseRunner2.prep_int()
            Case 10
                ExerciseRunner3.prep_int()
            Case 11
                ExerciseModule2.prep_int()
            Case 16
                ExerciseRunner4.prep_int()
            Case 17
                ExerciseRunner5.prep_int()
            Case 18
                ExerciseRunner6.prep_int()
            Case 19
                Exercises.prep_int()
            Case 20
                ExerciseModule3.prep_int()
            Case 25
                FlowchartExercises.prep_int()
            Case 27
                ExerciseRunner8.prep_int()
            Case 29
                MeasureExercises.prep_int()
            Case 31
                ExerciseRunner9.prep_int()
            Case 36
                ExerciseModule4.prep_int()
            Case 37
                ExerciseRunner10.prep_int()
            Case 39
                Exercises2.prep_int()
            Case 49
                BalanceExercises.prep_int()
            Case 53
                DistributiveExercises.prep_int()
            Case 56
                ExerciseRunner11.prep_int()

        End Select
        Exit Sub

    End Sub
    ''' <summary>
    ''' Holds the setup that comincia repeats before every unit: the screen scale factors, the pi
    ''' constant, then prep_testi and the contenuto text, in that order.
    ''' </summary>
    Public Sub inizializza()

        ' GetSystemMetrics(0) is the Win32 width of the primary screen in pixels, measured against
        ' an 800-pixel baseline. In Visual Basic, / always yields a Double, so the fraction
        ' survives: a 1024-pixel-wide screen gives rs = 1.28, not 1.
        rs = GetSystemMetrics(0) / 800
        ' GetSystemMetrics(1) is the primary screen height, measured against 600. A height of 768
        ' gives rsh = 1.28, and 1080 gives rsh = 1.8.
        rsh = GetSystemMetrics(1) / 600
        ' rst is the plain average of the two ratios. At 1920x1080, rs = 2.4 and rsh = 1.8, so rst
        ' = 2.1. At exactly 800x600 all three are 1.
        rst = (rs + rsh) / 2
        ' A fixed literal equal to Math.PI to the fourteen decimals written. It is reassigned on
        ' each inizializza call.
        pigreco = 3.14159265358979
        ' prep_testi runs before definisci_contenuto, and both run again every time comincia is
        ' called.
        prep_testi()
        definisci_contenuto()


    End Sub
    ''' <summary>
    ''' Start-up sequence: mark the menu as the current unit, run the control loaders, then dispatch
    ''' through comincia.
    ''' </summary>
    Public Sub partenza()
        ' Set before the loaders and before comincia, so the Select Case in comincia sees -1
        ' unless a loader changes it.
        n_intervento = -1

        ' Every loader in this list finishes before comincia runs. Any prep_int reached through
        ' the dispatch therefore runs after all of these loaders have been called.
        carica_ct.carica_80button()
        carica_lt.carica_70label()
        carica_l1_t.carica_label1()
        carica_l2_t.carica_30label2()
        carica_l3_t.carica_label3()
        carica_tt.carica_30textbox()
        carica_t1_t.carica_10textbox1()
        carica_pt.carica_50picturebox()
        carica_p1_t.carica_10picturebox1()
        carica_p2_t.carica_10picturebox2()
        carica_p3_t.carica_picturebox3()
        carica_pat.carica_10panel()
        carica_mag_imm_picturebox.carica_mag_imm()
        carica_sch_ar_picturebox.carica_sch_ar()
        carica_op_t.carica_40_label_op()
        carica_lin_t.carica_10lin()
        carica_elliss_t.carica_10elliss()
        carica_st.carica_20s()
        carica_s1_t.carica_20s1()
        carica_t1_t.carica_10textbox1()
        carica_t2_t.carica_textbox2()
        carica_t3_t.carica_textbox3()
        carica_t4_t.carica_textbox4()
        carica_t5_t.carica_textbox5()
        carica_t6_t.carica_textbox6()
        carica_t7_t.carica_textbox7()
        carica_t8_t.carica_textbox8()
        ' Last step of start-up. Because comincia calls inizializza, the scale factors are
        ' computed after the loaders above, not before them.
        comincia()

    End Sub
    ''' <summary>
    ''' Passes a return request to the current unit's ritorno_int, chosen by n_intervento. Unlike
    ''' comincia it does not call inizializza, so rs, rsh, rst and contenuto keep the values last
    ''' computed.
    ''' </summary>
    Public Sub ritorno()
        ' Lists the same numbers as comincia. A number present in only one of the two blocks would
        ' get a prep_int without a ritorno_int, or the reverse. With no Case Else, an unlisted
        ' number makes this routine do nothing.
        Select Case n_intervento
            ' -1 routes the return to the same menu module that comincia opens for -1 at start-up.
            Case -1
                InterventionMinusOne.ritorno_int()
            Case 3
                MultiplicationTutorial.ritorno_int()
            Case 7
                ExerciseRunner.ritorno_int()
            Case 8
                ExerciseModule.ritorno_int()
            Case 9
                ExerciseRunner2.ritorno_int()
            Case 10
                ExerciseRunner3.ritorno_int()
            Case 11
                ExerciseModule2.ritorno_int()
            Case 16
                ExerciseRunner4.ritorno_int()
            Case 17
                ExerciseRunner5.ritorno_int()
            Case 18
                ExerciseRunner6.ritorno_int()
            Case 19
                Exercises.ritorno_int()
            Case 20
                ExerciseModule3.ritorno_int()
            Case 25
                FlowchartExercises.ritorno_int()
            Case 27
                ExerciseRunner8.ritorno_int()
            Case 29
                MeasureExercises.ritorno_int()
            Case 31
                ExerciseRunner9.ritorno_int()
            Case 36
                ExerciseModule4.ritorno_int()
            Case 37
                ExerciseRunner10.ritorno_int()
            Case 39
                Exercises2.ritorno_int()
            Case 49
                BalanceExercises.ritorno_int()
            Case 53
                DistributiveExercises.ritorno_int()
            ' 56 is the highest number handled in either dispatch. The descriptions in contenuto
            ' run to 100, but a unit number above 56 reaches neither prep_int nor ritorno_int.
            Case 56
                ExerciseRunner11.ritorno_int()

        End Select

    End Sub

End Module
