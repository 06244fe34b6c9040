''' <summary>
''' The program's globals: the unit and step counters, the objective texts, the screen scale
''' factors and the control arrays' factory.
''' </summary>
Module variabili
    Public n_intervento As Integer
    Public esercx, ne, sotto_es, sotto_sotto_es, numi, ult_eserc As Integer
    Public eserc(14) As Integer
    Public contenuto(100) As String
    Public rs, rsh, rst As Single
    Public pigreco As Double
    Public a As Integer

    ''' <summary>0 gives the screen width, 1 its height, as Windows Forms reports them.</summary>
    Public Function GetSystemMetrics(ByVal indice As Integer) As Integer
        If indice = 0 Then Return Screen.PrimaryScreen.Bounds.Width
        Return Screen.PrimaryScreen.Bounds.Height
    End Function

    ''' <summary>Creates n hidden controls on MainForm, at indices 1 to n.</summary>
    Public Function crea_controlli(Of T As {Control, New})(ByVal n As Integer) As T()
        Dim v(n) As T
        For i = 1 To n
            v(i) = New T With {.Visible = False}
            MainForm.Controls.Add(v(i))
        Next
        Return v
    End Function
End Module
