''' <summary>The instruction panel at the top of the screen, with its explanation beside it.</summary>
Module prep_cons
    Private ReadOnly colori As Color() = {Color.LightYellow, Color.LightCyan, Color.PaleGreen, Color.Khaki, Color.LightPink,
                                          Color.Wheat, Color.LightSkyBlue, Color.Lavender, Color.Honeydew, Color.Beige}

    ''' <summary>
    ''' m_f: the instruction; y: the panel's height; x_1, x_2: the font sizes of the instruction
    ''' and of the explanation; col: the panel's colour; se_al: whether it shows; testo: the
    ''' explanation beside ("" for none); tipo 3 writes the instruction in capitals.
    ''' </summary>
    Public Sub p_cons8(ByVal m_f As String, ByVal y As Integer, ByVal x_1 As Integer, ByVal x_2 As Integer, ByVal col As Integer,
                       ByVal se_al As Boolean, ByVal testo As String, ByVal tipo As Integer)
        MainForm.cons.Font = New Font("arial", x_1 * rst * 0.75F, FontStyle.Bold)
        MainForm.cons.BackColor = colori(col Mod colori.Length)
        MainForm.cons.SetBounds(0, 0, 800 * rs, y * rsh)
        MainForm.spieg.Font = New Font("arial", x_2 * rst * 0.75F)
        MainForm.spieg.SetBounds(570 * rs, (y + 5) * rsh, 225 * rs, (480 - y) * rsh)
        scrivi(m_f, testo, tipo, se_al)
    End Sub

    ' The instruction (in capitals with tipo 3) and the explanation, in the panel as it stands.
    Private Sub scrivi(ByVal m_f As String, ByVal testo As String, ByVal tipo As Integer, ByVal se_al As Boolean)
        MainForm.cons.Text = If(tipo = 3, UCase(m_f), m_f)
        MainForm.cons.Visible = se_al
        MainForm.spieg.Text = testo
        MainForm.spieg.Visible = se_al AndAlso testo <> ""
        MainForm.messaggio.Text = ""
    End Sub

    ''' <summary>A new instruction and explanation in the panel as it stands.</summary>
    Public Sub p_cons3(ByVal m_f As String, ByVal testo As String, ByVal tipo As Integer)
        scrivi(m_f, testo, tipo, True)
    End Sub

    ''' <summary>A new instruction in the panel; the explanation stays.</summary>
    Public Sub p_cons1(ByVal m_f As String)
        MainForm.cons.Text = m_f
        MainForm.cons.Visible = True
        MainForm.messaggio.Text = ""
    End Sub
End Module
