<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USB_CD70
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxEntradas = New System.Windows.Forms.GroupBox()
        Me.LabelEntrada1 = New System.Windows.Forms.Label()
        Me.LabelEntrada2 = New System.Windows.Forms.Label()
        Me.LabelEntrada3 = New System.Windows.Forms.Label()
        Me.LabelEntrada4 = New System.Windows.Forms.Label()
        Me.LabelEntrada5 = New System.Windows.Forms.Label()
        Me.LabelEntrada6 = New System.Windows.Forms.Label()
        Me.LabelEntrada7 = New System.Windows.Forms.Label()
        Me.LabelEntrada8 = New System.Windows.Forms.Label()
        Me.GroupBoxCronometro = New System.Windows.Forms.GroupBox()
        Me.CounterCronometro = New Segment_Counter.Counter_Display()
        Me.ButtonIniciar = New System.Windows.Forms.Button()
        Me.ButtonDetener = New System.Windows.Forms.Button()
        Me.ButtonReiniciarCronometro = New System.Windows.Forms.Button()
        Me.GroupBoxPreselector = New System.Windows.Forms.GroupBox()
        Me.CounterPreselector = New Segment_Counter.Counter_Display()
        Me.LabelAlcanzado = New System.Windows.Forms.Label()
        Me.NumericUpDownPreseleccion = New System.Windows.Forms.NumericUpDown()
        Me.ButtonPreseleccionar = New System.Windows.Forms.Button()
        Me.ButtonReiniciarPreselector = New System.Windows.Forms.Button()
        Me.ButtonAcerca = New System.Windows.Forms.Button()
        CType(Me.NumericUpDownPreseleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxEntradas
        '
        Me.GroupBoxEntradas.Location = New System.Drawing.Point(10, 10)
        Me.GroupBoxEntradas.Name = "GroupBoxEntradas"
        Me.GroupBoxEntradas.Size = New System.Drawing.Size(300, 60)
        Me.GroupBoxEntradas.TabIndex = 0
        Me.GroupBoxEntradas.Text = "Inputs"
        Me.GroupBoxEntradas.Controls.Add(Me.LabelEntrada1)
        Me.GroupBoxEntradas.Controls.Add(Me.LabelEntrada2)
        Me.GroupBoxEntradas.Controls.Add(Me.LabelEntrada3)
        Me.GroupBoxEntradas.Controls.Add(Me.LabelEntrada4)
        Me.GroupBoxEntradas.Controls.Add(Me.LabelEntrada5)
        Me.GroupBoxEntradas.Controls.Add(Me.LabelEntrada6)
        Me.GroupBoxEntradas.Controls.Add(Me.LabelEntrada7)
        Me.GroupBoxEntradas.Controls.Add(Me.LabelEntrada8)
        '
        'LabelEntrada1
        '
        Me.LabelEntrada1.BackColor = System.Drawing.Color.Red
        Me.LabelEntrada1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEntrada1.Location = New System.Drawing.Point(15, 25)
        Me.LabelEntrada1.Name = "LabelEntrada1"
        Me.LabelEntrada1.Size = New System.Drawing.Size(25, 25)
        Me.LabelEntrada1.TabIndex = 1
        Me.LabelEntrada1.Text = "1"
        Me.LabelEntrada1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEntrada2
        '
        Me.LabelEntrada2.BackColor = System.Drawing.Color.Red
        Me.LabelEntrada2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEntrada2.Location = New System.Drawing.Point(50, 25)
        Me.LabelEntrada2.Name = "LabelEntrada2"
        Me.LabelEntrada2.Size = New System.Drawing.Size(25, 25)
        Me.LabelEntrada2.TabIndex = 2
        Me.LabelEntrada2.Text = "2"
        Me.LabelEntrada2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEntrada3
        '
        Me.LabelEntrada3.BackColor = System.Drawing.Color.Red
        Me.LabelEntrada3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEntrada3.Location = New System.Drawing.Point(85, 25)
        Me.LabelEntrada3.Name = "LabelEntrada3"
        Me.LabelEntrada3.Size = New System.Drawing.Size(25, 25)
        Me.LabelEntrada3.TabIndex = 3
        Me.LabelEntrada3.Text = "3"
        Me.LabelEntrada3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEntrada4
        '
        Me.LabelEntrada4.BackColor = System.Drawing.Color.Red
        Me.LabelEntrada4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEntrada4.Location = New System.Drawing.Point(120, 25)
        Me.LabelEntrada4.Name = "LabelEntrada4"
        Me.LabelEntrada4.Size = New System.Drawing.Size(25, 25)
        Me.LabelEntrada4.TabIndex = 4
        Me.LabelEntrada4.Text = "4"
        Me.LabelEntrada4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEntrada5
        '
        Me.LabelEntrada5.BackColor = System.Drawing.Color.Red
        Me.LabelEntrada5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEntrada5.Location = New System.Drawing.Point(155, 25)
        Me.LabelEntrada5.Name = "LabelEntrada5"
        Me.LabelEntrada5.Size = New System.Drawing.Size(25, 25)
        Me.LabelEntrada5.TabIndex = 5
        Me.LabelEntrada5.Text = "5"
        Me.LabelEntrada5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEntrada6
        '
        Me.LabelEntrada6.BackColor = System.Drawing.Color.Red
        Me.LabelEntrada6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEntrada6.Location = New System.Drawing.Point(190, 25)
        Me.LabelEntrada6.Name = "LabelEntrada6"
        Me.LabelEntrada6.Size = New System.Drawing.Size(25, 25)
        Me.LabelEntrada6.TabIndex = 6
        Me.LabelEntrada6.Text = "6"
        Me.LabelEntrada6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEntrada7
        '
        Me.LabelEntrada7.BackColor = System.Drawing.Color.Red
        Me.LabelEntrada7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEntrada7.Location = New System.Drawing.Point(225, 25)
        Me.LabelEntrada7.Name = "LabelEntrada7"
        Me.LabelEntrada7.Size = New System.Drawing.Size(25, 25)
        Me.LabelEntrada7.TabIndex = 7
        Me.LabelEntrada7.Text = "7"
        Me.LabelEntrada7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEntrada8
        '
        Me.LabelEntrada8.BackColor = System.Drawing.Color.Red
        Me.LabelEntrada8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEntrada8.Location = New System.Drawing.Point(260, 25)
        Me.LabelEntrada8.Name = "LabelEntrada8"
        Me.LabelEntrada8.Size = New System.Drawing.Size(25, 25)
        Me.LabelEntrada8.TabIndex = 8
        Me.LabelEntrada8.Text = "8"
        Me.LabelEntrada8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxCronometro
        '
        Me.GroupBoxCronometro.Location = New System.Drawing.Point(10, 80)
        Me.GroupBoxCronometro.Name = "GroupBoxCronometro"
        Me.GroupBoxCronometro.Size = New System.Drawing.Size(300, 120)
        Me.GroupBoxCronometro.TabIndex = 9
        Me.GroupBoxCronometro.Text = "Stopwatch"
        Me.GroupBoxCronometro.Controls.Add(Me.CounterCronometro)
        Me.GroupBoxCronometro.Controls.Add(Me.ButtonIniciar)
        Me.GroupBoxCronometro.Controls.Add(Me.ButtonDetener)
        Me.GroupBoxCronometro.Controls.Add(Me.ButtonReiniciarCronometro)
        '
        'CounterCronometro
        '
        Me.CounterCronometro.Location = New System.Drawing.Point(15, 25)
        Me.CounterCronometro.Name = "CounterCronometro"
        Me.CounterCronometro.Size = New System.Drawing.Size(131, 35)
        Me.CounterCronometro.TabIndex = 10
        '
        'ButtonIniciar
        '
        Me.ButtonIniciar.Location = New System.Drawing.Point(15, 80)
        Me.ButtonIniciar.Name = "ButtonIniciar"
        Me.ButtonIniciar.Size = New System.Drawing.Size(75, 23)
        Me.ButtonIniciar.TabIndex = 11
        Me.ButtonIniciar.Text = "Start"
        '
        'ButtonDetener
        '
        Me.ButtonDetener.Location = New System.Drawing.Point(100, 80)
        Me.ButtonDetener.Name = "ButtonDetener"
        Me.ButtonDetener.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDetener.TabIndex = 12
        Me.ButtonDetener.Text = "Stop"
        '
        'ButtonReiniciarCronometro
        '
        Me.ButtonReiniciarCronometro.Location = New System.Drawing.Point(185, 80)
        Me.ButtonReiniciarCronometro.Name = "ButtonReiniciarCronometro"
        Me.ButtonReiniciarCronometro.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReiniciarCronometro.TabIndex = 13
        Me.ButtonReiniciarCronometro.Text = "Reset"
        '
        'GroupBoxPreselector
        '
        Me.GroupBoxPreselector.Location = New System.Drawing.Point(320, 80)
        Me.GroupBoxPreselector.Name = "GroupBoxPreselector"
        Me.GroupBoxPreselector.Size = New System.Drawing.Size(300, 120)
        Me.GroupBoxPreselector.TabIndex = 14
        Me.GroupBoxPreselector.Text = "Preselector"
        Me.GroupBoxPreselector.Controls.Add(Me.CounterPreselector)
        Me.GroupBoxPreselector.Controls.Add(Me.LabelAlcanzado)
        Me.GroupBoxPreselector.Controls.Add(Me.NumericUpDownPreseleccion)
        Me.GroupBoxPreselector.Controls.Add(Me.ButtonPreseleccionar)
        Me.GroupBoxPreselector.Controls.Add(Me.ButtonReiniciarPreselector)
        '
        'CounterPreselector
        '
        Me.CounterPreselector.Location = New System.Drawing.Point(15, 25)
        Me.CounterPreselector.Name = "CounterPreselector"
        Me.CounterPreselector.Size = New System.Drawing.Size(131, 35)
        Me.CounterPreselector.TabIndex = 15
        '
        'LabelAlcanzado
        '
        Me.LabelAlcanzado.BackColor = System.Drawing.Color.Red
        Me.LabelAlcanzado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelAlcanzado.Location = New System.Drawing.Point(160, 30)
        Me.LabelAlcanzado.Name = "LabelAlcanzado"
        Me.LabelAlcanzado.Size = New System.Drawing.Size(70, 25)
        Me.LabelAlcanzado.TabIndex = 16
        Me.LabelAlcanzado.Text = "Reached"
        Me.LabelAlcanzado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumericUpDownPreseleccion
        '
        Me.NumericUpDownPreseleccion.Location = New System.Drawing.Point(15, 82)
        Me.NumericUpDownPreseleccion.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDownPreseleccion.Name = "NumericUpDownPreseleccion"
        Me.NumericUpDownPreseleccion.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDownPreseleccion.TabIndex = 17
        '
        'ButtonPreseleccionar
        '
        Me.ButtonPreseleccionar.Location = New System.Drawing.Point(100, 80)
        Me.ButtonPreseleccionar.Name = "ButtonPreseleccionar"
        Me.ButtonPreseleccionar.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPreseleccionar.TabIndex = 18
        Me.ButtonPreseleccionar.Text = "Preset"
        '
        'ButtonReiniciarPreselector
        '
        Me.ButtonReiniciarPreselector.Location = New System.Drawing.Point(185, 80)
        Me.ButtonReiniciarPreselector.Name = "ButtonReiniciarPreselector"
        Me.ButtonReiniciarPreselector.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReiniciarPreselector.TabIndex = 19
        Me.ButtonReiniciarPreselector.Text = "Reset"
        '
        'ButtonAcerca
        '
        Me.ButtonAcerca.Location = New System.Drawing.Point(545, 220)
        Me.ButtonAcerca.Name = "ButtonAcerca"
        Me.ButtonAcerca.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAcerca.TabIndex = 20
        Me.ButtonAcerca.Text = "About"
        '
        'USB_CD70
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBoxEntradas)
        Me.Controls.Add(Me.GroupBoxCronometro)
        Me.Controls.Add(Me.GroupBoxPreselector)
        Me.Controls.Add(Me.ButtonAcerca)
        Me.Name = "USB_CD70"
        Me.Size = New System.Drawing.Size(632, 258)
        CType(Me.NumericUpDownPreseleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxEntradas As System.Windows.Forms.GroupBox
    Friend WithEvents LabelEntrada1 As System.Windows.Forms.Label
    Friend WithEvents LabelEntrada2 As System.Windows.Forms.Label
    Friend WithEvents LabelEntrada3 As System.Windows.Forms.Label
    Friend WithEvents LabelEntrada4 As System.Windows.Forms.Label
    Friend WithEvents LabelEntrada5 As System.Windows.Forms.Label
    Friend WithEvents LabelEntrada6 As System.Windows.Forms.Label
    Friend WithEvents LabelEntrada7 As System.Windows.Forms.Label
    Friend WithEvents LabelEntrada8 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCronometro As System.Windows.Forms.GroupBox
    Friend WithEvents CounterCronometro As Segment_Counter.Counter_Display
    Friend WithEvents ButtonIniciar As System.Windows.Forms.Button
    Friend WithEvents ButtonDetener As System.Windows.Forms.Button
    Friend WithEvents ButtonReiniciarCronometro As System.Windows.Forms.Button
    Friend WithEvents GroupBoxPreselector As System.Windows.Forms.GroupBox
    Friend WithEvents CounterPreselector As Segment_Counter.Counter_Display
    Friend WithEvents LabelAlcanzado As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPreseleccion As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonPreseleccionar As System.Windows.Forms.Button
    Friend WithEvents ButtonReiniciarPreselector As System.Windows.Forms.Button
    Friend WithEvents ButtonAcerca As System.Windows.Forms.Button

End Class
