''' <summary>
''' The program's one window: the instruction panel (cons) with its explanation beside it
''' (spieg), the Continua button, the remaining-exercises counter (conta_es), the grid cursor
''' (curs) and rit, which takes the pupil back to the menu.
''' </summary>
Public Class MainForm
    Inherits Form

    Friend WithEvents rit As New Button With {.Text = "Menu", .Visible = False}
    Friend WithEvents continua As New Button With {.Text = "Continua", .Visible = False}
    Friend conta_es As New Label With {.AutoSize = True}
    Friend curs As New Label With {.BackColor = Color.Red, .Visible = False}
    Friend messaggio As New Label With {.ForeColor = Color.Red}
    Friend tempo As New Label With {.AutoSize = True, .Font = New Font("arial", 14, FontStyle.Bold)}
    Friend cons As New pannello With {.Visible = False}
    Friend spieg As New Label With {.Visible = False, .BackColor = Color.LightYellow}

    Public Sub New()
        Text = "Esercizi di matematica - classe 3"
        KeyPreview = True
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        Bounds = Screen.PrimaryScreen.Bounds
        Controls.AddRange(New Control() {rit, continua, conta_es, curs, messaggio, tempo, cons, spieg})
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        partenza()
    End Sub

    ' Invio (Enter) and Continua run the check that the current step has armed; in a unit,
    ' Invio does so whatever control has the focus.
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData <> Keys.Enter OrElse Not rit.Visible Then Return MyBase.ProcessCmdKey(msg, keyData)
        attiva.invio()
        Return True
    End Function

    ' A key typed while a column operation is armed goes to its grid.
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        e.Handled = attiva.tasto(e.KeyChar)
    End Sub

    Private Sub continua_Click(ByVal sender As Object, ByVal e As EventArgs) Handles continua.Click
        attiva.invio()
    End Sub

    Private Sub rit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rit.Click
        n_intervento = -1
        comincia()
    End Sub
End Class

''' <summary>
''' The instruction panel's label: it draws its text a little lower and unclipped, so that
''' the accents of the capitals on its first line (UNITÀ, PIÙ) show whole under Mono.
''' </summary>
Friend Class pannello
    Inherits Label

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Using pennello As New SolidBrush(ForeColor), formato As New StringFormat(StringFormatFlags.NoClip)
            e.Graphics.DrawString(Text, Font, pennello, New RectangleF(0, Font.Height / 4, Width, Height), formato)
        End Using
    End Sub
End Class
