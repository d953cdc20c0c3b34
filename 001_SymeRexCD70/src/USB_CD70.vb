Public Class USB_CD70
    ''' <summary>
    ''' Frame to send (hex text without spaces) and the length of the reply it awaits.
    ''' </summary>
    Public Event EnviarCadena(ByVal Mensage As String, ByVal NumBytes As Integer)
    Public Event ButtonAbout()

    Public Property Identity As String                   'Puerto en el que se identificó el módulo

#Region "Estado del módulo"
    ''' <summary>
    ''' Reply 04, 15 bytes: bytes 5 to 12 are inputs 1 to 8, 0 off and 1 on.
    ''' </summary>
    Public Sub ActualizarEstadoEntradas(ByVal comBuffer() As Byte)
        Dim Leds() As Label = {LabelEntrada1, LabelEntrada2, LabelEntrada3, LabelEntrada4,
                               LabelEntrada5, LabelEntrada6, LabelEntrada7, LabelEntrada8}
        For i As Integer = 0 To 7
            Leds(i).BackColor = ColorLed(comBuffer(5 + i))
        Next
    End Sub

    ''' <summary>
    ''' Reply 1A, 10 bytes: byte 5 is 1 while the stopwatch runs, bytes 6 and 7 the seconds, high first.
    ''' </summary>
    Public Sub ActualizarEstadoCronometro(ByVal comBuffer() As Byte)
        CounterCronometro.Counter_Preset(comBuffer(6) * 256 + comBuffer(7))
    End Sub

    ''' <summary>
    ''' Reply 1D, 10 bytes: byte 5 is 1 once the count has reached the preset, bytes 6 and 7 the
    ''' count, high first.
    ''' </summary>
    Public Sub ActualizarEstadoPreselector(ByVal comBuffer() As Byte)
        LabelAlcanzado.BackColor = ColorLed(comBuffer(5))
        CounterPreselector.Counter_Preset(comBuffer(6) * 256 + comBuffer(7))
    End Sub

    Private Function ColorLed(ByVal Estado As Byte) As Color
        If Estado = 1 Then Return Color.GreenYellow
        Return Color.Red
    End Function
#End Region

#Region "Comandos"
    ''' <summary>
    ''' Sends 16 00 LL FF CC [data] BH BL: LL is the whole length, BH BL the sum of all bytes before
    ''' them, high byte first. The module acknowledges every command with an 8-byte reply.
    ''' </summary>
    Private Sub EnviarComando(ByVal Comando As Byte, ByVal ParamArray Datos() As Byte)
        Dim Trama As New List(Of Byte)(New Byte() {&H16, 0, CByte(7 + Datos.Length), &HFF, Comando})
        Trama.AddRange(Datos)
        Dim bcc As Integer = Trama.Sum(Function(b) CInt(b))
        Trama.Add(CByte(bcc \ 256))
        Trama.Add(CByte(bcc Mod 256))
        RaiseEvent EnviarCadena(BitConverter.ToString(Trama.ToArray()).Replace("-", ""), 8)
    End Sub

    Private Sub ButtonIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIniciar.Click
        EnviarComando(&HA)                               'Inicia el cronómetro
    End Sub

    Private Sub ButtonDetener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDetener.Click
        EnviarComando(&HE)                               'Detiene el cronómetro
    End Sub

    Private Sub ButtonReiniciarCronometro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReiniciarCronometro.Click
        EnviarComando(&H11)                              'Pone a cero el cronómetro
    End Sub

    Private Sub ButtonReiniciarPreselector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReiniciarPreselector.Click
        EnviarComando(&H13)                              'Pone a cero el preselector
    End Sub

    Private Sub ButtonPreseleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPreseleccionar.Click
        Dim Valor As Integer = NumericUpDownPreseleccion.Value
        EnviarComando(&H16, CByte(Valor \ 256), CByte(Valor Mod 256))   'Valor de preselección
    End Sub

    Private Sub ButtonAcerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAcerca.Click
        RaiseEvent ButtonAbout()
    End Sub
#End Region

End Class
