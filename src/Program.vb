''' <summary>
''' Turns on visual styles, then runs MainForm until the window closes.
''' </summary>
Module Program
    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(MainForm)
    End Sub
End Module
