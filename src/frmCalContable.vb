' A desktop adding-machine calculator. Keys and buttons build a number in lblNumero, and each
' operator key posts that number as a row on the dgvNumeros tape. Total carries the running
' result, or subTotal while a bracket is open. HayDecimal, AntIntro and the bracket toggle hold
' the entry state that the digit, sign and operator handlers share. Selecting a row and pressing
' an operator rewrites that row, and Recalcular then rebuilds the derived figures of its section,
' as it also does after row insert, delete and file load. "=" closes a section with a separator
' and a "T" total row, a separate memory log keeps MTotal, and tapes are saved and loaded as
' binary .cal files or printed through PrintDocument1.
Option Explicit On
Option Infer Off
Imports System.IO

Public Class frmCalContable
#Region " Variables Globales "
    ''' <summary>
    ''' True once the decimal key has been pressed for the number being typed. Digits then go after
    ''' the "," instead of before it.
    ''' </summary>
    Dim HayDecimal As Boolean
    ''' <summary>
    ''' Kind of the last input: "NUMS" while a number is being typed, "OPER" after an operator or
    ''' memory key, and empty after a clear. The digit, decimal and sign keys use it to choose
    ''' between extending the display and starting a new number.
    ''' </summary>
    Dim AntIntro
    ''' <summary>
    ''' Bracket toggle. While it is set, operator keys post indented bracket rows and accumulate
    ''' into subTotal instead of Total.
    ''' </summary>
    Dim Parentesis As Boolean
    ''' <summary>
    ''' Running result of the open tape section. "=" writes it to the "T" row and then resets it to
    ''' 0.
    ''' </summary>
    Dim Total As Double
    ''' <summary>
    ''' Running result of the open bracket. It is zeroed when a bracket opens and shown in the entry
    ''' when the bracket closes.
    ''' </summary>
    Dim subTotal As Double
    ''' <summary>
    ''' Sum of the memory log: M+ adds to it, M- subtracts from it and MC clears it. Clearing the
    ''' tape does not touch it.
    ''' </summary>
    Dim MTotal As Double
    ''' <summary>
    ''' When set, each "=" also adds the new total to memory.
    ''' </summary>
    Dim memAut As Boolean

    ''' <summary>
    ''' Bounds for a main-tape entry and for any running result. Passing them stops the calculation
    ''' with a message.
    ''' </summary>
    Const LimiteSuperior As Double = 999999999999
    Const LimiteInferior As Double = -99999999999
    ''' <summary>
    ''' Narrower bounds for a single entry typed inside a bracket. Bracket results are still checked
    ''' against the main bounds.
    ''' </summary>
    Const LimiteParentSup As Double = 9999999
    Const LimiteParentInf As Double = -999999

    ''' <summary>
    ''' padding0 is never assigned, so it keeps the default Padding and is used to reset padding.
    ''' paddingSpc gets a right padding of 50 at load, which pulls bracket amounts left so they
    ''' stand apart from main-tape amounts.
    ''' </summary>
    Dim padding0 As Padding
    Dim paddingSpc As Padding
    
    ''' <summary>
    ''' Set on mouse-down when the click should leave no row selected. The mouse-up handler then
    ''' clears both the selection and the flag.
    ''' </summary>
    Dim quitarSelect As Boolean
    ''' <summary>
    ''' "Num" prints the tape and "Mem" prints the memory log. The two print buttons set it before
    ''' the preview opens.
    ''' </summary>
    Dim docPrint As String
    ''' <summary>
    ''' Whether the running-total column is shown and printed. It is set from the settings dialog.
    ''' </summary>
    Dim Totales As Boolean

    ''' <summary>
    ''' Number of decimal places used to round entries and results. strFormato is the matching
    ''' display pattern, and both are rebuilt together in btnDecimales_Click.
    ''' </summary>
    Dim Decimales As Integer
    Dim strFormato As String
    ''' <summary>
    ''' Set when Enter triggers "=", so that the operator handler appends a total instead of
    ''' rewriting a selected row. That handler clears it again.
    ''' </summary>
    Dim EnterKey As Boolean

    ''' <summary>
    ''' ArchivoActual is the name of the open file, used in the title bar and the save dialog.
    ''' DirectorioActual is the folder the file dialogs open in. Both are filled by splitting the
    ''' chosen path.
    ''' </summary>
    Dim ArchivoActual As String
    Dim DirectorioActual As String
#End Region

#Region " Teclado "

    ''' <summary>
    ''' Maps typed characters to the buttons, so the keyboard drives the same handlers as the mouse.
    ''' Both "," and "." give the decimal key, "V" and "%" give percent, and space toggles the
    ''' bracket.
    ''' </summary>
    Private Sub frmCalContable_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Select Case e.KeyChar
            Case "0"
                btn0.PerformClick()
            Case "1"
                btn1.PerformClick()
            Case "2"
                btn2.PerformClick()
            Case "3"
                btn3.PerformClick()
            Case "4"
                btn4.PerformClick()
            Case "5"
                btn5.PerformClick()
            Case "6"
                btn6.PerformClick()
            Case "7"
                btn7.PerformClick()
            Case "8"
                btn8.PerformClick()
            Case "9"
                btn9.PerformClick()
            Case ",", "."
                btnDecimal.PerformClick()

            Case "+"
                btnOperSuma.PerformClick()
            Case "-"
                btnOperResta.PerformClick()
            Case "*"
                btnOperMultiplica.PerformClick()
            Case "/"
                btnOperDivide.PerformClick()
            Case "V", "v", "%"
                btnOperCiento.PerformClick()

            Case "=", ControlChars.Cr
                ' Enter is flagged so that the total key does not overwrite a selected row.
                If e.KeyChar = ControlChars.Cr Then EnterKey = True
                btnResultado.PerformClick()
            Case "C", "c"
                btnBorrarTotal.PerformClick()
            Case "E", "e"
                btnBorrarNumero.PerformClick()
            ' Backspace and "D" remove the last typed character.
            Case "D", "d", ControlChars.Back
                btnBorrarEntrada.PerformClick()
            Case " "c
                btnParentesis.PerformClick()
            Case "R", "r"
                btnSigno.PerformClick()

            ' Escape only drops the row selection, so the next operator key appends a row instead
            ' of rewriting one.
            Case ChrW(Keys.Escape)
                dgvNumeros.ClearSelection()
            Case "S", "s"
                Close()
        End Select
        dgvNumeros.Focus()
    End Sub
#End Region

#Region " Carga del Formulario "
    ''' <summary>
    ''' Lays out both grids and sets the initial calculator state, then shows the announcement
    ''' dialog modally before the form is used.
    ''' </summary>
    Private Sub frmCalContable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = "CalContable"

        dgvNumeros.Left = 200
        dgvNumeros.Top = 4
        dgvNumeros.Width = 244
        dgvNumeros.Height = 156
        dgvNumeros.ReadOnly = True
        dgvNumeros.AllowUserToAddRows = False
        dgvNumeros.AllowUserToResizeColumns = False
        dgvNumeros.AllowUserToResizeRows = False
        dgvNumeros.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvNumeros.MultiSelect = False
        dgvNumeros.DefaultCellStyle.ForeColor = Color.Blue
        dgvNumeros.BackgroundColor = Color.White
        dgvNumeros.GridColor = Color.White

        ' Main-tape amounts get no padding. paddingSpc is built here and later applied to bracket
        ' rows and to the entry label while a bracket is open.
        dgvNumeros.DefaultCellStyle.Padding = padding0
        paddingSpc = New Padding(0, 0, 50, 0)
        dgvNumeros.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvNumeros.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The tape has three columns: operator text, amount and running total. The running-total
        ' column starts hidden, and the amount column takes its width.
        dgvNumeros.Columns(1).DefaultCellStyle.Format = "N2"
        dgvNumeros.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvNumeros.Columns(2).DefaultCellStyle.Format = "N2"
        dgvNumeros.Columns(2).Visible = False

        dgvNumeros.Columns(1).Width = 200

        dgvMemorias.Left = 15
        dgvMemorias.Top = 4
        dgvMemorias.Width = 144
        dgvMemorias.Height = 156
        dgvMemorias.ReadOnly = True
        dgvMemorias.AllowUserToAddRows = False
        dgvMemorias.AllowUserToResizeColumns = False
        dgvMemorias.AllowUserToResizeRows = False
        dgvMemorias.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvMemorias.MultiSelect = False
        dgvMemorias.DefaultCellStyle.ForeColor = Color.Blue
        dgvMemorias.BackgroundColor = Color.White
        dgvMemorias.GridColor = Color.White

        dgvMemorias.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvMemorias.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMemorias.Columns(1).DefaultCellStyle.Format = "N2"

        DirectorioActual = ""
        ArchivoActual = ""
        EnterKey = False
        strFormato = "#,##0.00"
        Totales = False
        Decimales = 2
        docPrint = "Num"
        memAut = False
        quitarSelect = False
        ' The entry display always keeps a "," separator; "0," means zero with no fraction typed.
        lblNumero.Text = "0,"
        lblTotal.Text = "0,"
        HayDecimal = False
        AntIntro = ""
        Total = 0
        dgvMemorias.ClearSelection()
        dgvNumeros.RowCount = 0
        dgvNumeros.ClearSelection()

        frmCalAnuncio.ShowDialog()

    End Sub
#End Region

#Region " Borrar "
    ''' <summary>
    ''' While no decimal has been typed the display ends in ",". For example, "123," becomes "12,"
    ''' and "12,5" becomes "12,". Two characters or fewer besides the sign, such as "5," or "-5,",
    ''' reset the entry to "0,".
    ''' </summary>
    Private Sub btnBorrarEntrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarEntrada.Click
        If lblNumero.Text.TrimStart("-"c).Length > 2 Then
            If lblNumero.Text.Substring(lblNumero.Text.Length - 1) = "," Then
                lblNumero.Text = lblNumero.Text.Substring(0, lblNumero.Text.Length - 2)
                lblNumero.Text &= ","
            Else
                lblNumero.Text = lblNumero.Text.Substring(0, lblNumero.Text.Length - 1)
            End If
        Else
            lblNumero.Text = "0,"
            HayDecimal = False
            AntIntro = ""
        End If
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' Clears only the number being typed. The tape and the totals stay as they are.
    ''' </summary>
    Private Sub btnBorrarNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarNumero.Click
        lblNumero.Text = "0,"
        HayDecimal = False
        AntIntro = ""
        dgvNumeros.Focus()
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Close()
    End Sub

#End Region

#Region " Direccionales (Borrar)"
    ''' <summary>
    ''' Converts the edited cell's value to Double and writes it back as text formatted with
    ''' strFormato.
    ''' </summary>
    Private Sub dgvNumeros_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNumeros.CellEndEdit
        Dim numero As Double = CType(dgvNumeros.Item(e.ColumnIndex, e.RowIndex).Value, Double)
        dgvNumeros.Item(e.ColumnIndex, e.RowIndex).Value = numero.ToString(strFormato)
    End Sub
#End Region

#Region " Botones "
#Region " Auxiliares "
    ''' <summary>
    ''' Clears the whole tape, the totals, bracket mode and the current file name. The memory log
    ''' and MTotal are kept.
    ''' </summary>
    Private Sub btnBorrarTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarTotal.Click
        lblNumero.Text = "0,"
        lblTotal.Text = "0,"
        Parentesis = False
        lblNumero.Padding = padding0
        HayDecimal = False
        AntIntro = ""
        subTotal = 0
        Total = 0
        ArchivoActual = ""
        DirectorioActual = ""
        Text = "CalContable"
        dgvNumeros.RowCount = 0
        dgvNumeros.ClearSelection()
        dgvNumeros.Focus()

    End Sub

    ''' <summary>
    ''' Opening a bracket zeroes subTotal and indents the entry. Closing it puts subTotal into the
    ''' entry, so the next operator key posts the bracket result as one main-tape row; Recalcular
    ''' treats that row as the one that closes the bracket.
    ''' </summary>
    Private Sub btnParentesis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentesis.Click
        If Parentesis Then
            Parentesis = False
            lblNumero.Padding = padding0
            lblNumero.Text = CType(subTotal, String)
        Else
            Parentesis = True
            lblNumero.Padding = paddingSpc
            subTotal = 0
        End If
        dgvNumeros.Focus()
    End Sub
#End Region

#Region " Números "
    ''' <summary>
    ''' Starting a number with the decimal key gives "0,". During a number the digits already typed
    ''' are kept, and further digits go after the ",".
    ''' </summary>
    Private Sub btnDecimal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecimal.Click
        If AntIntro <> "NUMS" Then lblNumero.Text = "0,"
        HayDecimal = True
        AntIntro = "NUMS"
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' Builds the entry as text around a single ",". Before the decimal key a digit goes in front
    ''' of the comma; after it, the digit is appended. For example, "5," then 3 gives "53,", and
    ''' then the decimal key and 7 give "53,7".
    ''' </summary>
    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn9.Click, btn8.Click, btn7.Click, btn6.Click, btn5.Click, btn4.Click, btn3.Click, btn2.Click, btn1.Click
        Dim dato As Button = CType(sender, Button)
        ' After an operator key the display holds a plain number such as "12", so a comma is
        ' restored before the text is split.
        If lblNumero.Text.IndexOf(",") = -1 Then lblNumero.Text &= ","
        Dim comDec As Integer

        If AntIntro <> "NUMS" Then
            ' A first digit of 0 leaves "0," and does not mark a number as started, so leading
            ' zeros are dropped.
            If dato.Text = "0" Then
                lblNumero.Text = "0,"
                Exit Sub
            Else
                ' Any other first digit starts from a bare ",", which the steps below turn into
                ' the digit followed by the comma.
                lblNumero.Text = ","
                HayDecimal = False
            End If
        End If

        If HayDecimal Then
            lblNumero.Text &= dato.Text
        Else
            ' The text before the comma is kept and the digit plus a new comma is appended, so
            ' "12," becomes "123,".
            comDec = lblNumero.Text.IndexOf(",")
            lblNumero.Text = lblNumero.Text.Substring(0, comDec)
            lblNumero.Text &= dato.Text & ","
        End If
        AntIntro = "NUMS"
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' The sign can only be flipped while a number is being typed. It adds or removes a leading
    ''' "-".
    ''' </summary>
    Private Sub btnSigno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSigno.Click
        If AntIntro = "NUMS" Then
            If lblNumero.Text.Substring(0, 1) <> "-" Then
                lblNumero.Text = "-" & lblNumero.Text
            Else
                lblNumero.Text = lblNumero.Text.Remove(0, 1)
            End If
        End If
        dgvNumeros.Focus()
    End Sub
#End Region

#Region " Operadores "
    ''' <summary>
    ''' Handles every operator key and "=". With no row selected, it applies the entry to Total or
    ''' subTotal and appends a row. With a row selected, it rewrites that row's operator and amount
    ''' and lets Recalcular redo the totals. Clicking a row copies its amount into the entry, so the
    ''' user types the new amount and presses an operator.
    ''' </summary>
    Private Sub btnOperSuma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOperSuma.Click, btnOperResta.Click, btnOperMultiplica.Click, btnOperDivide.Click, btnOperCiento.Click, btnResultado.Click
        Dim dato As Button = CType(sender, Button)
        Dim oper As String = ""
        Dim indFila As Integer = -1
        Dim indFT As Integer
        ' This local hides the bracket toggle, so the selected row's mode set below holds for this
        ' key alone and the toggle stays as the user left it.
        Dim Parentesis As Boolean = Me.Parentesis

        ' A selected row is rewritten, unless the key press was Enter.
        If dgvNumeros.SelectedRows.Count > 0 And Not EnterKey Then
            ' indFila stays -1 for a plain append. From here on, indFila >= 0 means the running
            ' totals are not changed directly.
            indFila = dgvNumeros.CurrentCell.RowIndex
        End If

        ' The selected row decides bracket mode, so editing a "(" row keeps it inside its bracket
        ' whatever the toggle says, and editing a main-tape row keeps it out.
        If indFila >= 0 Then
            If dgvNumeros.Item(0, indFila).Value.ToString.Substring(0, 1) = "(" Then
                Parentesis = True
            Else
                Parentesis = False
            End If
        End If
        EnterKey = False

        ' A zero entry posts nothing: the tape scrolls to its end and the selection is dropped.
        ' This also blocks "=" while the entry shows zero.
        Dim numero As Double = Convert.ToDouble(lblNumero.Text)
        If numero = 0 Then
            If dgvNumeros.RowCount > 0 Then
                dgvNumeros.FirstDisplayedScrollingRowIndex = dgvNumeros.RowCount - 1
            End If
            dgvNumeros.ClearSelection()
            dgvNumeros.Focus()
            Exit Sub
        Else
            ' FormatNumber rounds to Decimales places, so 3.456 becomes 3.46 with two places. The
            ' rounded value goes back to the display without a trailing comma, which the digit
            ' handler restores.
            numero = FormatNumber(numero, Decimales)
            lblNumero.Text = numero.ToString
        End If

        Dim VarTot As Double
        If Parentesis Then
            ' A bracket entry is checked against the bracket bounds. If it fails, the entry is
            ' cleared and AntIntro becomes "OPER", and no row is added.
            If numero > LimiteParentSup Or numero < LimiteParentInf Then
                MsgBox("El Número está fuera de los Limites")
                lblNumero.Text = "0,"
                AntIntro = "OPER"
                dgvNumeros.ClearSelection()
                dgvNumeros.Focus()
                Exit Sub
            Else
                VarTot = subTotal
            End If
        Else
            If numero > LimiteSuperior Or numero < LimiteInferior Then
                MsgBox("El Número está fuera de los Limites")
                lblNumero.Text = "0,"
                AntIntro = "OPER"
                dgvNumeros.ClearSelection()
                dgvNumeros.Focus()
                Exit Sub
            Else
                ' VarTot is a working copy, so the running total is replaced only after the result
                ' passes its bounds check below.
                VarTot = Total
            End If
        End If

        Select Case dato.Text
            Case "+"
                ' When a row is being rewritten, only the operator is recorded; VarTot is left for
                ' Recalcular.
                If indFila < 0 Then VarTot += numero
                oper = "+"
                If Parentesis Then oper = "(" & oper
            Case "-"
                If indFila < 0 Then VarTot -= numero
                oper = "-"
                If Parentesis Then oper = "(" & oper
            Case "*"
                If indFila < 0 Then VarTot *= numero
                oper = "x"
                If Parentesis Then oper = "(" & oper
            Case "/"
                If numero <> 0 Then
                    If indFila < 0 Then VarTot /= numero
                    oper = "/"
                    If Parentesis Then oper = "(" & oper
                End If
            Case "%"
                ' Percent replaces the running value with that share of it. For example, 200
                ' followed by 15 % gives 30.
                If indFila < 0 Then VarTot = VarTot * numero / 100
                oper = "%"
                If Parentesis Then oper = "(" & oper
            Case "="
                ' "=" does nothing inside a bracket; the bracket has to be closed first.
                If Parentesis Then
                    AntIntro = "OPER"
                    dgvNumeros.ClearSelection()
                    dgvNumeros.Focus()
                    Exit Sub
                Else
                    oper = "="
                End If
        End Select

        ' The result is rounded the same way as the entry before its bounds check.
        VarTot = FormatNumber(VarTot, Decimales)
        If Parentesis Then
            ' Bracket results are checked against the main-tape bounds. If a result is over them,
            ' nothing is posted and subTotal keeps its value.
            If VarTot > LimiteSuperior Or VarTot < LimiteInferior Then
                MsgBox("Se han sobrepasado los Límites de la Cuenta")
                AntIntro = "OPER"
                dgvNumeros.ClearSelection()
                dgvNumeros.Focus()
                Exit Sub
            Else
                If indFila < 0 Then subTotal = VarTot
            End If
        Else
            ' On the main tape an over-limit result is discarded. oper becomes "=", so the branch
            ' below closes the section with the Total from before this key, provided the tape has
            ' rows and does not already end in a total.
            If VarTot > LimiteSuperior Or VarTot < LimiteInferior Then
                MsgBox("Se han sobrepasado los Límites de la Cuenta")
                oper = "="
                dgvNumeros.ClearSelection()
                dgvNumeros.Focus()
            Else
                If indFila < 0 Then Total = VarTot
            End If
        End If

        If Parentesis Then
            If indFila >= 0 Then
                indFT = indFila
            Else
                dgvNumeros.Rows.Add()
                indFT = dgvNumeros.RowCount - 1
            End If

            ' Bracket rows are red for subtraction or a non-positive amount and get paddingSpc so
            ' they sit indented. They never carry a running total in column 2.
            If (oper = "(-") Or (numero <= 0) Then
                dgvNumeros.Rows(indFT).Cells(0).Style.ForeColor = Color.Red
                dgvNumeros.Rows(indFT).Cells(1).Style.ForeColor = Color.Red
            Else
                dgvNumeros.Rows(indFT).Cells(0).Style.ForeColor = Color.Blue
                dgvNumeros.Rows(indFT).Cells(1).Style.ForeColor = Color.Blue
            End If

            dgvNumeros.Rows(indFT).Cells(1).Style.Padding = paddingSpc

            dgvNumeros.Item(0, indFT).Value = oper
            dgvNumeros.Item(1, indFT).Value = numero

            If indFila >= 0 Then
                Recalcular(indFila)
            Else
                dgvNumeros.FirstDisplayedScrollingRowIndex = indFT
            End If

        Else
            If oper = "=" Then
                ' No total is written on an empty tape or directly after a "T" row, so pressing
                ' "=" twice adds only one total.
                If dgvNumeros.RowCount = 0 Then
                    AntIntro = "OPER"
                    dgvNumeros.ClearSelection()
                    dgvNumeros.Focus()
                    Exit Sub
                End If

                If dgvNumeros.RowCount > 0 Then
                    indFT = dgvNumeros.RowCount - 1
                    If dgvNumeros.Item(0, indFT).Value.ToString.Substring(0, 1) = "T" Then
                        AntIntro = "OPER"
                        dgvNumeros.ClearSelection()
                        dgvNumeros.Focus()
                        Exit Sub
                    End If
                End If

                ' Closing writes two rows: a "=" separator whose amount columns hold text, and a
                ' green "T" row that holds Total in both amount columns. Because of the
                ' separator's text, other code checks the operator before it converts an amount.
                dgvNumeros.Rows.Add()
                indFT = dgvNumeros.RowCount - 1
                dgvNumeros.Item(0, indFT).Value = oper
                dgvNumeros.Item(1, indFT).Value = "=============="
                dgvNumeros.Item(2, indFT).Value = "=============="

                dgvNumeros.Rows.Add()
                indFT = dgvNumeros.RowCount - 1
                dgvNumeros.Rows(indFT).DefaultCellStyle.ForeColor = Color.Green

                dgvNumeros.Rows(indFT).Cells(1).Style.Padding = padding0

                dgvNumeros.Item(0, indFT).Value = "T"
                dgvNumeros.Item(1, indFT).Value = Total
                dgvNumeros.Item(2, indFT).Value = Total
                dgvNumeros.FirstDisplayedScrollingRowIndex = indFT

                ' The total stays in the display so it can be used as the next entry or sent to
                ' memory, and the section totals restart from 0.
                lblNumero.Text = CType(Total, String)

                VarTot = 0
                subTotal = 0
                Total = 0

                ' With automatic memory on, M+ adds the displayed total to memory.
                If memAut Then btnMemSuma.PerformClick()
            Else

                If indFila >= 0 Then
                    indFT = indFila
                Else
                    dgvNumeros.Rows.Add()
                    indFT = dgvNumeros.RowCount - 1
                End If

                ' Main-tape rows are red for subtraction or a negative amount.
                If (oper = "-") Or (numero < 0) Then
                    dgvNumeros.Rows(indFT).Cells(0).Style.ForeColor = Color.Red
                    dgvNumeros.Rows(indFT).Cells(1).Style.ForeColor = Color.Red
                Else
                    dgvNumeros.Rows(indFT).Cells(0).Style.ForeColor = Color.Blue
                    dgvNumeros.Rows(indFT).Cells(1).Style.ForeColor = Color.Blue
                End If

                dgvNumeros.Rows(indFT).Cells(1).Style.Padding = padding0

                dgvNumeros.Item(0, indFT).Value = oper
                dgvNumeros.Item(1, indFT).Value = numero

                ' Only an appended row gets its running total here. A rewritten row gets it from
                ' Recalcular, along with every later row of its section.
                If indFila < 0 Then
                    If Total < 0 Then
                        dgvNumeros.Rows(indFT).Cells(2).Style.ForeColor = Color.Red
                    Else
                        dgvNumeros.Rows(indFT).Cells(2).Style.ForeColor = Color.Blue
                    End If

                    dgvNumeros.Item(2, indFT).Value = Total
                End If

                If indFila >= 0 Then
                    Recalcular(indFila)
                Else
                    dgvNumeros.FirstDisplayedScrollingRowIndex = indFT
                End If
            End If
        End If

        If Parentesis Then
            ' lblTotal follows the running result of whichever tape is being worked on.
            lblTotal.Text = Format(subTotal, strFormato)
        Else
            lblTotal.Text = Format(Total, strFormato)
        End If

        ' AntIntro "OPER" makes the next digit start a new number.
        AntIntro = "OPER"
        dgvNumeros.ClearSelection()
        dgvNumeros.Focus()
    End Sub


    ''' <summary>
    ''' Copies the selected row's amount as text, or the entry if no row is selected. A trailing ","
    ''' from the entry format is dropped, so "12," is copied as "12".
    ''' </summary>
    Private Sub btnCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopiar.Click
        Dim copia

        If dgvNumeros.SelectedRows.Count > 0 Then
            copia = dgvNumeros.Item(1, dgvNumeros.SelectedRows(0).Index).Value
            If copia.ToString.Substring(copia.ToString.Length - 1, 1) = "," Then
                copia = copia.ToString.Substring(0, copia.ToString.Length - 1)
            End If
            My.Computer.Clipboard.SetText(copia)
        Else
            If lblNumero.Text.Substring(lblNumero.Text.Length - 1, 1) = "," Then
                copia = lblNumero.Text.Substring(0, lblNumero.Text.Length - 1)
            Else
                copia = lblNumero.Text
            End If
            My.Computer.Clipboard.SetText(copia)
        End If
        dgvNumeros.ClearSelection()
        dgvNumeros.Focus()
    End Sub
#End Region

#Region " Archivo "
    ''' <summary>
    ''' Reads a text format: a header line, which is skipped, then two lines per row, operator and
    ''' then amount, placed as text in columns 0 and 1. Reading stops at end of file or at an empty
    ''' line, because in VB a String compared with Nothing is equal when it is empty. Rows starting
    ''' with "=" are green, "-" rows are red and the rest are blue.
    ''' </summary>
    Private Sub CargarArchivo(ByVal Archivo As String)
        Dim stream As New FileStream(Archivo, FileMode.Open)
        Dim sr As New StreamReader(stream)

        Dim strinp As String
        Dim strtmp As String
        Dim fila As Integer = 0

        strinp = sr.ReadLine 'Cal.V2
        strinp = sr.ReadLine
        Do Until strinp = Nothing
            dgvNumeros.Rows.Add()
            strtmp = strinp.Substring(0, 1)
            If strtmp = "=" Then
                dgvNumeros.Rows(dgvNumeros.RowCount - 1).DefaultCellStyle.ForeColor = Color.Green
            Else
                If strtmp = "-" Then
                    dgvNumeros.Rows(dgvNumeros.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                Else
                    dgvNumeros.Rows(dgvNumeros.RowCount - 1).DefaultCellStyle.ForeColor = Color.Blue
                End If
            End If

            dgvNumeros.Item(0, fila).Value = strinp
            strinp = sr.ReadLine
            dgvNumeros.Item(1, fila).Value = strinp
            fila += 1
            strinp = sr.ReadLine
        Loop

        sr.Close()
        stream.Close()
    End Sub

    ''' <summary>
    ''' Writes a "Cal.V2" header line, then the operator and amount cells of each row as two lines.
    ''' </summary>
    Private Sub GrabarArchivo(ByVal Archivo As String)
        Dim stream As New FileStream(Archivo, FileMode.Create)
        Dim sw As New StreamWriter(stream)

        Dim fila As Integer

        If dgvNumeros.RowCount = 0 Then Exit Sub

        sw.WriteLine("Cal.V2")

        For fila = 0 To dgvNumeros.RowCount - 1
            sw.WriteLine(dgvNumeros.Item(0, fila).Value)
            sw.WriteLine(dgvNumeros.Item(1, fila).Value)
        Next

        sw.Close()
        stream.Close()
    End Sub

    ''' <summary>
    ''' Reads the binary format written by GrabarArchivoBin: a header string, which is skipped, then
    ''' for each row an operator string followed by a Double amount, or by a text string for a "="
    ''' separator. Only operators and amounts are stored, so Recalcular(-1) then rebuilds every
    ''' running total, every "T" amount and the open Total and subTotal.
    ''' </summary>
    Private Sub CargarArchivoBin(ByVal Archivo As String)
        Dim stream As FileStream = Nothing
        Dim br As BinaryReader
        Dim numero As Double
        Dim fila As Integer
        Dim strTexto As String
        Dim strOper As String

        Try
            stream = New FileStream(Archivo, FileMode.Open)
            br = New BinaryReader(stream)
            dgvNumeros.RowCount = 0
            Total = 0
            subTotal = 0
            fila = 0

            strTexto = br.ReadString 'Cal.V2

            Do While stream.Position < stream.Length

                strOper = br.ReadString
                ' Bracket rows are indented with paddingSpc and colored by operator alone.
                If strOper.Substring(0, 1) = "(" Then
                    numero = br.ReadDouble
                    dgvNumeros.Rows.Add()
                    fila = dgvNumeros.RowCount - 1
                    dgvNumeros.Item(0, fila).Value = strOper
                    dgvNumeros.Item(1, fila).Value = numero
                    If strOper = "(-" Then
                        dgvNumeros.Rows(fila).DefaultCellStyle.ForeColor = Color.Red
                    Else
                        dgvNumeros.Rows(fila).DefaultCellStyle.ForeColor = Color.Blue
                    End If

                    dgvNumeros.Rows(fila).Cells(1).Style.Padding = paddingSpc

                Else
                    If strOper = "=" Then
                        ' A separator's amount is text and goes to both amount columns, as in the
                        ' operator handler.
                        strTexto = br.ReadString
                        dgvNumeros.Rows.Add()
                        fila = dgvNumeros.RowCount - 1
                        dgvNumeros.Item(0, fila).Value = strOper
                        dgvNumeros.Item(1, fila).Value = strTexto
                        dgvNumeros.Item(2, fila).Value = strTexto
                    Else
                        numero = br.ReadDouble
                        dgvNumeros.Rows.Add()
                        fila = dgvNumeros.RowCount - 1
                        dgvNumeros.Item(0, fila).Value = strOper
                        dgvNumeros.Item(1, fila).Value = numero
                    End If

                    ' "T" rows are green and "-" rows red, matching the colors the operator
                    ' handler uses.
                    If strOper = "T" Then
                        dgvNumeros.Rows(fila).DefaultCellStyle.ForeColor = Color.Green
                    Else
                        If strOper = "-" Then
                            dgvNumeros.Rows(fila).DefaultCellStyle.ForeColor = Color.Red
                        Else
                            dgvNumeros.Rows(fila).DefaultCellStyle.ForeColor = Color.Blue
                        End If
                    End If

                    dgvNumeros.Rows(fila).Cells(1).Style.Padding = padding0

                End If

            Loop
            br.Close()
            stream.Close()
            Recalcular(-1)
            dgvNumeros.FirstDisplayedScrollingRowIndex = fila
            dgvNumeros.ClearSelection()
            dgvNumeros.Focus()
        Catch ex As Exception
            ' On any exception the partly loaded tape is dropped and the state is reset as in
            ' btnBorrarTotal, including the file name and the title.
            If stream IsNot Nothing Then stream.Close()
            MsgBox("Se ha producido un Error al Cargar el Archivo")
            lblNumero.Text = "0,"
            lblTotal.Text = "0,"
            Parentesis = False
            lblNumero.Padding = padding0
            HayDecimal = False
            AntIntro = ""
            subTotal = 0
            Total = 0
            ArchivoActual = ""
            DirectorioActual = ""
            Text = "CalContable"
            dgvNumeros.RowCount = 0
            dgvNumeros.ClearSelection()
            dgvNumeros.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header with BinaryWriter, then column 0 and column 1 of each row. The cell values
    ''' are Objects, so the late-bound Write picks its overload from the runtime type: operators and
    ''' separator text become length-prefixed strings and Double amounts become eight-byte Doubles,
    ''' which is the layout CargarArchivoBin reads back. Column 2 is not saved.
    ''' </summary>
    Private Sub GrabarArchivoBin(ByVal Archivo As String)
        If dgvNumeros.RowCount = 0 Then Exit Sub

        Dim stream As FileStream
        Dim bw As BinaryWriter
        Dim fila As Integer

        Try
            stream = New FileStream(Archivo, FileMode.Create)
            bw = New BinaryWriter(stream)

            bw.Write("Cal.V2")

            For fila = 0 To dgvNumeros.RowCount - 1
                bw.Write(dgvNumeros.Item(0, fila).Value)
                bw.Write(dgvNumeros.Item(1, fila).Value)
            Next

            bw.Close()
            stream.Close()
        Catch ex As Exception
            MsgBox("Se ha producido un Error al Guardar el Archivo")
            Text = "CalContable"
        End Try
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' Recomputes the figures derived from row data for one tape section: the amount of each row
    ''' that closes a bracket, the running totals in column 2 and the "T" row. fila may name any row
    ''' of the section, and a negative fila recomputes the whole tape section by section.
    ''' </summary>
    Private Sub Recalcular(ByVal fila As Integer)
        Dim TodaLaCinta As Boolean = False
        Dim P_Subtotal As Double = 0
        Dim P_Total As Double = 0
        Dim PEntrada As Boolean = False
        Dim PFila As Boolean = False
        Dim FinTotal As Boolean = False
        Dim maxFila As Integer
        Dim num As Double
        Dim i, ffd As Integer
        Dim oper, oper2

        maxFila = dgvNumeros.RowCount - 1
        If maxFila < 0 Then Exit Sub

        ' Out-of-range indexes are clamped, so a caller may pass the index of a last row that was
        ' just removed.
        If fila > maxFila Then fila = maxFila
        If fila < 0 Then
            fila = 0
            TodaLaCinta = True
        End If

        ' Walks back to the row after the nearest "T" above, which is where the section starts.
        ' With a "T" at row 2, fila 4 gives ffd 3; with no "T" above, ffd is 0.
        ffd = fila + 1
        For i = fila To 0 Step -1
            If dgvNumeros.Item(0, i).Value.ToString.Substring(0, 1) = "T" Then Exit For
            ffd = i
        Next i

        For i = ffd To maxFila
            ' Bracket rows fold into P_Subtotal, which starts at 0, so a bracket that begins with
            ' "(x", "(/" or "(%" stays at 0.
            If dgvNumeros.Item(0, i).Value.ToString.Substring(0, 1) = "(" Then
                PFila = True
                num = CDbl(dgvNumeros.Item(1, i).Value)
                oper = dgvNumeros.Item(0, i).Value
                If oper = "(+" Then
                    P_Subtotal += num
                Else
                    If oper = "(-" Then
                        P_Subtotal -= num
                    Else
                        If oper = "(x" Then
                            P_Subtotal *= num
                        Else
                            If oper = "(/" Then
                                If num <> 0 Then P_Subtotal /= num
                            Else
                                If oper = "(%" Then
                                    P_Subtotal = P_Subtotal * num / 100
                                End If
                            End If
                        End If
                    End If
                End If

                ' Rounding after each step keeps the recomputed figures equal to those the
                ' operator handler produced key by key.
                P_Subtotal = FormatNumber(P_Subtotal, Decimales)
            Else
                ' The bracket closes into this plain row, so its own stored amount is overwritten
                ' by the bracket result before it is applied. A "=" separator keeps its text.
                If PFila And dgvNumeros.Item(0, i).Value <> "=" Then
                    PFila = False
                    dgvNumeros.Item(1, i).Value = P_Subtotal
                    P_Subtotal = 0
                End If

                ' Each plain row applies its operator to P_Total. A zero divisor is skipped, and
                ' that row's running total is left as it was.
                PEntrada = False
                oper2 = dgvNumeros.Item(0, i).Value
                If oper2 = "+" Then
                    num = CDbl(dgvNumeros.Item(1, i).Value)
                    P_Total += num
                    PEntrada = True
                Else
                    If oper2 = "-" Then
                        num = CDbl(dgvNumeros.Item(1, i).Value)
                        P_Total -= num
                        PEntrada = True
                    Else
                        If oper2 = "x" Then
                            num = CDbl(dgvNumeros.Item(1, i).Value)
                            P_Total *= num
                            PEntrada = True
                        Else
                            If oper2 = "/" Then
                                num = CDbl(dgvNumeros.Item(1, i).Value)
                                If num <> 0 Then
                                    P_Total /= num
                                    PEntrada = True
                                End If
                            Else
                                If oper2 = "%" Then
                                    num = CDbl(dgvNumeros.Item(1, i).Value)
                                    P_Total = P_Total * num / 100
                                    PEntrada = True
                                Else
                                    ' A "T" row takes the section total. For a single section the
                                    ' pass stops here. For the whole tape, P_Total restarts at 0
                                    ' for the next section unless this was the last row.
                                    If oper2 = "T" Then
                                        dgvNumeros.Item(1, i).Value = P_Total
                                        dgvNumeros.Item(2, i).Value = P_Total
                                        If Not TodaLaCinta Then
                                            FinTotal = True
                                            Exit For
                                        Else
                                            If i = maxFila Then
                                                FinTotal = True
                                                Exit For
                                            End If
                                            P_Total = 0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                P_Total = FormatNumber(P_Total, Decimales)

                ' Only rows that changed P_Total get a running total and a color; separator and
                ' total rows are left alone.
                If PEntrada Then
                    If P_Total < 0 Then
                        dgvNumeros.Rows(i).Cells(2).Style.ForeColor = Color.Red
                    Else

                        dgvNumeros.Rows(i).Cells(2).Style.ForeColor = Color.Blue
                    End If
                    dgvNumeros.Item(2, i).Value = P_Total
                End If
            End If
        Next i

        ' If a "T" ended the pass, the section was a closed one, so Total and subTotal change only
        ' when no "T" was reached.
        If Not FinTotal Then
            Total = P_Total
            subTotal = P_Subtotal
        End If

    End Sub

    ''' <summary>
    ''' Separator and total rows cannot be selected. Entering one clears the selection, and
    ''' quitarSelect makes the mouse-up clear it again.
    ''' </summary>
    Private Sub dgvNumeros_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvNumeros.CellEnter
        If dgvNumeros.Item(0, e.RowIndex).Value = "=" Or dgvNumeros.Item(0, e.RowIndex).Value = "T" Then
            quitarSelect = True
            dgvNumeros.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' A click copies the row's amount into the entry so that an operator key can rewrite the row
    ''' with it; "=" rows are skipped because their amount is text. When the clicked row is already
    ''' the selected one, quitarSelect is set so the mouse-up clears the selection.
    ''' </summary>
    Private Sub dgvNumeros_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvNumeros.CellMouseDown
        If dgvNumeros.Item(0, e.RowIndex).Value <> "=" Then lblNumero.Text = CType(dgvNumeros.Item(1, e.RowIndex).Value, String)
        If dgvNumeros.Item(0, e.RowIndex).Value = "=" Or dgvNumeros.Item(0, e.RowIndex).Value = "T" Then
            quitarSelect = True
            dgvNumeros.ClearSelection()
        End If

        If dgvNumeros.SelectedRows.Count > 0 Then
            If dgvNumeros.SelectedRows(0).Index = e.RowIndex Then quitarSelect = True
        End If
    End Sub

    Private Sub dgvNumeros_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvNumeros.CellMouseUp
        If quitarSelect Then
            quitarSelect = False
            dgvNumeros.ClearSelection()
        End If
    End Sub
#End Region

#Region " Imprimir "
    ''' <summary>
    ''' Printing the memory log needs at least one entry. The shared PrintDocument1 prints whichever
    ''' list docPrint names.
    ''' </summary>
    Private Sub btnImpMemorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpMemorias.Click
        If dgvMemorias.RowCount = 0 Then
            MsgBox("No se puede Imprimir. La Cuenta de Memorias está vacia.")
            Exit Sub
        End If

        docPrint = "Mem"

        PrintPreviewDialog1.Document = PrintDocument1

        PrintPreviewDialog1.ShowDialog()
        dgvNumeros.Focus()
    End Sub

    Private Sub btnImpNumeros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpNumeros.Click
        If dgvNumeros.RowCount = 0 Then
            MsgBox("No se puede Imprimir. La Cuenta está vacia.")
            Exit Sub
        End If

        docPrint = "Num"

        PrintPreviewDialog1.Document = PrintDocument1

        PrintPreviewDialog1.ShowDialog()
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' ContFilas is the row to resume from and ContPaginas the page being printed. Both carry over
    ''' between PrintPage calls and are reset after the last page, so each preview or print starts
    ''' from the first row.
    ''' </summary>
    Dim ContFilas As Integer 'Contador de Filas
    Dim ContPaginas As Integer 'Contador de Paginas

    ''' <summary>
    ''' Draws one page: a frame around the margins, a page number, then rows from ContFilas until
    ''' the drawing position passes the bottom margin.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim fuente As New Font("Verdana", 10)
        Dim p As Integer
        Dim l As Integer
        Dim derecho As Integer
        Dim izquierdo As Integer
        Dim superior As Integer
        Dim inferior As Integer

        With PrintDocument1.DefaultPageSettings.Margins
            izquierdo = .Left
            derecho = .Right
            superior = .Top
            inferior = .Bottom
        End With

        Dim anchoPagina As Integer
        Dim altoPagina As Integer

        With PrintDocument1.DefaultPageSettings.PaperSize
            anchoPagina = .Width - izquierdo - derecho
            altoPagina = .Height - superior - inferior
        End With

        Dim printRectangulo As New Rectangle(izquierdo, superior, anchoPagina, altoPagina)
        e.Graphics.DrawRectangle(Pens.Black, printRectangulo)

        ' Drawing right to left from a point makes amounts drawn at the same x line up on their
        ' right side.
        Dim formatoDer As New StringFormat
        With formatoDer
            .FormatFlags = StringFormatFlags.DirectionRightToLeft
        End With

        Dim medida As SizeF
        medida = e.Graphics.MeasureString("99", fuente)
        ' Line height is one and a half times the font's text height.
        Dim altoTexto As Integer = CInt(medida.Height * 1.5)
        Dim numero As String = ""
        Dim opera As String = ""
        Dim strTotal As String = ""


        ContPaginas = ContPaginas + 1
        e.Graphics.DrawString("Pag. " & ContPaginas, fuente, Brushes.Black, 650, superior)

        If docPrint = "Num" Then
            p = superior
            If dgvNumeros.RowCount > 0 Then
                For l = ContFilas To dgvNumeros.RowCount - 1
                    ' Separator rows hold text and are printed as they are; other rows are
                    ' formatted with strFormato.
                    If dgvNumeros.Item(0, l).Value.ToString.Substring(0, 1) = "=" Then
                        opera = CType(dgvNumeros.Item(0, l).Value, String)
                        numero = CType(dgvNumeros.Item(1, l).Value, String)
                        strTotal = CType(dgvNumeros.Item(2, l).Value, String)
                    Else
                        opera = CType(dgvNumeros.Item(0, l).Value, String)
                        numero = Format(dgvNumeros.Item(1, l).Value, strFormato)
                        strTotal = Format(dgvNumeros.Item(2, l).Value, strFormato)
                    End If
                    e.Graphics.DrawString(opera, fuente, Brushes.Black, izquierdo, p)
                    ' Bracket amounts end 50 units further left than main-tape amounts, like the
                    ' indented rows in the grid.
                    If opera.Substring(0, 1) = "(" Then
                        e.Graphics.DrawString(numero, fuente, Brushes.Black, izquierdo + 200, p, formatoDer)
                    Else
                        e.Graphics.DrawString(numero, fuente, Brushes.Black, izquierdo + 250, p, formatoDer)
                    End If

                    If Totales Then e.Graphics.DrawString(strTotal, fuente, Brushes.Black, izquierdo + 450, p, formatoDer)

                    p += altoTexto

                    ' A blank line follows each total.
                    If dgvNumeros.Item(0, l).Value.ToString.Substring(0, 1) = "T" Then p += altoTexto
                    ' A page break records the next row in ContFilas and asks for another page.
                    If p > (altoPagina + superior) Then
                        ContFilas = l + 1
                        e.HasMorePages = True
                        Exit Sub
                    End If
                Next
            End If
        Else
            p = superior
            If dgvMemorias.RowCount > 0 Then
                For l = ContFilas To dgvMemorias.RowCount - 1
                    opera = CType(dgvMemorias.Item(0, l).Value, String)
                    numero = Format(dgvMemorias.Item(1, l).Value, strFormato)
                    e.Graphics.DrawString(opera, fuente, Brushes.Black, izquierdo, p)
                    e.Graphics.DrawString(numero, fuente, Brushes.Black, izquierdo + 250, p, formatoDer)
                    p += altoTexto
                    If p > (altoPagina + superior) Then
                        ContFilas = l + 1
                        e.HasMorePages = True
                        Exit Sub
                    End If
                Next
                ' The memory footer needs two more lines, for the separator and the MT total. If
                ' they do not fit, ContFilas is set one past the last row, so the next page skips
                ' the loop and prints only the footer.
                If p > (altoPagina + superior - altoTexto - altoTexto) Then
                    ContFilas = l + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
                e.Graphics.DrawString("=", fuente, Brushes.Black, izquierdo, p)
                e.Graphics.DrawString("===============", fuente, Brushes.Black, izquierdo + 250, p, formatoDer)
                p += altoTexto
                numero = Format(MTotal, strFormato)
                e.Graphics.DrawString("MT", fuente, Brushes.Black, izquierdo, p)
                e.Graphics.DrawString(numero, fuente, Brushes.Black, izquierdo + 250, p, formatoDer)
            End If
        End If

        ' The last page resets both counters for the next print run.
        e.HasMorePages = False
        ContFilas = 0
        ContPaginas = 0
    End Sub

#End Region

#Region " Memorias "
    ''' <summary>
    ''' Adds the entry to MTotal and logs it as a blue "M+" row. A zero entry is ignored, but
    ''' AntIntro is still set, so the next digit starts a new number.
    ''' </summary>
    Private Sub btnMemSuma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemSuma.Click
        AntIntro = "OPER"
        Dim numero As Double = Convert.ToDouble(lblNumero.Text)

        If numero = 0 Then
            Exit Sub
        End If

        MTotal += numero

        dgvMemorias.Rows.Add()
        Dim fila As Integer = dgvMemorias.RowCount - 1
        dgvMemorias.Rows(fila).DefaultCellStyle.ForeColor = Color.Blue
        dgvMemorias.Item(0, fila).Value = "M+"
        dgvMemorias.Item(1, fila).Value = numero
        dgvMemorias.FirstDisplayedScrollingRowIndex = fila
        dgvMemorias.ClearSelection()
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' Subtracts the entry from MTotal and logs it as a red "M-" row. The logged amount keeps its
    ''' own sign.
    ''' </summary>
    Private Sub btnMemResta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemResta.Click
        AntIntro = "OPER"
        Dim numero As Double = Convert.ToDouble(lblNumero.Text)

        If numero = 0 Then
            Exit Sub
        End If

        MTotal -= numero

        dgvMemorias.Rows.Add()
        Dim fila As Integer = dgvMemorias.RowCount - 1
        dgvMemorias.Rows(fila).DefaultCellStyle.ForeColor = Color.Red
        dgvMemorias.Item(0, fila).Value = "M-"
        dgvMemorias.Item(1, fila).Value = numero
        dgvMemorias.FirstDisplayedScrollingRowIndex = fila
        dgvMemorias.ClearSelection()
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' Shows MTotal, formatted with strFormato, as the entry. AntIntro "OPER" makes the next digit
    ''' replace it.
    ''' </summary>
    Private Sub btnMemMR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemMR.Click
        lblNumero.Text = Format(MTotal, strFormato)
        AntIntro = "OPER"
        dgvMemorias.ClearSelection()
        dgvNumeros.Focus()
    End Sub

    Private Sub btnMemMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemMC.Click
        MTotal = 0
        AntIntro = "OPER"
        dgvMemorias.RowCount = 0
        dgvMemorias.ClearSelection()
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' The memory log never keeps a selection.
    ''' </summary>
    Private Sub dgvMemorias_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvMemorias.CellMouseDown
        dgvMemorias.ClearSelection()
    End Sub

    Private Sub dgvMemorias_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvMemorias.CellMouseUp
        dgvMemorias.ClearSelection()
    End Sub
#End Region

#Region " Archivo "
    ''' <summary>
    ''' Deletes the selected row unless it is a "T" or "=" row, then recomputes from the row that
    ''' moved up into its place.
    ''' </summary>
    Private Sub btnSuprFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuprFila.Click
        Dim fila As Integer
        Dim dato As String

        If dgvNumeros.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        fila = dgvNumeros.CurrentCell.RowIndex
        dato = CType(dgvNumeros.Item(0, fila).Value, String)
        If dato <> "T" And dato <> "=" Then
            dgvNumeros.Rows.RemoveAt(fila)

            ' Recalcular clamps fila when the last row was removed. An emptied tape resets the
            ' totals directly.
            If dgvNumeros.RowCount > 0 Then
                Recalcular(fila)
            Else
                Total = 0
                subTotal = 0
            End If
            ' After the removal the current cell can land on a "T" or "=" row, which must not stay
            ' selected.
            If dgvNumeros.CurrentCell IsNot Nothing Then
                dato = CType(dgvNumeros.Item(0, dgvNumeros.CurrentCell.RowIndex).Value, String)
                If dato = "T" Or dato = "=" Then dgvNumeros.ClearSelection()
            End If
        End If

        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' Inserts a zero-amount row above the selected one and recomputes its section. Adding zero
    ''' with "+" or "(+" leaves every total the same, so the new row is a placeholder to click and
    ''' rewrite.
    ''' </summary>
    Private Sub btnInsFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsFila.Click
        Dim fila As Integer
        Dim dato As String

        If dgvNumeros.SelectedRows.Count > 0 Then
            fila = dgvNumeros.SelectedRows(0).Index

            ' Above the row that closes a bracket run, the new row joins the run.
            If dgvNumeros.Item(0, fila).Value.ToString.Substring(0, 1) = "(" Or (fila > 0 AndAlso dgvNumeros.Item(0, fila - 1).Value.ToString.Substring(0, 1) = "(") Then
                dato = "(+"
            Else
                dato = "+"
            End If

            dgvNumeros.Rows.Insert(fila, 1)

            dgvNumeros.Item(0, fila).Value = dato
            dgvNumeros.Item(1, fila).Value = 0.0

            Recalcular(fila)
        End If

        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' DirectorioActual first receives the full path, and ArchivoDirectorio then splits it into
    ''' folder and file name. The title shows the name before the load, and CargarArchivoBin resets
    ''' the title if the load fails.
    ''' </summary>
    Private Sub btnAbrirArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrirArchivo.Click
        Dim DlgBox As New OpenFileDialog

        With DlgBox
            .FileName = ""
            .DefaultExt = ".cal"
            .AddExtension = True
            .Filter = "Calculadora (*.cal) |*.cal"
            If DirectorioActual <> "" Then .InitialDirectory = DirectorioActual

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                DirectorioActual = .FileName
                ArchivoDirectorio(DirectorioActual, ArchivoActual)
                Text = "CalContable - " & ArchivoActual
                CargarArchivoBin(.FileName)
            End If
        End With

        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' The save dialog proposes the current file name and folder. The chosen path is split the same
    ''' way before the tape is written.
    ''' </summary>
    Private Sub btnGuardarArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarArchivo.Click
        If dgvNumeros.RowCount = 0 Then
            MsgBox("No hay Números para Guardar")
            Exit Sub
        End If

        Dim DlgBox As New SaveFileDialog

        With DlgBox
            .FileName = ArchivoActual
            .DefaultExt = ".cal"
            .AddExtension = True
            .Filter = "Calculadora (*.cal) |*.cal"
            If DirectorioActual <> "" Then .InitialDirectory = DirectorioActual

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                DirectorioActual = .FileName
                ArchivoDirectorio(DirectorioActual, ArchivoActual)
                Text = "CalContable - " & ArchivoActual
                GrabarArchivoBin(.FileName)
            End If
        End With

        dgvNumeros.Focus()
    End Sub
#End Region

#Region " Configurar y Anuncio "
    ''' <summary>
    ''' Toggles automatic memory after "="; the button text shows which state is on.
    ''' </summary>
    Private Sub btnMemIntro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemIntro.Click
        memAut = Not memAut
        If memAut Then
            btnMemIntro.Text = "M<"
        Else
            btnMemIntro.Text = "M>"
        End If
        dgvNumeros.Focus()
    End Sub

    ''' <summary>
    ''' Reads the settings after the modal dialog closes. strFormato gets one "0" per decimal place,
    ''' so 3 places give "#,##0.000", and the grid columns use "N3". Values already on the tape are
    ''' not rounded again.
    ''' </summary>
    Private Sub btnDecimales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecimales.Click
        frmCalConfig.ShowDialog()
        Decimales = CType(frmCalConfig.NumDec.Value, Integer)
        Totales = frmCalConfig.chkTotales.Checked

        If Decimales = 0 Then
            strFormato = "#,##0"
            dgvNumeros.Columns(1).DefaultCellStyle.Format = "N" & Decimales
            dgvNumeros.Columns(2).DefaultCellStyle.Format = "N" & Decimales
            dgvMemorias.Columns(1).DefaultCellStyle.Format = "N" & Decimales
        Else
            strFormato = "#,##0." & StrDup(Decimales, "0")
            dgvNumeros.Columns(1).DefaultCellStyle.Format = "N" & Decimales
            dgvNumeros.Columns(2).DefaultCellStyle.Format = "N" & Decimales
            dgvMemorias.Columns(1).DefaultCellStyle.Format = "N" & Decimales
        End If

        ' Showing the running-total column halves the amount column from 200 to 100.
        If Totales Then
            dgvNumeros.Columns(2).Visible = True
            dgvNumeros.Columns(1).Width = 100
        Else
            dgvNumeros.Columns(2).Visible = False
            dgvNumeros.Columns(1).Width = 200
        End If
    End Sub

    Private Sub picLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.Click
        frmCalAnuncio.ShowDialog()
    End Sub
#End Region

    ''' <summary>
    ''' This splits at the last path separator of the platform ("\" on Windows). For example,
    ''' "C:\a\b.cal" gives Directorio "C:\a" and Archivo "b.cal". Without a separator both
    ''' arguments are left unchanged.
    ''' </summary>
    Private Sub ArchivoDirectorio(ByRef Directorio As String, ByRef Archivo As String)
        Dim i As Integer = Directorio.Length - 1
        Do While i >= 0
            If Directorio.Substring(i, 1) = Path.DirectorySeparatorChar Then
                Archivo = Directorio.Substring(i + 1)
                Directorio = Directorio.Substring(0, i)
                Exit Sub
            End If
            i -= 1
        Loop
    End Sub
#End Region

End Class
