''' <summary>
''' The checks of typed answers: in white cards, in the expression box and in tables. A later
''' sub-step's call with 0 or Nothing arms again what the step's first call armed; a wrong box
''' is put back as it was before the pupil typed.
''' </summary>
Module attiva_scrivi
    ''' <summary>
    ''' One box to check: its text before typing and the texts it is accepted with; in a row or a
    ''' sentence, the answers alone, with the row's text before and after the answer's place.
    ''' </summary>
    Friend Class attesa
        Public casella As TextBox
        Public base As String
        Public accettate As String()
        Public davanti, dietro As String
    End Class

    ' What the step's first call armed, for the later calls that pass 0 or Nothing.
    Private ultime As List(Of attesa)
    Private ultima_forma As Func(Of String, String)
    Private ultimo_cursore As Boolean

    ' Arms the check of the boxes; forma puts a text in the form it is compared in; cursore
    ' gives the first box the cursor.
    Private Sub arma_caselle(ByVal lista As List(Of attesa), ByVal forma As Func(Of String, String), Optional ByVal cursore As Boolean = True)
        ultime = lista
        ultima_forma = forma
        ultimo_cursore = cursore
        attiva.arma(Function()
                        Dim giuste = True
                        For Each at In lista
                            Dim scritto = If(at.davanti Is Nothing, at.casella.Text, risposta_in(at))
                            If scritto Is Nothing OrElse Not at.accettate.Any(Function(s) forma(s) = forma(scritto)) Then
                                at.casella.Text = at.base
                                giuste = False
                            End If
                        Next
                        Return giuste
                    End Function)
        If Not cursore Then Return
        Dim prima = lista(0).casella
        prima.Focus()
        prima.SelectionStart = prima.TextLength
    End Sub

    Private Function attesa_di(ByVal casella As TextBox, ByVal accettate As Object) As attesa
        If TypeOf accettate Is String Then accettate = {accettate}
        Dim forme = CType(accettate, IEnumerable).Cast(Of Object).Select(Function(x) CStr(x)).ToArray()
        Return New attesa With {.casella = casella, .base = casella.Text, .accettate = forme}
    End Function

    ' Text as typed, less the spaces at its ends.
    Private Function uguale(ByVal s As String) As String
        Return Trim(s)
    End Function

    ' A row or sentence whose answer is typed at its end or, with finale and punti, in place of
    ' the dots before its ending; the ending stands by its length for the row's own last
    ' characters.
    Private Function riga(ByVal casella As TextBox, ByVal risposta As Object, Optional ByVal finale As String = "", Optional ByVal punti As Integer = 0) As attesa
        Dim at = attesa_di(casella, risposta)
        at.davanti = Left(at.base, Len(at.base) - Len(finale) - punti)
        at.dietro = Right(at.base, Len(finale))
        Return at
    End Function

    ' The answer typed in a row: what stands between the row's own text before and after it,
    ' the spaces around it and the dots left in its place not counting; Nothing where the
    ' rest of the row was changed.
    Private Function risposta_in(ByVal at As attesa) As String
        Dim davanti = RTrim(at.davanti), dietro = at.dietro.Trim(" "c, "."c)
        Dim testo = at.casella.Text.TrimEnd(" "c, "."c)
        If Len(testo) < Len(davanti) + Len(dietro) OrElse Not testo.StartsWith(davanti) OrElse Not testo.EndsWith(dietro) Then Return Nothing
        Return Mid(testo, Len(davanti) + 1, Len(testo) - Len(davanti) - Len(dietro)).Trim(" "c, "."c)
    End Function

    ''' <summary>The answer is typed after the text already in tt(n), the expression box.</summary>
    Public Sub att_scrivi_etich_t_3b(ByVal risposta As Object, ByVal n As Integer, ByVal flag As Boolean)
        Dim c = tt(n)
        arma_caselle(New List(Of attesa) From {riga(c, risposta)}, AddressOf uguale, flag)
    End Sub

    ''' <summary>One of the accepted forms is typed into the white card t2_t(n).</summary>
    Public Sub att_scrivi_etich_mult_t2_2(ByVal risposte As Object, ByVal n As Integer)
        att_scrivi_etich_mult_t2_3(risposte, n, True)
    End Sub

    ''' <summary>As att_scrivi_etich_mult_t2_2; Nothing or 0 arms again the forms of the step's first call.</summary>
    Public Sub att_scrivi_etich_mult_t2_3(ByVal risposte As Object, ByVal n As Integer, ByVal flag As Boolean)
        If TypeOf risposte Is Array Then
            arma_caselle(New List(Of attesa) From {attesa_di(t2_t(n), risposte)}, AddressOf uguale, flag)
        Else
            arma_caselle(ultime, ultima_forma, ultimo_cursore)
        End If
    End Sub

    ''' <summary>As att_scrivi_etich_mult_t2_3, with the spaces the pupil types left out of the comparison.</summary>
    Public Sub att_scrivi_etich_mult_spazio_t2_3(ByVal risposte As Object, ByVal n As Integer, ByVal flag As Boolean)
        arma_caselle(New List(Of attesa) From {attesa_di(t2_t(n), risposte)}, Function(s) Replace(s, " ", ""), flag)
    End Sub

    ' The common body of the tables: the answer of row righe(k) is typed at the end of the row,
    ' or, with finali, in place of the dots before the row's ending.
    Private Sub tabella(ByVal risposte As Object, ByVal righe As Object, ByVal caselle As Object, ByVal finali As Object, ByVal punti As Object,
                        ByVal forma As Func(Of String, String), ByVal flag As Object)
        If TypeOf risposte Is Array Then
            Dim lista As New List(Of attesa)
            For k = 0 To risposte.Length - 1
                Dim c As TextBox = caselle(righe(k))
                If finali Is Nothing Then
                    lista.Add(riga(c, risposte(k)))
                Else
                    lista.Add(riga(c, risposte(k), finali(k), punti(k)))
                End If
            Next
            arma_caselle(lista, forma, flag)
        Else
            arma_caselle(ultime, ultima_forma, ultimo_cursore)
        End If
    End Sub

    ''' <summary>Each answer is typed at the end of its row: answers, rows, boxes.</summary>
    Public Sub att_scrivi_tab_t_3(Optional ByVal risposte As Object = 0, Optional ByVal righe As Object = 0, Optional ByVal caselle As Object = 0, Optional ByVal flag As Object = 0)
        tabella(risposte, righe, caselle, Nothing, Nothing, AddressOf uguale, flag)
    End Sub

    ''' <summary>As att_scrivi_tab_t_3, compared in capitals.</summary>
    Public Sub att_scrivi_tab_ucase_t_3(Optional ByVal risposte As Object = 0, Optional ByVal righe As Object = 0, Optional ByVal caselle As Object = 0, Optional ByVal flag As Object = 0)
        tabella(risposte, righe, caselle, Nothing, Nothing, Function(s) UCase(Trim(s)), flag)
    End Sub

    ''' <summary>
    ''' Each answer is typed in place of the ".." before its row's ending: answers, rows, boxes,
    ''' endings, the number of dots.
    ''' </summary>
    Public Sub att_scrivi_tab_mezzo_t_6(Optional ByVal risposte As Object = 0, Optional ByVal righe As Object = 0, Optional ByVal caselle As Object = 0,
                                        Optional ByVal finali As Object = 0, Optional ByVal punti As Object = 0, Optional ByVal flag As Object = 0)
        tabella(risposte, righe, caselle, finali, punti, AddressOf uguale, flag)
    End Sub

    ''' <summary>The answer is typed in place of the dots before the ending of a sentence.</summary>
    Friend Sub scrivi_al_posto_dei_punti(ByVal risposta As String, ByVal casella As TextBox, ByVal finale As String, ByVal punti As Integer, ByVal cursore As Boolean)
        arma_caselle(New List(Of attesa) From {riga(casella, risposta, finale, punti)}, AddressOf uguale, cursore)
        casella.SelectionStart = Len(casella.Text) - Len(finale) - punti
        casella.SelectionLength = punti
    End Sub
End Module
