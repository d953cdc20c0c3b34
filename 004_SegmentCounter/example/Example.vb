' Example of the Segment_Counter library: a Counter_Display and the buttons that drive it.
Imports Segment_Counter

Public Class Example
    Inherits Form

    Private ReadOnly Contador As New Counter_Display With {.Location = New Point(10, 10)}
    ''' <summary>
    ''' Maximum 9999 keeps the preset within the four digits the counter shows.
    ''' </summary>
    Private ReadOnly Valor As New NumericUpDown With {.Location = New Point(10, 55), .Maximum = 9999, .Value = 1234, .Width = 70}

    Public Sub New()
        Text = "Counter_Display"
        ClientSize = New Size(330, 90)
        ' Each button's lambda calls one Counter_Display method; Preset converts the
        ' NumericUpDown's Decimal value to Integer first.
        Controls.AddRange({Contador, Valor,
                           Boton("Up", 170, 10, Sub() Contador.Counter_Up()),
                           Boton("Down", 250, 10, Sub() Contador.Counter_Down()),
                           Boton("Reset", 170, 52, Sub() Contador.Counter_Reset()),
                           Boton("Preset", 250, 52, Sub() Contador.Counter_Preset(CInt(Valor.Value)))})
    End Sub

    ''' <summary>
    ''' Wires Accion to the button's Click, so each button is made and bound in one expression
    ''' inside the Controls array.
    ''' </summary>
    Private Shared Function Boton(ByVal Texto As String, ByVal X As Integer, ByVal Y As Integer, ByVal Accion As Action) As Button
        Dim Nuevo As New Button With {.Text = Texto, .Location = New Point(X, Y), .Width = 70}
        AddHandler Nuevo.Click, Sub() Accion()
        Return Nuevo
    End Function

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the thread that runs Application.Run.
    ''' </summary>
    <STAThread>
    Public Shared Sub Main()
        Application.Run(New Example)
    End Sub
End Class
