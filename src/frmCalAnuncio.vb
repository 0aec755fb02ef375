''' <summary>
''' The notice dialog shown at start and when the logo is clicked. Aceptar closes it.
''' </summary>
Public Class frmCalAnuncio

End Class
