''' <summary>The explanations shown beside the instruction panel, one for each kind of exercise.</summary>
Module prep_testo
    ''' <summary>
    ''' Each of these strings is Nothing until prep_testi runs, so prep_testi must run before any
    ''' exercise shows its explanation.
    ''' </summary>
    Public spieg_cal_vel, spieg_operaz, spieg_scrivi_tab_t_3, spieg_scrivi_tab_mezzo_t_6, spieg_ass_im, spieg_spost_im As String

    ''' <summary>
    ''' Each call assigns the same fixed texts again, so running it twice changes nothing.
    ''' </summary>
    Public Sub prep_testi()
        ' The two literals are joined with &. The space at the end of the first piece is what
        ' separates its last sentence from the next.
        spieg_cal_vel = "Scrivi il risultato di ogni operazione nella casella accanto. Passa da una casella all'altra con il tasto 'Tab' o con il mouse. " &
            "Quando hai finito premi 'Invio'. Devi finire prima che il tempo scada, altrimenti ricominci."
        spieg_operaz = "Esegui l'operazione sul quadrettato: scrivi un carattere alla volta nella casella indicata dal cursore rosso. " &
            "Se il carattere è giusto il cursore passa alla casella seguente; se è sbagliato riprova."
        spieg_scrivi_tab_t_3 = "Scrivi la risposta in fondo a ogni riga della tabella, dopo il testo già scritto. " &
            "Passa da una riga all'altra con il mouse o con il tasto 'Tab'. Alla fine premi 'Invio'."
        spieg_scrivi_tab_mezzo_t_6 = "In ogni riga, al posto dei puntini, scrivi il numero che manca. " &
            "Passa da una riga all'altra con il mouse o con il tasto 'Tab'. Alla fine premi 'Invio'."
        ' The matching explanation speaks of dragging each item beside its card, as prep_ass lays
        ' them out.
        spieg_ass_im = "Trascina con il mouse ogni elemento accanto al cartellino a cui appartiene: tieni premuto il tasto sinistro, " &
            "sposta e lascia. Quando hai finito premi 'Invio'."
        spieg_spost_im = "Trascina con il mouse ogni frase nella casella giusta del diagramma: tieni premuto il tasto sinistro, " &
            "sposta e lascia. Quando hai sistemato tutte le frasi premi 'Invio'."
    End Sub
End Module
