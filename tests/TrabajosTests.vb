''' <summary>One test for each job of CalContable, through its own form.</summary>
Public Class TrabajosTests
    <Fact>
    Sub Suma_y_total_en_la_cinta()
        Dim f = Abrir()
        For Each b In {f.btn1, f.btn2, f.btnOperSuma, f.btn3, f.btnOperSuma, f.btnResultado}
            b.PerformClick()
        Next
        Assert.Equal("+ 12,00|+ 3,00|= ==============|T 15,00", Cinta(f))
        f.Close()
    End Sub
End Class
