Module prep_ass
    Public Sub p_ass_vert_l2_12(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object, ByVal a7 As Object, ByVal a8 As Object, ByVal a9 As Object, ByVal a10 As Object, ByVal a11 As Object, ByVal a12 As Object)
    End Sub

    Public Sub p_ass_vert_im_11(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object, ByVal a7 As Object, ByVal a8 As Object, ByVal a9 As Object, ByVal a10 As Object, ByVal a11 As Object, ByVal a12 As Object)
    End Sub
End Module
