''' <summary>One test for each job of CalContable (shared/JOBS.md), through its own form.</summary>
Public Class TrabajosTests
    <Fact>
    Sub Arranque_muestra_el_aviso_y_luego_la_calculadora_vacia()
        ' The form is built here rather than through Abrir so that the notice can be seen. The
        ' calculator then starts with both tapes empty and both labels at 0,.
        Dim f As New frmCalContable
        Dim aviso As Boolean
        Using Responder(Of frmCalAnuncio)(Sub(d)
                                              aviso = True
                                              d.btnAceptar.PerformClick()
                                          End Sub)
            f.Show()
        End Using
        Assert.True(aviso)
        Assert.True(f.Visible)
        Assert.Equal(0, f.dgvNumeros.RowCount)
        Assert.Equal(0, f.dgvMemorias.RowCount)
        Assert.Equal("0,", f.lblNumero.Text)
        Assert.Equal("0,", f.lblTotal.Text)
    End Sub

    <Fact>
    Sub Entrada_de_un_numero()
        Dim f = Abrir()
        Teclear(f, "12,5")
        Assert.Equal("12,5", f.lblNumero.Text)
        ' R flips the sign and D drops the last digit. On -5, D leaves an unsigned 0, rather than
        ' -0,.
        Teclear(f, "R")
        Assert.Equal("-12,5", f.lblNumero.Text)
        Teclear(f, "D")
        Assert.Equal("-12,", f.lblNumero.Text)
        Teclear(f, "E")
        Assert.Equal("0,", f.lblNumero.Text)
        Teclear(f, "5RD")
        Assert.Equal("0,", f.lblNumero.Text)
    End Sub

    <Fact>
    Sub Operadores_anotan_en_la_cinta()
        Dim f = Abrir()
        ' Column 2 runs 10, 6, 18, 9, then 50% of 9 = 4,5. Dividing by 0 writes no row, so the
        ' tape has five rows.
        Teclear(f, "10+4-3*2/0/50%")
        Assert.Equal("+ 10,00|- 4,00|x 3,00|/ 2,00|% 50,00", Cinta(f))
        Assert.Equal("+ 10,00|- 6,00|x 18,00|/ 9,00|% 4,50", Cinta(f, 2))
        Assert.Equal("4,50", f.lblTotal.Text)
    End Sub

    <Fact>
    Sub Suma_y_total_en_la_cinta()
        Dim f = Abrir()
        For Each b In {f.btn1, f.btn2, f.btnOperSuma, f.btn3, f.btnOperSuma, f.btnResultado}
            b.PerformClick()
        Next
        Assert.Equal("+ 12,00|+ 3,00|" & Raya & "|T 15,00", Cinta(f))
    End Sub

    <Fact>
    Sub Total_con_Intro_y_sin_repetir()
        Dim f = Abrir()
        ' = on an empty tape writes nothing. Enter totals like =, and the second = adds no further
        ' total.
        Teclear(f, "=")
        Assert.Equal(0, f.dgvNumeros.RowCount)
        Teclear(f, "5+" & vbCr & "=")
        Assert.Equal("+ 5,00|" & Raya & "|T 5,00", Cinta(f))
        Assert.Equal(Color.Green, f.dgvNumeros.Rows(2).DefaultCellStyle.ForeColor)
        ' After a total, a new entry starts the count afresh, so the total is 2 rather than 7.
        Teclear(f, "2+")
        Assert.Equal("2,00", f.lblTotal.Text)
    End Sub

    <Fact>
    Sub Parentesis_anota_su_resultado_en_la_cinta()
        Dim f = Abrir()
        ' The space key opens the parenthesis. Its rows are indented, and the total shows only the
        ' parenthesis's own result, 5x3 = 15.
        Teclear(f, "100+ 5+3*")
        Assert.Equal("15,00", f.lblTotal.Text)
        Assert.True(f.dgvNumeros.Rows(1).Cells(1).Style.Padding.Right > f.dgvNumeros.Rows(0).Cells(1).Style.Padding.Right)
        ' Space closes the parenthesis and + writes the 15 as one row. The = typed while it was
        ' open adds no row.
        Teclear(f, "= +=")
        Assert.Equal("+ 100,00|(+ 5,00|(x 3,00|+ 15,00|" & Raya & "|T 115,00", Cinta(f))
    End Sub

    <Fact>
    Sub Editar_una_fila_rehace_los_totales()
        Dim f = Abrir()
        Teclear(f, "10+20+")
        Elegir(f, 0)
        ' After an edit, typing returns to the end of the tape. Row 0 becomes 5, the totals become
        ' 5 and 25, and the 1 is appended as 26.
        Teclear(f, "5+1+")
        Assert.Equal("+ 5,00|+ 25,00|+ 26,00", Cinta(f, 2))
        Teclear(f, " 2+ +")
        Elegir(f, 3)
        Teclear(f, "4+1+")
        Assert.Equal("+ 5,00|+ 20,00|+ 1,00|(+ 4,00|+ 4,00|+ 1,00", Cinta(f))
    End Sub

    <Fact>
    Sub Insertar_y_suprimir_filas()
        Dim f = Abrir()
        Teclear(f, "10+20+=")
        Elegir(f, 1)
        f.btnInsFila.PerformClick()
        Assert.Equal("+ 10,00|+ 0,00|+ 20,00|" & Raya & "|T 30,00", Cinta(f))
        Elegir(f, 0)
        f.btnSuprFila.PerformClick()
        ' Rows 2 and 3 are the separator and the total, which the delete button leaves in place.
        For Each fila In {2, 3}
            Elegir(f, fila)
            f.btnSuprFila.PerformClick()
        Next
        Assert.Equal("+ 0,00|+ 20,00|" & Raya & "|T 20,00", Cinta(f))
        ' Esc clears the selection, so 5+ is appended. Once that row after the total is deleted,
        ' the next 2 counts from zero.
        Teclear(f, ChrW(27) & "5+")
        Elegir(f, 4)
        f.btnSuprFila.PerformClick()
        Teclear(f, "2+")
        Assert.Equal("+ 0,00|+ 20,00|" & Raya & "|T 20,00|+ 2,00", Cinta(f))
        Assert.Equal("2,00", f.lblTotal.Text)
        ' Deleting the only row of a tape also resets the total, so the next 2 gives 2,00.
        Teclear(f, "C5+")
        Elegir(f, 0)
        f.btnSuprFila.PerformClick()
        Teclear(f, "2+")
        Assert.Equal("2,00", f.lblTotal.Text)
        Teclear(f, "C100+ 5+3* +=")
        ' Inserting at the parenthesis result row adds a row inside the parenthesis. Deleting that
        ' result row then leaves the total at 100.
        Elegir(f, 3)
        f.btnInsFila.PerformClick()
        Elegir(f, 4)
        f.btnSuprFila.PerformClick()
        Assert.Equal("+ 100,00|(+ 5,00|(x 3,00|(+ 0,00|" & Raya & "|T 100,00", Cinta(f))
    End Sub

    <Fact>
    Sub Borrar_todo_deja_la_memoria()
        Dim f = Abrir()
        Teclear(f, "7+")
        f.btnMemSuma.PerformClick()
        Teclear(f, "C")
        Assert.Equal(0, f.dgvNumeros.RowCount)
        Assert.Equal(1, f.dgvMemorias.RowCount)
        Assert.Equal("0,", f.lblTotal.Text)
        Teclear(f, "3+")
        Assert.Equal("3,00", f.lblTotal.Text)
    End Sub

    <Fact>
    Sub Memoria()
        Dim f = Abrir()
        Teclear(f, "8")
        f.btnMemSuma.PerformClick()
        Teclear(f, "3")
        ' M- of 3 shows its memory row in red, and MR recalls 8-3 = 5.
        f.btnMemResta.PerformClick()
        Assert.Equal(Color.Red, f.dgvMemorias.Rows(1).DefaultCellStyle.ForeColor)
        f.btnMemMR.PerformClick()
        Assert.Equal("5,00", f.lblNumero.Text)
        f.btnMemMC.PerformClick()
        Assert.Equal(0, f.dgvMemorias.RowCount)
        ' With this button showing M<, the total of 4+= is taken into memory, as MR then shows.
        f.btnMemIntro.PerformClick()
        Assert.Equal("M<", f.btnMemIntro.Text)
        Teclear(f, "4+=")
        f.btnMemMR.PerformClick()
        Assert.Equal("4,00", f.lblNumero.Text)
    End Sub

    <Fact>
    Sub Copiar_fila_o_visor()
        Dim f = Abrir()
        Teclear(f, "12+3")
        Elegir(f, 0)
        ' With row 0 selected, copy takes the row's amount unformatted. Pressed again, it copies
        ' the display's 3.
        f.btnCopiar.PerformClick()
        Assert.Equal("12", Clipboard.GetText())
        f.btnCopiar.PerformClick()
        Assert.Equal("3", Clipboard.GetText())
    End Sub

    <Fact>
    Sub Guardar_nombra_el_archivo()
        Dim f = Abrir()
        ' Saving an empty tape only shows a message. A save puts the file name in the title, and C
        ' takes it off.
        Assert.Equal("No hay Números para Guardar", Mensaje(AddressOf f.btnGuardarArchivo.PerformClick))
        Dim ruta = NuevaRuta()
        Teclear(f, "5+")
        Assert.Null(ConArchivo(f.btnGuardarArchivo, ruta))
        Assert.True(IO.File.Exists(ruta))
        Assert.Equal("CalContable - " & IO.Path.GetFileName(ruta), f.Text)
        Teclear(f, "C")
        Assert.Equal("CalContable", f.Text)
    End Sub

    <Fact>
    Sub Abrir_rehace_la_cinta_y_sus_totales()
        Dim f = Abrir()
        Dim ruta = NuevaRuta()
        Teclear(f, "10+20+=5+3-=")
        ConArchivo(f.btnGuardarArchivo, ruta)
        ' The second window's own 7+ is replaced by the opened file, with its running totals
        ' rebuilt. The count after the file's last total restarts at 1.
        Dim g = Abrir()
        Teclear(g, "7+")
        Assert.Null(ConArchivo(g.btnAbrirArchivo, ruta))
        Assert.Equal(Cinta(f), Cinta(g))
        Assert.Equal("+ 10,00|+ 30,00|" & Raya & "|T 30,00|+ 5,00|- 2,00|" & Raya & "|T 2,00", Cinta(g, 2))
        Teclear(g, "1+")
        Assert.Equal("1,00", g.lblTotal.Text)
        ' An unreadable file shows an error and leaves an empty tape and the plain title.
        IO.File.WriteAllText(ruta, "no")
        Assert.Equal("Se ha producido un Error al Cargar el Archivo", ConArchivo(g.btnAbrirArchivo, ruta))
        Assert.Equal(0, g.dgvNumeros.RowCount)
        Assert.Equal("CalContable", g.Text)
    End Sub

    <Fact>
    Sub Imprimir_las_dos_cintas()
        Dim f = Abrir()
        ' Each print button refuses an empty tape with its own message, and one entry prints on
        ' one page.
        Assert.Equal("No se puede Imprimir. La Cuenta está vacia.", Mensaje(AddressOf f.btnImpNumeros.PerformClick))
        Assert.Equal("No se puede Imprimir. La Cuenta de Memorias está vacia.", Mensaje(AddressOf f.btnImpMemorias.PerformClick))
        Teclear(f, "5+=")
        f.btnMemSuma.PerformClick()
        Assert.Equal(1, Paginas(f, f.btnImpNumeros))
        Assert.Equal(1, Paginas(f, f.btnImpMemorias))
    End Sub

    <Fact>
    Sub Configurar_decimales_y_totales()
        Dim f = Abrir()
        ' The dialog is answered while it is modal. Zero decimals rounds 1,6 to 2 on both the tape
        ' and the total, and the running-total column appears.
        Using Responder(Of frmCalConfig)(Sub(d)
                                             d.NumDec.Value = 0
                                             d.chkTotales.Checked = True
                                             d.btnAceptar.PerformClick()
                                         End Sub)
            f.btnDecimales.PerformClick()
        End Using
        Teclear(f, "1,6+")
        Assert.Equal("+ 2", Cinta(f))
        Assert.Equal("2", f.lblTotal.Text)
        Assert.True(f.dgvNumeros.Columns(2).Visible)
    End Sub

    <Fact>
    Sub El_logo_abre_el_aviso()
        Dim f = Abrir()
        Dim aviso As Boolean
        Using Responder(Of frmCalAnuncio)(Sub(d)
                                              aviso = True
                                              d.Close()
                                          End Sub)
            ' The logo's click is raised through Control.OnClick by reflection, and it opens the
            ' notice.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.picLogo, {EventArgs.Empty})
        End Using
        Assert.True(aviso)
    End Sub

    <Fact>
    Sub Cada_tecla_pulsa_su_boton()
        Dim f = Abrir()
        ' The buttons are listed in the order of the keys typed below. The , and . keys share the
        ' decimal button, V, v and % share the percentage, and = and Enter share the total.
        Dim botones = {f.btn0, f.btn1, f.btn2, f.btn3, f.btn4, f.btn5, f.btn6, f.btn7, f.btn8, f.btn9, f.btnDecimal, f.btnDecimal,
                       f.btnOperSuma, f.btnOperResta, f.btnOperMultiplica, f.btnOperDivide, f.btnOperCiento, f.btnOperCiento, f.btnOperCiento,
                       f.btnResultado, f.btnResultado, f.btnBorrarTotal, f.btnBorrarTotal, f.btnBorrarNumero, f.btnBorrarNumero,
                       f.btnBorrarEntrada, f.btnBorrarEntrada, f.btnBorrarEntrada, f.btnParentesis, f.btnSigno, f.btnSigno}
        Dim pulsados As New List(Of Button)
        For Each b In botones.Distinct()
            AddHandler b.Click, Sub(s, e) pulsados.Add(CType(s, Button))
        Next
        Teclear(f, "0123456789,.+-*/Vv%=" & vbCr & "CcEeDd" & vbBack & " Rr")
        Assert.Equal(botones, pulsados)
        Teclear(f, "1+")
        Elegir(f, 0)
        ' Esc drops the row selection, and s closes the calculator.
        Teclear(f, ChrW(27))
        Assert.Equal(0, f.dgvNumeros.SelectedRows.Count)
        Teclear(f, "s")
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub Salir_cierra_el_programa()
        Dim f = Abrir()
        f.btnSalir.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
