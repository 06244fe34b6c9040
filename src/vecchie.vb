Module vecchie
    ''' <summary>
    ''' The answer is typed into a sentence in place of the dots before its ending: answer, box,
    ''' ending, number of dots.
    ''' </summary>
    Public Sub att_scrivi_etich_mezzo_t(ByVal risposta As Object, ByVal casella As TextBox, ByVal finale As String, ByVal punti As Integer, ByVal flag As Boolean)
        scrivi_al_posto_dei_punti(risposta, casella, finale, punti, flag)
    End Sub
End Module
