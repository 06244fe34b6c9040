Module prep_cb
    Public Sub p_c_6(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object)
    End Sub
End Module
