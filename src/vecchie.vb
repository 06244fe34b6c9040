Module vecchie
    Public Sub att_scrivi_etich_mezzo_t(ByVal risposta As Object, ByVal casella As TextBox, ByVal suffisso As String, ByVal punti As Integer, ByVal flag As Boolean)
    End Sub
End Module
