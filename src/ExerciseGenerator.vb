''' <summary>
''' Step memory and clean-up: memorizza tells a unit whether a step is entered for the first
''' time, scarica_es and scarica_tutto clear what an exercise drew, calc_posx and calc_posy give
''' the positions of a block of items.
''' </summary>
Module ExerciseGenerator
    ' The step (unit, exercise, page) that last answered "inizio", and p_inizio's request to
    ' answer "inizio" once more.
    Private passo_iniziato As String
    Friend forza_inizio As Boolean
    ' The next free index of each control array within the current exercise.
    Friend usati As New Dictionary(Of Object, Integer)
    ' Controls created on the fly (text boxes of the word problems, timed-table prompts).
    Friend extra As New List(Of Control)

    ''' <summary>
    ''' Argument 12 answers "inizio" on the first entry of a step (sotto_es 1, or after
    ''' p_inizio) and "ok" otherwise. Argument 14 marks the start of an exercise.
    ''' </summary>
    Public Function memorizza(Optional ByVal a1 As Object = Nothing, Optional ByVal a2 As Object = Nothing, Optional ByVal a3 As Object = Nothing,
                              Optional ByVal a4 As Object = Nothing, Optional ByVal a5 As Object = Nothing, Optional ByVal a6 As Object = Nothing,
                              Optional ByVal a7 As Object = Nothing, Optional ByVal a8 As Object = Nothing, Optional ByVal a9 As Object = Nothing,
                              Optional ByVal a10 As Object = Nothing, Optional ByVal a11 As Object = Nothing, Optional ByVal passo As Object = Nothing,
                              Optional ByVal a13 As Object = Nothing, Optional ByVal esercizio As Object = Nothing, Optional ByVal a15 As Object = Nothing,
                              Optional ByVal a16 As Object = Nothing, Optional ByVal a17 As Object = Nothing, Optional ByVal a18 As Object = Nothing,
                              Optional ByVal a19 As Object = Nothing) As String
        Dim questo = n_intervento & "." & esercx & "." & ne
        If esercizio = True Then
            attiva.errori_esercizio = 0
            Return "inizio"
        End If
        If forza_inizio OrElse (sotto_es = 1 AndAlso passo_iniziato <> questo) Then
            forza_inizio = False
            passo_iniziato = questo
            Return "inizio"
        End If
        Return "ok"
    End Function

    ''' <summary>The index of the next free element of a control array within this exercise.</summary>
    Friend Function libero(ByVal v As Control()) As Integer
        Return If(usati.ContainsKey(v), usati(v), 1)
    End Function

    ''' <summary>The next free element of a control array within this exercise.</summary>
    Friend Function prossimo(Of T As Control)(ByVal v As T()) As T
        Dim i = libero(v)
        usati(v) = i + 1
        Return v(i)
    End Function

    ''' <summary>
    ''' Hides and releases the exercise's controls and puts back what the builders set, so
    ''' each array is numbered from 1 again and the next exercise finds them as at the start.
    ''' </summary>
    Public Sub scarica_es()
        For Each v As Control() In New Object() {ct, lt, l1_t, l2_t, l3_t, tt, t1_t, t2_t, t3_t, t4_t, t5_t, t6_t, t7_t, t8_t,
                                                 pt, p1_t, p2_t, p3_t, pat, op_t, lin_t, elliss_t, st, s1_t, sch_ar}
            For i = 1 To v.Length - 1
                Dim c = v(i)
                c.Visible = False
                c.Enabled = True
                c.ResetText()
                c.ResetBackColor()
                c.ResetForeColor()
                c.ResetFont()
                If TypeOf c Is PictureBox Then CType(c, PictureBox).Image = Nothing : CType(c, PictureBox).BorderStyle = BorderStyle.None
                If TypeOf c Is TextBox Then CType(c, TextBox).ReadOnly = False
                If TypeOf c Is Label Then CType(c, Label).TextAlign = ContentAlignment.TopLeft : CType(c, Label).BorderStyle = BorderStyle.None
            Next
        Next
        ' Under Mono, disposing the control that has the focus takes the keys with it, and
        ' Invio would reach no check: Continua takes the focus first.
        If extra.Contains(MainForm.ActiveControl) Then MainForm.continua.Focus()
        For Each c In extra
            MainForm.Controls.Remove(c)
            c.Dispose()
        Next
        extra.Clear()
        usati.Clear()
        MainForm.curs.Visible = False
        MainForm.messaggio.Text = ""
        attiva.orologio.Stop()
        attiva.rubinetto.Stop()
        attiva.op_attiva = False
        attiva.trascinati.Clear()
        cliccabili.Clear()
        MainForm.tempo.Text = ""
    End Sub

    ''' <summary>scarica_es, and the instruction panel and the step memory too.</summary>
    Public Sub scarica_tutto()
        scarica_es()
        MainForm.cons.Visible = False
        MainForm.spieg.Visible = False
        passo_iniziato = Nothing
        forza_inizio = False
        attiva.controllo = Nothing
    End Sub

    ''' <summary>
    ''' The x of each item of a block of rows x columns, row by row: start, then step for each
    ''' further column.
    ''' </summary>
    Public Function calc_posx(ByVal inizio As Integer, ByVal passo As Integer, ByVal righe As Integer, ByVal colonne As Integer) As Object
        Dim v(righe * colonne - 1) As Integer
        For i = 0 To v.Length - 1
            v(i) = inizio + (i Mod colonne) * passo
        Next
        Return v
    End Function

    ''' <summary>The y of each item of a block of rows x columns, row by row: start, then step for each further row.</summary>
    Public Function calc_posy(ByVal inizio As Integer, ByVal passo As Integer, ByVal righe As Integer, ByVal colonne As Integer) As Object
        Dim v(righe * colonne - 1) As Integer
        For i = 0 To v.Length - 1
            v(i) = inizio + (i \ colonne) * passo
        Next
        Return v
    End Function
End Module
