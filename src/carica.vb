' The loaders that partenza calls: each module holds one control array, index 1 first, and
' creates its controls hidden on MainForm.
Module carica_ct
    ''' <summary>
    ''' Shared state: ct stays Nothing until carica_80button runs, so code that reads ct must run
    ''' after this loader.
    ''' </summary>
    Public ct() As Button
    Public Sub carica_80button()
        ' The type argument picks the control class and the number sets how many are made. A
        ' second call assigns a fresh array, so references to the earlier set no longer follow ct.
        ct = crea_controlli(Of Button)(80)
    End Sub
End Module
Module carica_lt
    Public lt() As Label
    Public Sub carica_70label()
        ' The loader pattern is the same as carica_80button, here with 70 labels.
        lt = crea_controlli(Of Label)(70)
    End Sub
End Module
Module carica_l1_t
    Public l1_t() As Label
    Public Sub carica_label1()
        l1_t = crea_controlli(Of Label)(20)
    End Sub
End Module
Module carica_l2_t
    Public l2_t() As Label
    Public Sub carica_30label2()
        l2_t = crea_controlli(Of Label)(30)
    End Sub
End Module
Module carica_l3_t
    Public l3_t() As Label
    Public Sub carica_label3()
        l3_t = crea_controlli(Of Label)(20)
    End Sub
End Module
Module carica_tt
    Public tt() As TextBox
    Public Sub carica_30textbox()
        tt = crea_controlli(Of TextBox)(30)
    End Sub
End Module
Module carica_t1_t
    Public t1_t() As TextBox
    Public Sub carica_10textbox1()
        t1_t = crea_controlli(Of TextBox)(10)
    End Sub
End Module
Module carica_t2_t
    Public t2_t() As TextBox
    Public Sub carica_textbox2()
        t2_t = crea_controlli(Of TextBox)(20)
    End Sub
End Module
Module carica_t3_t
    Public t3_t() As TextBox
    Public Sub carica_textbox3()
        t3_t = crea_controlli(Of TextBox)(20)
    End Sub
End Module
Module carica_t4_t
    Public t4_t() As TextBox
    Public Sub carica_textbox4()
        t4_t = crea_controlli(Of TextBox)(20)
    End Sub
End Module
Module carica_t5_t
    Public t5_t() As TextBox
    Public Sub carica_textbox5()
        t5_t = crea_controlli(Of TextBox)(20)
    End Sub
End Module
Module carica_t6_t
    Public t6_t() As TextBox
    Public Sub carica_textbox6()
        t6_t = crea_controlli(Of TextBox)(20)
    End Sub
End Module
Module carica_t7_t
    Public t7_t() As TextBox
    Public Sub carica_textbox7()
        t7_t = crea_controlli(Of TextBox)(20)
    End Sub
End Module
Module carica_t8_t
    Public t8_t() As TextBox
    Public Sub carica_textbox8()
        t8_t = crea_controlli(Of TextBox)(20)
    End Sub
End Module
Module carica_pt
    Public pt() As PictureBox
    Public Sub carica_50picturebox()
        pt = crea_controlli(Of PictureBox)(50)
    End Sub
End Module
Module carica_p1_t
    Public p1_t() As PictureBox
    Public Sub carica_10picturebox1()
        p1_t = crea_controlli(Of PictureBox)(10)
    End Sub
End Module
Module carica_p2_t
    Public p2_t() As PictureBox
    Public Sub carica_10picturebox2()
        p2_t = crea_controlli(Of PictureBox)(10)
    End Sub
End Module
Module carica_p3_t
    Public p3_t() As PictureBox
    Public Sub carica_picturebox3()
        p3_t = crea_controlli(Of PictureBox)(20)
    End Sub
End Module
Module carica_pat
    ''' <summary>
    ''' The panels get the same treatment as the other arrays. Only their type and count of 10
    ''' differ.
    ''' </summary>
    Public pat() As Panel
    Public Sub carica_10panel()
        pat = crea_controlli(Of Panel)(10)
    End Sub
End Module
Module carica_op_t
    Public op_t() As Label
    Public Sub carica_40_label_op()
        op_t = crea_controlli(Of Label)(40)
    End Sub
End Module
Module carica_lin_t
    Public lin_t() As Label
    Public Sub carica_10lin()
        lin_t = crea_controlli(Of Label)(10)
    End Sub
End Module
Module carica_elliss_t
    Public elliss_t() As Label
    Public Sub carica_10elliss()
        elliss_t = crea_controlli(Of Label)(10)
    End Sub
End Module
Module carica_st
    Public st() As Label
    Public Sub carica_20s()
        st = crea_controlli(Of Label)(20)
    End Sub
End Module
Module carica_s1_t
    Public s1_t() As Label
    Public Sub carica_20s1()
        s1_t = crea_controlli(Of Label)(20)
    End Sub
End Module
Module carica_sch_ar_picturebox
    Public sch_ar() As PictureBox
    Public Sub carica_sch_ar()
        ' Twenty picture boxes are made here, kept apart from pt and the numbered p arrays.
        sch_ar = crea_controlli(Of PictureBox)(20)
    End Sub
End Module
Module carica_mag_imm_picturebox
    ' The store of numbered pictures: mag_imm(n) holds picture n. The art is missing, so each
    ' holds a blank placeholder image.
    Public mag_imm(300) As PictureBox
    ''' <summary>
    ''' Declared with upper bound 300, the array has 301 slots, 0 to 300. The loop fills 1 to 300,
    ''' so mag_imm(0) stays Nothing and picture numbers index it directly.
    ''' </summary>
    Public Sub carica_mag_imm()
        For n = 1 To 300
            ' Each placeholder is 200 by 150 pixels. The box is never added to a form; the
            ' builders in prep_imm and prep_ass read only its Image, and p_im2 sizes from that
            ' Image's width and height times a scale.
            mag_imm(n) = New PictureBox With {.Image = immagine_vuota(200, 150)}
        Next
    End Sub

    ''' <summary>A blank placeholder picture: white, with a grey frame.</summary>
    Friend Function immagine_vuota(ByVal larghezza As Integer, ByVal altezza As Integer) As Bitmap
        ' The returned bitmap belongs to the caller. The Graphics is disposed when the Using block
        ' ends, before the return, so all drawing is finished first.
        Dim b As New Bitmap(larghezza, altezza)
        Using g = Graphics.FromImage(b)
            g.Clear(Color.White)
            ' DrawRectangle covers width+1 by height+1 pixels, so passing larghezza - 1 and
            ' altezza - 1 keeps the frame inside the bitmap. For 200 by 150 it runs from 0,0 to
            ' 199,149.
            g.DrawRectangle(Pens.Gray, 0, 0, larghezza - 1, altezza - 1)
        End Using
        Return b
    End Function
End Module
