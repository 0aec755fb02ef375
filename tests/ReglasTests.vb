''' <summary>The rules, branches and error paths that the jobs rest on, related cases grouped.</summary>
Public Class ReglasTests
    <Fact>
    Sub Entrada_coma_ceros_signo_y_retroceso()
        Dim f = Abrir()
        ' Leading zeros are dropped, so 007 shows 7,. After +, R leaves the 0,5 on display, and D
        ' on a fresh 9 returns to 0,.
        Teclear(f, "007")
        Assert.Equal("7,", f.lblNumero.Text)
        Teclear(f, "E,5")
        Assert.Equal("0,5", f.lblNumero.Text)
        Teclear(f, "+R")
        Assert.Equal("0,5", f.lblNumero.Text)
        Teclear(f, "9D")
        Assert.Equal("0,", f.lblNumero.Text)
    End Sub

    <Fact>
    Sub Anotar_colores_ceros_y_limites()
        Dim f = Abrir()
        ' Each row carries the operator typed after its number, and 0+ writes no row. So 5- gives
        ' a red row, 3+ a blue one, and the running total of -2 in column 2 is red.
        Teclear(f, "5-3+0+")
        Assert.Equal(2, f.dgvNumeros.RowCount)
        Assert.Equal(Color.Red, f.dgvNumeros(1, 0).Style.ForeColor)
        Assert.Equal(Color.Blue, f.dgvNumeros(1, 1).Style.ForeColor)
        Assert.Equal(Color.Red, f.dgvNumeros(2, 1).Style.ForeColor)
        Assert.Equal("El Número está fuera de los Limites", Mensaje(Sub() Teclear(f, "1000000000000+")))
        Teclear(f, " ")
        Assert.Equal("El Número está fuera de los Limites", Mensaje(Sub() Teclear(f, "10000000+")))
        Teclear(f, " E")
        Assert.Equal(2, f.dgvNumeros.RowCount)
        ' Twelve nines fit, but one more 9 passes the account limit and is dropped, so the total
        ' stays at -5+3+999999999999 = 999.999.999.997.
        Teclear(f, "999999999999+")
        Assert.Equal("Se han sobrepasado los Límites de la Cuenta", Mensaje(Sub() Teclear(f, "9+")))
        Assert.EndsWith("|T 999.999.999.997,00", Cinta(f))
    End Sub

    <Fact>
    Sub Recalcular_cierra_el_parentesis_y_para_en_el_total()
        Dim f = Abrir()
        Teclear(f, "100+ 5+3* +=7+=")
        Elegir(f, 1)
        ' Editing the parenthesised 5 to 6 recalculates 6x3 = 18 and the total 118. The
        ' recalculation stops at that total and leaves the 7 block alone.
        Teclear(f, "6+")
        Assert.Equal("+ 100,00|(+ 6,00|(x 3,00|+ 18,00|" & Raya & "|T 118,00|+ 7,00|" & Raya & "|T 7,00", Cinta(f))
    End Sub

    <Fact>
    Sub Porcentaje_dentro_del_parentesis_tras_rehacer()
        Dim f = Abrir()
        Teclear(f, "1234,5+ 8+50% +")
        Elegir(f, 0)
        ' Redoing row 0 keeps the 50% computed inside the parenthesis (50% of 8 = 4), so the total
        ' is 1234,5 + 4.
        Teclear(f, "1234,5+")
        Assert.Equal("+ 1.234,50|(+ 8,00|(% 50,00|+ 4,00", Cinta(f))
        Assert.Equal("1.238,50", f.lblTotal.Text)
    End Sub

    <Fact>
    Sub Fila_insertada_se_guarda_y_se_abre()
        Dim f = Abrir()
        Dim ruta = NuevaRuta()
        Teclear(f, "12+3+")
        Elegir(f, 1)
        f.btnInsFila.PerformClick()
        ConArchivo(f.btnGuardarArchivo, ruta)
        Assert.Null(ConArchivo(f.btnAbrirArchivo, ruta))
        Assert.Equal("+ 12,00|+ 0,00|+ 3,00", Cinta(f))
    End Sub

    <Fact>
    Sub Imprimir_por_paginas_desde_la_fila_cero_y_con_pie_de_memoria()
        Dim f = Abrir()
        For i = 1 To 60
            Teclear(f, "1+")
        Next
        Dim hojas = Paginas(f, f.btnImpNumeros)
        Assert.True(hojas > 1)
        Assert.Equal(hojas, Paginas(f, f.btnImpNumeros))
        Dim alto, bajo As Integer
        f.btnMemSuma.PerformClick()
        Assert.Equal(1, Paginas(f, f.btnImpMemorias, alto, bajo))
        ' Once memory holds bajo\alto entries, as many as the lines that fit on a page, the footer
        ' spills onto a second page.
        For i = 2 To bajo \ alto
            f.btnMemSuma.PerformClick()
        Next
        Assert.Equal(2, Paginas(f, f.btnImpMemorias))
    End Sub
End Class
