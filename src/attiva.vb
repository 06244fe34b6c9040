''' <summary>
''' The step engine: each att_* routine arms the check that Invio and Continua run; a right
''' answer goes to the next step, a wrong one counts the mistake and asks the same step again.
''' </summary>
Module attiva
    ' The check armed for the current step.
    Friend controllo As Action
    Friend errori, errori_esercizio As Integer

    ''' <summary>Invio or Continua: runs the armed check.</summary>
    Public Sub invio()
        If controllo IsNot Nothing Then controllo()
    End Sub

    ''' <summary>Arms a check: when verifica holds the step is right, otherwise wrong.</summary>
    Friend Sub arma(ByVal verifica As Func(Of Boolean))
        controllo = Sub()
                        If verifica() Then giusto() Else sbagliato()
                    End Sub
    End Sub

    ''' <summary>The next step; after the last step of the exercise, its closing panel.</summary>
    Friend Sub giusto()
        controllo = Nothing
        op_attiva = False
        ne += 1
        sotto_es = 1
        If ne > eserc(esercx) Then
            p_cons1("Bravo! L'esercizio è finito: premi 'Continua' per andare avanti.")
            controllo = AddressOf prossimo_esercizio
        Else
            entrata.ritorno()
        End If
    End Sub

    ''' <summary>A wrong answer: the mistake is counted and the same step is armed again.</summary>
    Friend Sub sbagliato()
        errore()
        sotto_es += 1
        entrata.ritorno()
    End Sub

    ''' <summary>The next exercise that has steps, or the menu after the last one.</summary>
    Private Sub prossimo_esercizio()
        controllo = Nothing
        errori_esercizio = 0
        Do
            esercx += 1
        Loop While esercx <= ult_eserc AndAlso eserc(esercx) = 0
        ne = 1
        sotto_es = 1
        If esercx > ult_eserc Then
            n_intervento = -1
            comincia()
        Else
            scarica_es()
            entrata.ritorno()
        End If
    End Sub

    ''' <summary>Nothing is expected: Invio goes on.</summary>
    Public Sub att_niente()
        arma(Function() True)
    End Sub

    ''' <summary>Tells the pupil of the mistake and counts it.</summary>
    Public Sub errore()
        errori += 1
        errori_esercizio += 1
        MainForm.messaggio.Text = "Sbagliato, riprova! Errori in questo esercizio: " & errori_esercizio
    End Sub

    ''' <summary>Ends the step as a right answer does.</summary>
    Public Sub fine()
        giusto()
    End Sub

    ''' <summary>Enters the step again at sub-step n; with flag, memorizza answers "inizio".</summary>
    Public Sub p_inizio(ByVal n As Integer, ByVal flag As Boolean)
        sotto_es = n
        forza_inizio = flag
        entrata.ritorno()
    End Sub

    ' The timed table: its answers, its seconds and when its time runs out.
    Private risposte_vel As Object
    Private secondi_vel As Integer
    Friend scadenza As Date
    Friend WithEvents orologio As New Timer With {.Interval = 1000}

    ''' <summary>
    ''' The timed table: the time runs from now, and Invio checks the boxes of p_calc_vel against
    ''' the answers by index. A wrong box turns red and is emptied; when the time has run out
    ''' the drill is not passed and every box is emptied. A call with 0 or no arguments runs the
    ''' drill again with the first call's seconds and answers.
    ''' </summary>
    Public Sub att_calc_vel(Optional ByVal secondi As Object = 0, Optional ByVal risposte As Object = 0)
        If TypeOf risposte Is Array Then
            risposte_vel = risposte
            secondi_vel = secondi
        End If
        scadenza = Now.AddSeconds(secondi_vel)
        orologio.Start()
        caselle_vel(0).Focus()
        arma(Function()
                 orologio.Stop()
                 Dim in_tempo = Now <= scadenza
                 Dim giuste = in_tempo
                 For i = 0 To risposte_vel.Length - 1
                     Dim c = caselle_vel(i)
                     If Trim(c.Text) = risposte_vel(i) Then
                         c.ResetBackColor()
                     Else
                         c.BackColor = Color.Red
                         c.Text = ""
                         giuste = False
                     End If
                     If Not in_tempo Then c.Text = ""
                 Next
                 Return giuste
             End Function)
    End Sub

    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles orologio.Tick
        Dim resto = Math.Ceiling((scadenza - Now).TotalSeconds)
        If resto > 0 Then
            MainForm.tempo.Text = "Tempo: " & resto & " secondi"
        Else
            MainForm.tempo.Text = "Tempo scaduto!"
            orologio.Stop()
        End If
    End Sub

    ' The column operation: the characters the pupil types with their columns and rows, where
    ' the result starts, the step texts with the count of right entries after which each one
    ' replaces the panel text, and how many are typed so far.
    Private op_car, op_col, op_rig, op_ris, op_testi, op_dopo As Object
    Private op_fatti As Integer
    Friend op_attiva As Boolean

    ''' <summary>
    ''' The pupil types car(k) in the cell at colonne(k), righe(k), one after the other;
    ''' MainForm.curs marks the cell expected next. inizio_ris is the index where the result
    ''' starts (written in blue); testi(j) replaces the panel text after dopo(j) right entries
    ''' (never, where dopo(j) is 0).
    ''' The grid's size and result lines are p_operaz's. A call with zeros or no arguments goes
    ''' on with the same data.
    ''' </summary>
    Public Sub att_operaz(Optional ByVal car As Object = Nothing, Optional ByVal colonne As Object = Nothing, Optional ByVal righe As Object = Nothing,
                          Optional ByVal inizio_ris As Object = Nothing, Optional ByVal testi As Object = Nothing, Optional ByVal dopo As Object = Nothing,
                          Optional ByVal col1 As Object = Nothing, Optional ByVal col2 As Object = Nothing, Optional ByVal num As Object = Nothing)
        If TypeOf car Is Array Then
            op_car = car : op_col = colonne : op_rig = righe : op_ris = inizio_ris : op_testi = testi : op_dopo = dopo
            If sotto_es = 1 Then op_fatti = 0
        End If
        op_attiva = True
        metti_cursore(op_col(op_fatti), op_rig(op_fatti))
    End Sub

    ''' <summary>As att_operaz, on a grid whose cells the pupil fills from blank.</summary>
    Public Sub att_operaz_2(Optional ByVal car As Object = Nothing, Optional ByVal colonne As Object = Nothing, Optional ByVal righe As Object = Nothing,
                            Optional ByVal inizio_ris As Object = Nothing, Optional ByVal testi As Object = Nothing, Optional ByVal dopo As Object = Nothing,
                            Optional ByVal col1 As Object = Nothing, Optional ByVal col2 As Object = Nothing, Optional ByVal num As Object = Nothing)
        att_operaz(car, colonne, righe, inizio_ris, testi, dopo, col1, col2, num)
    End Sub

    ' The step texts due after n right entries; a text due after 0 never shows.
    Private Sub testi_dopo(ByVal n As Integer)
        For j = 0 To op_testi.Length - 1
            If el(op_dopo, j) = n AndAlso op_testi(j) IsNot Nothing Then MainForm.cons.Text = op_testi(j)
        Next
    End Sub

    ''' <summary>A key typed while a column operation is armed: right goes on, wrong is an error.</summary>
    Friend Function tasto(ByVal ch As Char) As Boolean
        If Not op_attiva Then Return False
        If UCase(ch) = UCase(op_car(op_fatti)) Then
            With celle(op_rig(op_fatti) * 100 + op_col(op_fatti))
                .Text = op_car(op_fatti)
                .ForeColor = If(op_fatti >= el(op_ris, 0), Color.Blue, Color.Black)
            End With
            op_fatti += 1
            testi_dopo(op_fatti)
            If op_fatti > UBound(op_car) Then
                op_attiva = False
                MainForm.curs.Visible = False
                giusto()
            Else
                metti_cursore(op_col(op_fatti), op_rig(op_fatti))
            End If
        Else
            sbagliato()
        End If
        Return True
    End Function

    ' The controls the pupil may drag now, and where the pointer took hold of one.
    Friend trascinati As New List(Of Control)
    Private presa As Point

    Private Sub trascinabili(ByVal controlli As IEnumerable(Of Control))
        trascinati.Clear()
        trascinati.AddRange(controlli)
        For Each c In trascinati
            RemoveHandler c.MouseDown, AddressOf prendi
            RemoveHandler c.MouseMove, AddressOf sposta
            RemoveHandler c.MouseUp, AddressOf lascia
            AddHandler c.MouseDown, AddressOf prendi
            AddHandler c.MouseMove, AddressOf sposta
            AddHandler c.MouseUp, AddressOf lascia
        Next
    End Sub

    Private Sub prendi(ByVal sender As Object, ByVal e As MouseEventArgs)
        presa = e.Location
        If trascinati.Contains(sender) Then CType(sender, Control).BringToFront()
    End Sub

    Private Sub sposta(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim c As Control = sender
        If e.Button <> MouseButtons.Left OrElse Not trascinati.Contains(c) Then Return
        c.Location = New Point(c.Left + e.X - presa.X, c.Top + e.Y - presa.Y)
    End Sub

    ' An item dropped beside a card of the matching settles right beside it.
    Private Sub lascia(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim c As Control = sender
        If Not trascinati.Contains(c) Then Return
        Dim carta = carte.FirstOrDefault(Function(k) accanto(c, k))
        If carta IsNot Nothing Then c.Location = New Point(carta.Right + 4, carta.Top)
    End Sub

    ''' <summary>Whether an item lies beside a card: in its row and near its right edge.</summary>
    Friend Function accanto(ByVal voce As Control, ByVal carta As Control) As Boolean
        Return Math.Abs(voce.Top - carta.Top) < carta.Height AndAlso Math.Abs(voce.Left - carta.Right) < 80 * rs
    End Function

    ''' <summary>
    ''' The flowchart's sentences l1_t(n) can be dragged; Invio takes the exercise to its check
    ''' at sub-step 4, where the unit itself judges the positions.
    ''' </summary>
    Public Sub att_spost_l1(ByVal etichette As Integer())
        trascinabili(etichette.Select(Function(n) CType(l1_t(n), Control)))
        controllo = Sub()
                        sotto_es = 4
                        entrata.ritorno()
                    End Sub
    End Sub

    ' The key of the matching: item i belongs beside card chiave(i); a wrong item goes back
    ' to where it started.
    Private Sub arma_associazione(ByVal chiave As Integer())
        trascinabili(voci)
        arma(Function()
                 Dim giuste = True
                 For i = 0 To voci.Count - 1
                     If Not accanto(voci(i), carte(chiave(i) - 1)) Then
                         voci(i).Location = partenze(voci(i))
                         giuste = False
                     End If
                 Next
                 Return giuste
             End Function)
    End Sub

    ''' <summary>The items of p_ass_vert_l2_12 go beside their cards: item i beside card chiave(i).</summary>
    Public Sub att_ass_l2(ByVal ParamArray chiave As Integer())
        arma_associazione(chiave)
    End Sub

    ''' <summary>The pictures of p_ass_vert_im_11 go beside their cards: picture i beside card chiave(i).</summary>
    Public Sub att_ass_im(ByVal chiave As Integer(), ByVal flag As Boolean)
        arma_associazione(chiave)
    End Sub

    ' The pouring: how much is in the big container, how much fills it, and the small
    ' containers a click pours, with the pieces they are drawn with.
    Private versato, pieno As Integer
    Private versabili As New Dictionary(Of Control, Integer)
    Friend WithEvents rubinetto As New Timer With {.Interval = 20}

    ' A click on small container n of numeri pours it into the big one; with a_goccia the
    ' click starts pouring by itself, one unit after the other, the white card showing the
    ' amount, until capienza fills it. Full ends the step; Invio before that is wrong and keeps
    ' what was poured: a container once poured does not pour again.
    Private Sub arma_travaso(ByVal numeri As Integer(), ByVal capienza As Integer, ByVal a_goccia As Boolean)
        If sotto_es = 1 Then versato = 0
        pieno = capienza
        versabili.Clear()
        For Each n In numeri
            If Not recipienti(n - 1)(1).Visible Then Continue For
            For Each pezzo In recipienti(n - 1)
                versabili(pezzo) = If(a_goccia, 0, 1)
                RemoveHandler pezzo.Click, AddressOf versa
                AddHandler pezzo.Click, AddressOf versa
            Next
        Next
        arma(Function() versato >= pieno)
    End Sub

    Private Sub versa(ByVal sender As Object, ByVal e As EventArgs)
        If Not versabili.ContainsKey(sender) Then Return
        If versabili(sender) = 0 Then
            rubinetto.Start()
            Return
        End If
        Dim pezzi = recipienti.First(Function(r) r.Contains(sender))
        For Each pezzo In pezzi
            versabili.Remove(pezzo)
        Next
        pezzi(1).Visible = False
        aggiungi(1)
    End Sub

    Private Sub rubinetto_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles rubinetto.Tick
        aggiungi(Math.Max(1, pieno \ 100))
        cartellino.Text = versato
    End Sub

    ' Pours n units; full ends the step.
    Private Sub aggiungi(ByVal n As Integer)
        versato = Math.Min(versato + n, pieno)
        livello(versato / pieno)
        If versato >= pieno Then
            rubinetto.Stop()
            giusto()
        End If
    End Sub

    ''' <summary>A click on each of the small containers pours it; the big one is full when all are poured.</summary>
    Public Sub att_travaso(ByVal recipienti As Integer(), ByVal flag As Boolean)
        arma_travaso(recipienti, recipienti.Length, False)
    End Sub

    ''' <summary>A click on the small container pours it unit by unit until pieno fills the big one.</summary>
    Public Sub att_travaso2(ByVal recipienti As Integer(), ByVal flag As Boolean, ByVal pieno As Integer)
        arma_travaso(recipienti, pieno, True)
    End Sub

    ''' <summary>As att_travaso, into the bottle.</summary>
    Public Sub att_travaso_bott(ByVal recipienti As Integer(), ByVal flag As Boolean)
        arma_travaso(recipienti, recipienti.Length, False)
    End Sub

    ''' <summary>As att_travaso2, into the bottle.</summary>
    Public Sub att_travaso_bott2(ByVal recipienti As Integer(), ByVal flag As Boolean, ByVal pieno As Integer)
        arma_travaso(recipienti, pieno, True)
    End Sub
End Module
