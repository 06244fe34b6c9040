''' <summary>The read-only text box of the word problems, whose texts ship in problemi.txt.</summary>
Module prep_rtbox
    ''' <summary>The text between the line inizio and the line fine of problemi.txt.</summary>
    Friend Function testo_tra(ByVal inizio As String, ByVal fine As String) As String
        Dim righe = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "problemi.txt"))
        Dim da = Array.IndexOf(righe, inizio) + 1
        Return Join(righe.Skip(da).Take(Array.IndexOf(righe, fine, da) - da).ToArray(), vbCrLf)
    End Function

    ''' <summary>A read-only rich text box: height, width, x, y, background colour, start and end markers of its text.</summary>
    Public Sub p_rtb(ByVal altezza As Integer, ByVal larghezza As Integer, ByVal x As Integer, ByVal y As Integer, ByVal colore As Color, ByVal inizio As String, ByVal fine As String)
        Dim rtb As New RichTextBox With {.ReadOnly = True, .BackColor = colore, .Font = New Font("arial", 12 * rst, FontStyle.Bold)}
        extra.Add(rtb)
        MainForm.Controls.Add(rtb)
        mostra(rtb, x, y, larghezza, altezza, testo_tra(inizio, fine))
    End Sub

    ''' <summary>As p_rtb.</summary>
    Public Sub p_rtb2(ByVal altezza As Integer, ByVal larghezza As Integer, ByVal x As Integer, ByVal y As Integer, ByVal colore As Color, ByVal inizio As String, ByVal fine As String)
        p_rtb(altezza, larghezza, x, y, colore, inizio, fine)
    End Sub
End Module
