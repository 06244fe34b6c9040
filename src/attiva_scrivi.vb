''' <summary>The checks of typed answers: in white cards, in the expression box and in tables.</summary>
Module attiva_scrivi
    Public Sub att_scrivi_etich_t_3b(ByVal risposta As Object, ByVal n As Integer, ByVal flag As Boolean)
    End Sub

    Public Sub att_scrivi_etich_mult_t2_2(ByVal risposte As Object, ByVal n As Integer)
    End Sub

    Public Sub att_scrivi_etich_mult_t2_3(ByVal risposte As Object, ByVal n As Integer, ByVal flag As Boolean)
    End Sub

    Public Sub att_scrivi_etich_mult_spazio_t2_3(ByVal risposte As Object, ByVal n As Integer, ByVal flag As Boolean)
    End Sub

    Public Sub att_scrivi_tab_t_3(Optional ByVal risposte As Object = 0, Optional ByVal righe As Object = 0, Optional ByVal caselle As Object = 0, Optional ByVal flag As Object = 0)
    End Sub

    Public Sub att_scrivi_tab_ucase_t_3(Optional ByVal risposte As Object = 0, Optional ByVal righe As Object = 0, Optional ByVal caselle As Object = 0, Optional ByVal flag As Object = 0)
    End Sub

    Public Sub att_scrivi_tab_mezzo_t_6(Optional ByVal risposte As Object = 0, Optional ByVal righe As Object = 0, Optional ByVal caselle As Object = 0,
                                        Optional ByVal suffissi As Object = 0, Optional ByVal lunghezze As Object = 0, Optional ByVal flag As Object = 0)
    End Sub
End Module
