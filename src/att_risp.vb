''' <summary>The checks of choices and of clicked labels.</summary>
Module att_risp
    Public Sub att_risposte_c(ByVal giuste As Object, ByVal flag As Object)
    End Sub

    Public Sub att_risposte_l1(Optional ByVal giuste As Object = 0, Optional ByVal flag As Object = 0)
    End Sub
End Module
