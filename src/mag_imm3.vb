''' <summary>A hidden form that stores two pictures; the art is missing, so both are blank.</summary>
Public Class mag_imm3
    Inherits Form

    Friend PictureBox58 As New PictureBox With {.Image = immagine_vuota(250, 450)}
    Friend PictureBox59 As New PictureBox With {.Image = immagine_vuota(250, 450)}
End Class
