''' <summary>The squared grid of the column operations.</summary>
Module prep_operaz
    ' The grid's cells by row * 100 + column, its origin and its cell size.
    Friend celle As New Dictionary(Of Integer, Label)
    Private x0, y0, lato_x, lato_y As Integer

    ''' <summary>
    ''' The grid of colonne x righe squares (from op_t(1) again) at x, y, each lato_x by
    ''' lato_y; the given symbols in their columns and rows; n_linee result lines (from
    ''' lin_t(1) again), line k over row riga_ris(k) from column da_col(k) to a_col(k);
    ''' dimensione is the font size.
    ''' </summary>
    Public Sub p_operaz(ByVal x As Integer, ByVal y As Integer, ByVal larghezza As Integer, ByVal altezza As Integer, ByVal colonne As Integer, ByVal righe As Integer,
                        ByVal simboli As Object, ByVal col As Object, ByVal rig As Object, ByVal da_col As Object, ByVal riga_ris As Object, ByVal a_col As Object,
                        ByVal dimensione As Integer, ByVal n_linee As Integer)
        x0 = x : y0 = y : lato_x = larghezza : lato_y = altezza
        celle.Clear()
        usati.Remove(op_t)
        usati.Remove(lin_t)
        For r = 1 To righe
            For c = 1 To colonne
                Dim cella As Label
                If libero(op_t) < op_t.Length Then
                    cella = prossimo(op_t)
                Else
                    cella = New Label
                    extra.Add(cella)
                    MainForm.Controls.Add(cella)
                End If
                mostra(cella, x + (c - 1) * larghezza, y + (r - 1) * altezza, larghezza + 1, altezza + 1, "")
                cella.BorderStyle = BorderStyle.FixedSingle
                cella.BackColor = Color.White
                cella.TextAlign = ContentAlignment.MiddleCenter
                cella.Font = New Font("arial", dimensione * rst * 0.75F, FontStyle.Bold)
                celle(r * 100 + c) = cella
            Next
        Next
        For k = 0 To simboli.Length - 1
            celle(rig(k) * 100 + col(k)).Text = simboli(k)
        Next
        For k = 0 To n_linee - 1
            Dim linea = prossimo(lin_t)
            mostra(linea, x + (da_col(k) - 1) * larghezza, y + (riga_ris(k) - 1) * altezza - 1, (a_col(k) - da_col(k) + 1) * larghezza, 3, "")
            linea.BackColor = Color.Black
        Next
    End Sub

    ''' <summary>Puts the cursor under the cell at column c and row r.</summary>
    Friend Sub metti_cursore(ByVal c As Integer, ByVal r As Integer)
        mostra(MainForm.curs, x0 + (c - 1) * lato_x, y0 + r * lato_y - 4, lato_x, 4, "")
    End Sub
End Module
