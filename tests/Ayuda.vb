<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the calculator as a person would: the form made as the program makes it, keys through its
''' KeyPress handling, and modal dialogs answered from a timer that ticks inside their loop.
''' </summary>
Module Ayuda
    Function Abrir() As frmCalContable
        Dim f As New frmCalContable
        Responder(Of frmCalAnuncio)(Sub(d) d.btnAceptar.PerformClick())
        f.Show()
        Return f
    End Function

    ''' <summary>Runs accion on the next open form of type T that is not the calculator.</summary>
    Sub Responder(Of T As Form)(accion As Action(Of T))
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   For Each abierta As Form In Application.OpenForms
                                       If TypeOf abierta Is T AndAlso Not TypeOf abierta Is frmCalContable AndAlso abierta.Visible Then
                                           reloj.Stop()
                                           accion(CType(abierta, T))
                                           Exit Sub
                                       End If
                                   Next
                               End Sub
        reloj.Start()
    End Sub

    ''' <summary>Runs accion, accepts the message box it shows and returns that box's text.</summary>
    Function Mensaje(accion As Action) As String
        Dim texto As String = Nothing
        Responder(Of Form)(Sub(caja)
                               texto = CStr(caja.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(caja))
                               caja.Close()
                           End Sub)
        accion()
        Return texto
    End Function

    Sub Teclear(f As frmCalContable, teclas As String)
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each tecla As Char In teclas
            onKeyPress.Invoke(f, {New KeyPressEventArgs(tecla)})
        Next
    End Sub

    ''' <summary>The tape as text, a row a line: operator and amount as the grid shows them.</summary>
    Function Cinta(f As frmCalContable) As String
        Dim filas As New List(Of String)
        For Each fila As DataGridViewRow In f.dgvNumeros.Rows
            filas.Add(fila.Cells(0).FormattedValue & " " & fila.Cells(1).FormattedValue)
        Next
        Return String.Join("|", filas)
    End Function
End Module
