''' <summary>
''' The settings dialog. frmCalContable reads NumDec (decimals, 0 to 4) and chkTotales (the
''' running-total column) once it closes.
''' </summary>
Public Class frmCalConfig

End Class
