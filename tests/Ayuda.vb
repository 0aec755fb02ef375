<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the calculator as a person would: the form made as the program makes it, keys through its
''' KeyPress handling, and modal dialogs answered from a timer that ticks inside their loop.
''' </summary>
Module Ayuda
    ''' <summary>The separator row that each total writes, as Cinta shows it.</summary>
    Public Const Raya As String = "= =============="

    Function Abrir() As frmCalContable
        Dim f As New frmCalContable
        Using Responder(Of frmCalAnuncio)(Sub(d) d.btnAceptar.PerformClick())
            f.Show()
        End Using
        Return f
    End Function

    ''' <summary>Until it is disposed, runs accion once on the next shown form of type T, or of the
    ''' type named tipo, other than the calculator.</summary>
    Function Responder(Of T As Form)(accion As Action(Of T), Optional tipo As String = Nothing) As Timer
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   For Each abierta As Form In Application.OpenForms
                                       If TypeOf abierta Is T AndAlso Not TypeOf abierta Is frmCalContable AndAlso abierta.Visible AndAlso
                                          (tipo Is Nothing OrElse abierta.GetType().Name = tipo) Then
                                           reloj.Stop()
                                           accion(CType(abierta, T))
                                           Exit Sub
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        Return reloj
    End Function

    ''' <summary>Runs accion, accepts the message box it shows and returns that box's text, or
    ''' Nothing when it showed none.</summary>
    Function Mensaje(accion As Action) As String
        Dim texto As String = Nothing
        Using Responder(Of Form)(Sub(caja)
                                     texto = CStr(caja.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(caja))
                                     caja.Close()
                                 End Sub, "MessageBoxForm")
            accion()
        End Using
        Return texto
    End Function

    ''' <summary>Presses boton, types ruta into the file dialog it opens, presses Save or Open, and
    ''' returns the text of any message that follows.</summary>
    Function ConArchivo(boton As Button, ruta As String) As String
        Using Responder(Of Form)(Sub(d)
                                     d.Controls.OfType(Of ComboBox)()(1).Text = ruta
                                     d.Controls.OfType(Of Button)()(1).PerformClick()
                                 End Sub, "DialogForm")
            Return Mensaje(AddressOf boton.PerformClick)
        End Using
    End Function

    Function NuevaRuta() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".cal")
    End Function

    Sub Teclear(f As frmCalContable, teclas As String)
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each tecla As Char In teclas
            onKeyPress.Invoke(f, {New KeyPressEventArgs(tecla)})
        Next
    End Sub

    ''' <summary>Makes fila the current, selected row, as moving onto it does.</summary>
    Sub Elegir(f As frmCalContable, fila As Integer)
        f.dgvNumeros.CurrentCell = Nothing
        f.dgvNumeros.CurrentCell = f.dgvNumeros(0, fila)
    End Sub

    ''' <summary>The tape as the grid shows it: operator and amount (or the column given), rows
    ''' joined by "|".</summary>
    Function Cinta(f As frmCalContable, Optional columna As Integer = 1) As String
        Dim filas As New List(Of String)
        For Each fila As DataGridViewRow In f.dgvNumeros.Rows
            filas.Add(fila.Cells(0).FormattedValue & " " & fila.Cells(columna).FormattedValue)
        Next
        Return String.Join("|", filas)
    End Function

    ''' <summary>Presses a print button, waits for the preview to draw every page, closes it and
    ''' returns the number of pages; alto and bajo get the line height and the printable height.</summary>
    Function Paginas(f As frmCalContable, boton As Button, Optional ByRef alto As Integer = 0, Optional ByRef bajo As Integer = 0) As Integer
        Dim n, h, b As Integer
        Dim listo As Boolean = False
        Dim contar As Printing.PrintPageEventHandler = Sub(s, e)
                                                           n += 1
                                                           listo = Not e.HasMorePages
                                                           h = CInt(e.Graphics.MeasureString("99", New Font("Verdana", 10)).Height * 1.5)
                                                           b = e.MarginBounds.Height
                                                       End Sub
        AddHandler f.PrintDocument1.PrintPage, contar
        Using Responder(Of PrintPreviewDialog)(Sub(d)
                                                   Dim inicio = Now
                                                   Do Until listo OrElse (Now - inicio).TotalSeconds > 20
                                                       Application.DoEvents()
                                                   Loop
                                                   d.Close()
                                               End Sub)
            boton.PerformClick()
        End Using
        RemoveHandler f.PrintDocument1.PrintPage, contar
        alto = h
        bajo = b
        Return n
    End Function
End Module
