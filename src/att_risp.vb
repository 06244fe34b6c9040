''' <summary>The checks of choices and of clicked labels.</summary>
Module att_risp
    ' The labels that a click highlights, and the answers of the step's first call.
    Friend cliccabili As New List(Of Label)
    Private giuste_c, giuste_l1 As Object

    ' The 1-based positions of the items that are marked.
    Private Function segnati(Of T)(ByVal v As IEnumerable(Of T), ByVal segnato As Func(Of T, Boolean)) As Integer()
        Return v.Select(Function(c, i) If(segnato(c), i + 1, 0)).Where(Function(i) i > 0).ToArray()
    End Function

    ''' <summary>
    ''' Invio checks that exactly the choices at the given 1-based positions are ticked; 0 keeps
    ''' those of the step's first call. With flag the first choice takes the cursor.
    ''' </summary>
    Public Sub att_risposte_c(ByVal giuste As Object, ByVal flag As Object)
        If TypeOf giuste Is Array Then giuste_c = giuste
        If flag = True Then scelte(0).Focus()
        Dim attese As Integer() = CType(giuste_c, IEnumerable).Cast(Of Integer).OrderBy(Function(i) i).ToArray()
        attiva.arma(Function() segnati(scelte, Function(c) c.Checked).SequenceEqual(attese))
    End Sub

    ''' <summary>
    ''' A click on one of the exercise's l1_t labels highlights it (a second click clears it);
    ''' Invio checks that exactly the labels with the given numbers are highlighted, and a
    ''' wrong answer clears the highlights. {0} or 0 keeps the numbers of the step's first call.
    ''' </summary>
    Public Sub att_risposte_l1(Optional ByVal giuste As Object = 0, Optional ByVal flag As Object = 0)
        If TypeOf giuste Is Array AndAlso giuste(0) <> 0 Then giuste_l1 = giuste
        Dim attese As Integer() = CType(giuste_l1, IEnumerable).Cast(Of Integer).OrderBy(Function(i) i).ToArray()
        cliccabili.Clear()
        cliccabili.AddRange(l1_t.Skip(1).Take(libero(l1_t) - 1))
        For Each c In cliccabili
            RemoveHandler c.Click, AddressOf clic
            AddHandler c.Click, AddressOf clic
        Next
        attiva.arma(Function()
                        Dim esatte = segnati(l1_t.Skip(1), Function(c) c.BackColor = Color.Yellow).SequenceEqual(attese)
                        If Not esatte Then cliccabili.ForEach(Sub(c) c.BackColor = Color.Transparent)
                        Return esatte
                    End Function)
    End Sub

    Private Sub clic(ByVal sender As Object, ByVal e As EventArgs)
        Dim c As Label = sender
        If Not cliccabili.Contains(c) Then Return
        c.BackColor = If(c.BackColor = Color.Yellow, Color.Transparent, Color.Yellow)
    End Sub
End Module
