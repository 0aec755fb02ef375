<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalContable
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalContable))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbNumeros = New System.Windows.Forms.GroupBox()
        Me.btnSigno = New System.Windows.Forms.Button()
        Me.btnDecimal = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.grbOperador = New System.Windows.Forms.GroupBox()
        Me.btnResultado = New System.Windows.Forms.Button()
        Me.btnOperCiento = New System.Windows.Forms.Button()
        Me.btnOperDivide = New System.Windows.Forms.Button()
        Me.btnOperSuma = New System.Windows.Forms.Button()
        Me.btnOperResta = New System.Windows.Forms.Button()
        Me.btnOperMultiplica = New System.Windows.Forms.Button()
        Me.grbMemorias = New System.Windows.Forms.GroupBox()
        Me.btnMemSuma = New System.Windows.Forms.Button()
        Me.btnMemResta = New System.Windows.Forms.Button()
        Me.btnMemMR = New System.Windows.Forms.Button()
        Me.btnMemMC = New System.Windows.Forms.Button()
        Me.btnMemIntro = New System.Windows.Forms.Button()
        Me.grbBorrar = New System.Windows.Forms.GroupBox()
        Me.btnBorrarNumero = New System.Windows.Forms.Button()
        Me.btnBorrarEntrada = New System.Windows.Forms.Button()
        Me.btnBorrarTotal = New System.Windows.Forms.Button()
        Me.grbArchivo = New System.Windows.Forms.GroupBox()
        Me.btnParentesis = New System.Windows.Forms.Button()
        Me.btnInsFila = New System.Windows.Forms.Button()
        Me.btnSuprFila = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.grbImprimir = New System.Windows.Forms.GroupBox()
        Me.btnDecimales = New System.Windows.Forms.Button()
        Me.btnCopiar = New System.Windows.Forms.Button()
        Me.btnGuardarArchivo = New System.Windows.Forms.Button()
        Me.btnAbrirArchivo = New System.Windows.Forms.Button()
        Me.btnImpNumeros = New System.Windows.Forms.Button()
        Me.btnImpMemorias = New System.Windows.Forms.Button()
        Me.lblNumero = New System.Windows.Forms.Label()
        Me.dgvNumeros = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.dgvMemorias = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.grbNumeros.SuspendLayout()
        Me.grbOperador.SuspendLayout()
        Me.grbMemorias.SuspendLayout()
        Me.grbBorrar.SuspendLayout()
        Me.grbArchivo.SuspendLayout()
        Me.grbImprimir.SuspendLayout()
        CType(Me.dgvNumeros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMemorias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbNumeros
        '
        Me.grbNumeros.Controls.Add(Me.btnSigno)
        Me.grbNumeros.Controls.Add(Me.btnDecimal)
        Me.grbNumeros.Controls.Add(Me.btn0)
        Me.grbNumeros.Controls.Add(Me.btn9)
        Me.grbNumeros.Controls.Add(Me.btn8)
        Me.grbNumeros.Controls.Add(Me.btn7)
        Me.grbNumeros.Controls.Add(Me.btn6)
        Me.grbNumeros.Controls.Add(Me.btn5)
        Me.grbNumeros.Controls.Add(Me.btn4)
        Me.grbNumeros.Controls.Add(Me.btn3)
        Me.grbNumeros.Controls.Add(Me.btn2)
        Me.grbNumeros.Controls.Add(Me.btn1)
        Me.grbNumeros.Location = New System.Drawing.Point(67, 236)
        Me.grbNumeros.Name = "grbNumeros"
        Me.grbNumeros.Size = New System.Drawing.Size(126, 179)
        Me.grbNumeros.TabIndex = 41
        Me.grbNumeros.TabStop = False
        '
        'btnSigno
        '
        Me.btnSigno.Location = New System.Drawing.Point(82, 136)
        Me.btnSigno.Name = "btnSigno"
        Me.btnSigno.Size = New System.Drawing.Size(32, 32)
        Me.btnSigno.TabIndex = 7
        Me.btnSigno.Text = "+/-"
        Me.btnSigno.UseVisualStyleBackColor = True
        '
        'btnDecimal
        '
        Me.btnDecimal.Location = New System.Drawing.Point(44, 136)
        Me.btnDecimal.Name = "btnDecimal"
        Me.btnDecimal.Size = New System.Drawing.Size(32, 32)
        Me.btnDecimal.TabIndex = 6
        Me.btnDecimal.Text = ","
        Me.btnDecimal.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.Location = New System.Drawing.Point(6, 136)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(32, 32)
        Me.btn0.TabIndex = 5
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Location = New System.Drawing.Point(82, 19)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(32, 32)
        Me.btn9.TabIndex = 16
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Location = New System.Drawing.Point(44, 19)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(32, 32)
        Me.btn8.TabIndex = 15
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Location = New System.Drawing.Point(6, 19)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(32, 32)
        Me.btn7.TabIndex = 14
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Location = New System.Drawing.Point(82, 57)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(32, 32)
        Me.btn6.TabIndex = 13
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Location = New System.Drawing.Point(44, 57)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(32, 32)
        Me.btn5.TabIndex = 12
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Location = New System.Drawing.Point(6, 57)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(32, 32)
        Me.btn4.TabIndex = 11
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Location = New System.Drawing.Point(82, 95)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(32, 32)
        Me.btn3.TabIndex = 10
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Location = New System.Drawing.Point(44, 95)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(32, 32)
        Me.btn2.TabIndex = 9
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(6, 95)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(32, 32)
        Me.btn1.TabIndex = 8
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'grbOperador
        '
        Me.grbOperador.Controls.Add(Me.btnResultado)
        Me.grbOperador.Controls.Add(Me.btnOperCiento)
        Me.grbOperador.Controls.Add(Me.btnOperDivide)
        Me.grbOperador.Controls.Add(Me.btnOperSuma)
        Me.grbOperador.Controls.Add(Me.btnOperResta)
        Me.grbOperador.Controls.Add(Me.btnOperMultiplica)
        Me.grbOperador.Location = New System.Drawing.Point(199, 236)
        Me.grbOperador.Name = "grbOperador"
        Me.grbOperador.Size = New System.Drawing.Size(89, 179)
        Me.grbOperador.TabIndex = 42
        Me.grbOperador.TabStop = False
        '
        'btnResultado
        '
        Me.btnResultado.Location = New System.Drawing.Point(44, 95)
        Me.btnResultado.Name = "btnResultado"
        Me.btnResultado.Size = New System.Drawing.Size(32, 73)
        Me.btnResultado.TabIndex = 22
        Me.btnResultado.Text = "="
        Me.btnResultado.UseVisualStyleBackColor = True
        '
        'btnOperCiento
        '
        Me.btnOperCiento.Location = New System.Drawing.Point(44, 57)
        Me.btnOperCiento.Name = "btnOperCiento"
        Me.btnOperCiento.Size = New System.Drawing.Size(32, 32)
        Me.btnOperCiento.TabIndex = 21
        Me.btnOperCiento.Text = "%"
        Me.btnOperCiento.UseVisualStyleBackColor = True
        '
        'btnOperDivide
        '
        Me.btnOperDivide.Location = New System.Drawing.Point(44, 19)
        Me.btnOperDivide.Name = "btnOperDivide"
        Me.btnOperDivide.Size = New System.Drawing.Size(32, 32)
        Me.btnOperDivide.TabIndex = 20
        Me.btnOperDivide.Text = "/"
        Me.btnOperDivide.UseVisualStyleBackColor = True
        '
        'btnOperSuma
        '
        Me.btnOperSuma.Location = New System.Drawing.Point(6, 95)
        Me.btnOperSuma.Name = "btnOperSuma"
        Me.btnOperSuma.Size = New System.Drawing.Size(32, 73)
        Me.btnOperSuma.TabIndex = 17
        Me.btnOperSuma.Text = "+"
        Me.btnOperSuma.UseVisualStyleBackColor = True
        '
        'btnOperResta
        '
        Me.btnOperResta.Location = New System.Drawing.Point(6, 57)
        Me.btnOperResta.Name = "btnOperResta"
        Me.btnOperResta.Size = New System.Drawing.Size(32, 32)
        Me.btnOperResta.TabIndex = 18
        Me.btnOperResta.Text = "-"
        Me.btnOperResta.UseVisualStyleBackColor = True
        '
        'btnOperMultiplica
        '
        Me.btnOperMultiplica.Location = New System.Drawing.Point(6, 19)
        Me.btnOperMultiplica.Name = "btnOperMultiplica"
        Me.btnOperMultiplica.Size = New System.Drawing.Size(32, 32)
        Me.btnOperMultiplica.TabIndex = 19
        Me.btnOperMultiplica.Text = "*"
        Me.btnOperMultiplica.UseVisualStyleBackColor = True
        '
        'grbMemorias
        '
        Me.grbMemorias.Controls.Add(Me.btnMemSuma)
        Me.grbMemorias.Controls.Add(Me.btnMemResta)
        Me.grbMemorias.Controls.Add(Me.btnMemMR)
        Me.grbMemorias.Controls.Add(Me.btnMemMC)
        Me.grbMemorias.Controls.Add(Me.btnMemIntro)
        Me.grbMemorias.Location = New System.Drawing.Point(15, 236)
        Me.grbMemorias.Name = "grbMemorias"
        Me.grbMemorias.Size = New System.Drawing.Size(46, 179)
        Me.grbMemorias.TabIndex = 40
        Me.grbMemorias.TabStop = False
        '
        'btnMemSuma
        '
        Me.btnMemSuma.Location = New System.Drawing.Point(6, 143)
        Me.btnMemSuma.Name = "btnMemSuma"
        Me.btnMemSuma.Size = New System.Drawing.Size(32, 25)
        Me.btnMemSuma.TabIndex = 0
        Me.btnMemSuma.Text = "M+"
        Me.btnMemSuma.UseVisualStyleBackColor = True
        '
        'btnMemResta
        '
        Me.btnMemResta.Location = New System.Drawing.Point(6, 112)
        Me.btnMemResta.Name = "btnMemResta"
        Me.btnMemResta.Size = New System.Drawing.Size(32, 25)
        Me.btnMemResta.TabIndex = 1
        Me.btnMemResta.Text = "M -"
        Me.btnMemResta.UseVisualStyleBackColor = True
        '
        'btnMemMR
        '
        Me.btnMemMR.Location = New System.Drawing.Point(6, 81)
        Me.btnMemMR.Name = "btnMemMR"
        Me.btnMemMR.Size = New System.Drawing.Size(32, 25)
        Me.btnMemMR.TabIndex = 2
        Me.btnMemMR.Text = "MR"
        Me.btnMemMR.UseVisualStyleBackColor = True
        '
        'btnMemMC
        '
        Me.btnMemMC.Location = New System.Drawing.Point(6, 50)
        Me.btnMemMC.Name = "btnMemMC"
        Me.btnMemMC.Size = New System.Drawing.Size(32, 25)
        Me.btnMemMC.TabIndex = 3
        Me.btnMemMC.Text = "MC"
        Me.btnMemMC.UseVisualStyleBackColor = True
        '
        'btnMemIntro
        '
        Me.btnMemIntro.Location = New System.Drawing.Point(6, 19)
        Me.btnMemIntro.Name = "btnMemIntro"
        Me.btnMemIntro.Size = New System.Drawing.Size(32, 25)
        Me.btnMemIntro.TabIndex = 4
        Me.btnMemIntro.Text = "M>"
        Me.btnMemIntro.UseVisualStyleBackColor = True
        '
        'grbBorrar
        '
        Me.grbBorrar.Controls.Add(Me.btnBorrarNumero)
        Me.grbBorrar.Controls.Add(Me.btnBorrarEntrada)
        Me.grbBorrar.Controls.Add(Me.btnBorrarTotal)
        Me.grbBorrar.Location = New System.Drawing.Point(294, 236)
        Me.grbBorrar.Name = "grbBorrar"
        Me.grbBorrar.Size = New System.Drawing.Size(46, 179)
        Me.grbBorrar.TabIndex = 43
        Me.grbBorrar.TabStop = False
        '
        'btnBorrarNumero
        '
        Me.btnBorrarNumero.Location = New System.Drawing.Point(6, 95)
        Me.btnBorrarNumero.Name = "btnBorrarNumero"
        Me.btnBorrarNumero.Size = New System.Drawing.Size(32, 73)
        Me.btnBorrarNumero.TabIndex = 23
        Me.btnBorrarNumero.Text = "CE"
        Me.btnBorrarNumero.UseVisualStyleBackColor = True
        '
        'btnBorrarEntrada
        '
        Me.btnBorrarEntrada.Location = New System.Drawing.Point(6, 57)
        Me.btnBorrarEntrada.Name = "btnBorrarEntrada"
        Me.btnBorrarEntrada.Size = New System.Drawing.Size(32, 32)
        Me.btnBorrarEntrada.TabIndex = 24
        Me.btnBorrarEntrada.Text = ">>"
        Me.btnBorrarEntrada.UseVisualStyleBackColor = True
        '
        'btnBorrarTotal
        '
        Me.btnBorrarTotal.Location = New System.Drawing.Point(6, 19)
        Me.btnBorrarTotal.Name = "btnBorrarTotal"
        Me.btnBorrarTotal.Size = New System.Drawing.Size(32, 32)
        Me.btnBorrarTotal.TabIndex = 25
        Me.btnBorrarTotal.Text = "C"
        Me.btnBorrarTotal.UseVisualStyleBackColor = True
        '
        'grbArchivo
        '
        Me.grbArchivo.Controls.Add(Me.btnParentesis)
        Me.grbArchivo.Controls.Add(Me.btnInsFila)
        Me.grbArchivo.Controls.Add(Me.btnSuprFila)
        Me.grbArchivo.Controls.Add(Me.btnSalir)
        Me.grbArchivo.Location = New System.Drawing.Point(346, 236)
        Me.grbArchivo.Name = "grbArchivo"
        Me.grbArchivo.Size = New System.Drawing.Size(62, 179)
        Me.grbArchivo.TabIndex = 44
        Me.grbArchivo.TabStop = False
        '
        'btnParentesis
        '
        Me.btnParentesis.Location = New System.Drawing.Point(6, 136)
        Me.btnParentesis.Name = "btnParentesis"
        Me.btnParentesis.Size = New System.Drawing.Size(48, 32)
        Me.btnParentesis.TabIndex = 26
        Me.btnParentesis.Text = "(...)"
        Me.btnParentesis.UseVisualStyleBackColor = True
        '
        'btnInsFila
        '
        Me.btnInsFila.Location = New System.Drawing.Point(6, 95)
        Me.btnInsFila.Name = "btnInsFila"
        Me.btnInsFila.Size = New System.Drawing.Size(48, 32)
        Me.btnInsFila.TabIndex = 27
        Me.btnInsFila.Text = "&Ins"
        Me.btnInsFila.UseVisualStyleBackColor = True
        '
        'btnSuprFila
        '
        Me.btnSuprFila.Location = New System.Drawing.Point(6, 57)
        Me.btnSuprFila.Name = "btnSuprFila"
        Me.btnSuprFila.Size = New System.Drawing.Size(48, 32)
        Me.btnSuprFila.TabIndex = 28
        Me.btnSuprFila.Text = "Sup&r"
        Me.btnSuprFila.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.Location = New System.Drawing.Point(6, 19)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(48, 32)
        Me.btnSalir.TabIndex = 29
        Me.btnSalir.Text = "&Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.Black
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Lime
        Me.lblTotal.Location = New System.Drawing.Point(184, 212)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(200, 25)
        Me.lblTotal.TabIndex = 39
        Me.lblTotal.Text = "0,"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grbImprimir
        '
        Me.grbImprimir.Controls.Add(Me.btnDecimales)
        Me.grbImprimir.Controls.Add(Me.btnCopiar)
        Me.grbImprimir.Controls.Add(Me.btnGuardarArchivo)
        Me.grbImprimir.Controls.Add(Me.btnAbrirArchivo)
        Me.grbImprimir.Controls.Add(Me.btnImpNumeros)
        Me.grbImprimir.Controls.Add(Me.btnImpMemorias)
        Me.grbImprimir.Location = New System.Drawing.Point(423, 223)
        Me.grbImprimir.Name = "grbImprimir"
        Me.grbImprimir.Size = New System.Drawing.Size(73, 192)
        Me.grbImprimir.TabIndex = 45
        Me.grbImprimir.TabStop = False
        '
        'btnDecimales
        '
        Me.btnDecimales.Location = New System.Drawing.Point(6, 160)
        Me.btnDecimales.Name = "btnDecimales"
        Me.btnDecimales.Size = New System.Drawing.Size(56, 23)
        Me.btnDecimales.TabIndex = 30
        Me.btnDecimales.Text = "C&onfig"
        Me.btnDecimales.UseVisualStyleBackColor = True
        '
        'btnCopiar
        '
        Me.btnCopiar.Location = New System.Drawing.Point(6, 131)
        Me.btnCopiar.Name = "btnCopiar"
        Me.btnCopiar.Size = New System.Drawing.Size(56, 23)
        Me.btnCopiar.TabIndex = 31
        Me.btnCopiar.Text = "&Copiar"
        Me.btnCopiar.UseVisualStyleBackColor = True
        '
        'btnGuardarArchivo
        '
        Me.btnGuardarArchivo.Location = New System.Drawing.Point(6, 102)
        Me.btnGuardarArchivo.Name = "btnGuardarArchivo"
        Me.btnGuardarArchivo.Size = New System.Drawing.Size(56, 23)
        Me.btnGuardarArchivo.TabIndex = 32
        Me.btnGuardarArchivo.Text = "&Guardar"
        Me.btnGuardarArchivo.UseVisualStyleBackColor = True
        '
        'btnAbrirArchivo
        '
        Me.btnAbrirArchivo.Location = New System.Drawing.Point(6, 73)
        Me.btnAbrirArchivo.Name = "btnAbrirArchivo"
        Me.btnAbrirArchivo.Size = New System.Drawing.Size(56, 23)
        Me.btnAbrirArchivo.TabIndex = 33
        Me.btnAbrirArchivo.Text = "&Abrir"
        Me.btnAbrirArchivo.UseVisualStyleBackColor = True
        '
        'btnImpNumeros
        '
        Me.btnImpNumeros.Location = New System.Drawing.Point(6, 44)
        Me.btnImpNumeros.Name = "btnImpNumeros"
        Me.btnImpNumeros.Size = New System.Drawing.Size(56, 23)
        Me.btnImpNumeros.TabIndex = 34
        Me.btnImpNumeros.Text = "I &Num"
        Me.btnImpNumeros.UseVisualStyleBackColor = True
        '
        'btnImpMemorias
        '
        Me.btnImpMemorias.Location = New System.Drawing.Point(6, 15)
        Me.btnImpMemorias.Name = "btnImpMemorias"
        Me.btnImpMemorias.Size = New System.Drawing.Size(56, 23)
        Me.btnImpMemorias.TabIndex = 35
        Me.btnImpMemorias.Text = "I &Mem"
        Me.btnImpMemorias.UseVisualStyleBackColor = True
        '
        'lblNumero
        '
        Me.lblNumero.BackColor = System.Drawing.Color.Black
        Me.lblNumero.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumero.ForeColor = System.Drawing.Color.Cyan
        Me.lblNumero.Location = New System.Drawing.Point(184, 182)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(200, 25)
        Me.lblNumero.TabIndex = 38
        Me.lblNumero.Text = "0,"
        Me.lblNumero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvNumeros
        '
        Me.dgvNumeros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNumeros.ColumnHeadersVisible = False
        Me.dgvNumeros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.dgvNumeros.Location = New System.Drawing.Point(200, 4)
        Me.dgvNumeros.Name = "dgvNumeros"
        Me.dgvNumeros.RowHeadersVisible = False
        Me.dgvNumeros.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvNumeros.Size = New System.Drawing.Size(244, 156)
        Me.dgvNumeros.TabIndex = 36
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 25
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'dgvMemorias
        '
        Me.dgvMemorias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMemorias.ColumnHeadersVisible = False
        Me.dgvMemorias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.Column5})
        Me.dgvMemorias.Location = New System.Drawing.Point(15, 4)
        Me.dgvMemorias.Name = "dgvMemorias"
        Me.dgvMemorias.RowHeadersVisible = False
        Me.dgvMemorias.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMemorias.Size = New System.Drawing.Size(150, 156)
        Me.dgvMemorias.TabIndex = 37
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 25
        '
        'Column5
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Image = My.Resources.Resources.Logo_Valrerix_Crema
        Me.picLogo.Location = New System.Drawing.Point(19, 182)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(145, 54)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 14
        Me.picLogo.TabStop = False
        '
        'frmCalContable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 424)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.dgvNumeros)
        Me.Controls.Add(Me.dgvMemorias)
        Me.Controls.Add(Me.lblNumero)
        Me.Controls.Add(Me.grbImprimir)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.grbArchivo)
        Me.Controls.Add(Me.grbBorrar)
        Me.Controls.Add(Me.grbMemorias)
        Me.Controls.Add(Me.grbOperador)
        Me.Controls.Add(Me.grbNumeros)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCalContable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CalContable"
        Me.grbNumeros.ResumeLayout(False)
        Me.grbOperador.ResumeLayout(False)
        Me.grbMemorias.ResumeLayout(False)
        Me.grbBorrar.ResumeLayout(False)
        Me.grbArchivo.ResumeLayout(False)
        Me.grbImprimir.ResumeLayout(False)
        CType(Me.dgvNumeros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMemorias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbNumeros As System.Windows.Forms.GroupBox
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btnSigno As System.Windows.Forms.Button
    Friend WithEvents btnDecimal As System.Windows.Forms.Button
    Friend WithEvents grbOperador As System.Windows.Forms.GroupBox
    Friend WithEvents btnResultado As System.Windows.Forms.Button
    Friend WithEvents btnOperCiento As System.Windows.Forms.Button
    Friend WithEvents btnOperDivide As System.Windows.Forms.Button
    Friend WithEvents btnOperSuma As System.Windows.Forms.Button
    Friend WithEvents btnOperResta As System.Windows.Forms.Button
    Friend WithEvents btnOperMultiplica As System.Windows.Forms.Button
    Friend WithEvents grbMemorias As System.Windows.Forms.GroupBox
    Friend WithEvents btnMemSuma As System.Windows.Forms.Button
    Friend WithEvents btnMemResta As System.Windows.Forms.Button
    Friend WithEvents btnMemMR As System.Windows.Forms.Button
    Friend WithEvents btnMemMC As System.Windows.Forms.Button
    Friend WithEvents btnMemIntro As System.Windows.Forms.Button
    Friend WithEvents grbBorrar As System.Windows.Forms.GroupBox
    Friend WithEvents btnBorrarNumero As System.Windows.Forms.Button
    Friend WithEvents btnBorrarEntrada As System.Windows.Forms.Button
    Friend WithEvents btnBorrarTotal As System.Windows.Forms.Button
    Friend WithEvents grbArchivo As System.Windows.Forms.GroupBox
    Friend WithEvents btnParentesis As System.Windows.Forms.Button
    Friend WithEvents btnInsFila As System.Windows.Forms.Button
    Friend WithEvents btnSuprFila As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents grbImprimir As System.Windows.Forms.GroupBox
    Friend WithEvents btnDecimales As System.Windows.Forms.Button
    Friend WithEvents btnCopiar As System.Windows.Forms.Button
    Friend WithEvents btnGuardarArchivo As System.Windows.Forms.Button
    Friend WithEvents btnAbrirArchivo As System.Windows.Forms.Button
    Friend WithEvents btnImpNumeros As System.Windows.Forms.Button
    Friend WithEvents btnImpMemorias As System.Windows.Forms.Button
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents dgvNumeros As System.Windows.Forms.DataGridView
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents dgvMemorias As System.Windows.Forms.DataGridView
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
