<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalConfig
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDecimales = New System.Windows.Forms.Label()
        Me.NumDec = New System.Windows.Forms.NumericUpDown()
        Me.chkTotales = New System.Windows.Forms.CheckBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        CType(Me.NumDec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDecimales
        '
        Me.lblDecimales.Location = New System.Drawing.Point(12, 14)
        Me.lblDecimales.Name = "lblDecimales"
        Me.lblDecimales.Size = New System.Drawing.Size(70, 20)
        Me.lblDecimales.TabIndex = 0
        Me.lblDecimales.Text = "Decimales"
        '
        'NumDec
        '
        Me.NumDec.Location = New System.Drawing.Point(88, 12)
        Me.NumDec.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumDec.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumDec.Name = "NumDec"
        Me.NumDec.Size = New System.Drawing.Size(50, 20)
        Me.NumDec.TabIndex = 1
        Me.NumDec.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkTotales
        '
        Me.chkTotales.Location = New System.Drawing.Point(12, 42)
        Me.chkTotales.Name = "chkTotales"
        Me.chkTotales.Size = New System.Drawing.Size(126, 20)
        Me.chkTotales.TabIndex = 2
        Me.chkTotales.Text = "Totales"
        Me.chkTotales.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAceptar.Location = New System.Drawing.Point(37, 72)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmCalConfig
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(150, 107)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.chkTotales)
        Me.Controls.Add(Me.NumDec)
        Me.Controls.Add(Me.lblDecimales)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Config"
        CType(Me.NumDec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDecimales As System.Windows.Forms.Label
    Friend WithEvents NumDec As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkTotales As System.Windows.Forms.CheckBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

End Class
