Public Class FormInterface
    '--------USB_CD70-----------------
    Private xUSB_CD70 As New USB_CD70
    '---Default Configuration---------
    Dim USB_T100 As String = "16 00 08 00 06 10 00 34 "
    Dim USB_T101 As String = "16 00 08 00 06 11 00 35 "
    Dim USB_T102 As String = "16 00 08 00 06 12 00 36 "
    Dim USB_R40 As String = "16 00 08 00 06 13 00 37 "
    Dim USB_R45 As String = "16 00 08 00 06 14 00 38 "
    Dim USB_TL40 As String = "16 00 08 00 06 16 00 3A "
    Dim USB_CD60 As String = "16 00 08 00 06 15 00 39 "
    ''' <summary>
    ''' Compared verbatim with ByteToHex output of the identification reply, so each byte must stay
    ''' as two uppercase hex digits followed by a space, trailing space included. 08 at index 2 is
    ''' the frame length and 00 3B are the check bytes.
    ''' </summary>
    Dim USB_CD70 As String = "16 00 08 00 06 17 00 3B "
    Dim USB_I180 As String = "16 00 08 00 06 18 00 3C "
    '----------------------------------
    Private Ports As String()                        'Almacena los puertos disponibles
    Dim CreaControl_USB As Boolean                   'Saber la creación de un control dado
    Dim ModeloConectado As String                    'Tipo de dispositivo detectado
    Dim ComConectado As String                       'Puerto conectado USB
    Dim Pregunta As Boolean = False
    Dim Alternar As Boolean = False
    Dim DataControl As String
    Dim NumDataControl As Integer
    Dim Cadena As String                             'Cadena binaria de entrada
    Dim BytesRespuesta As Integer                    'Número de bytes que se espera de respuesta
    Dim ByteActual As Integer                        'Byte actual
    Private Conectado As Boolean = False             'Variable de estado de conexión USB
    Dim ContaReg As Integer = 0                      'Contador de mensajes escritos
    Dim MenuSecreto As Boolean = False
    Dim countLed As Integer = 0
    Dim AvancePort As Integer = 0
    Dim ComandoPeticion As Byte = 0
    '------------------------------------
    'Display de Mensajes del Puerto Serial---------------------------------------------------
    Private _msg As String                      'Mensaje Actual
    Private _type As MessageType                'Tipo de Mensaje
    Private write As Boolean = True             'Se escribe o no ?
    '----------------------------------------------------------------------------------------
    Private _displayWindow As RichTextBox       'Ventana del RichTextBox
    Private Delegate Sub _affiche_Hexa(ByVal donnee As String)
    Public Enum MessageType
        Incoming
        Outgoing
        Normal
        Warning
        [Error]
    End Enum

#Region "Form Interface"
    ''' <summary>
    ''' Closing is refused while connected. The watchdog is stopped even when the close is
    ''' cancelled.
    ''' </summary>
    Private Sub FormInterface_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Watchdog.Enabled = False
        If Conectado Then
            e.Cancel = True
            MsgBox("First disconnect the port", MsgBoxStyle.Question, "Disconnect")
        End If
    End Sub

    Private Sub FormInterface_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        'Configuration del Form-------------------------------------
        Me.Width = 660
        Me.Height = 540
        Me.MaximumSize = New Size(660, 540)
        '================================================
        _displayWindow = rtbDisplay                 'Initialize with the default port of RichTextBox
        rtbDisplay.Visible = False
        Ports = SerialPort.GetPortNames()           'Display ports disponibles
        If Ports.Length > 0 Then
            '-------------Mensage del Puerto detectado----------------------------
            For i = 0 To Ports.Length - 1
                StringMessageDisplay(MessageType.Normal, "Detected port: " & Ports(i))
            Next
            cboPort.Items.AddRange(Ports)             'Puertos disponibles
            cboPort.SelectedIndex = 0                 'Seleccionando el primero
            cboPort.Enabled = False                   'Desactivar comboBox del Puerto
            '---------------------------------------------------------------------
        Else
            MsgBox("None detected port.")           'No se detecta puerto
        End If
        Me.Text = "Disconnected"
    End Sub

    ''' <summary>
    ''' Also fires when the window is moved. The watchdog stays off until the next send restarts it.
    ''' </summary>
    Private Sub FormInterface_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        Watchdog.Enabled = False
    End Sub

    Private Sub ButtonConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConectar.Click
        Conectar(cboPort.Text)
    End Sub

    Private Sub Conectar(ByRef Port As String)
        Try
            '-------Build the Serial Port--------------------------------------------
            SerialPort.PortName = Port                                      'Asign Port Name
            SerialPort.BaudRate = 115200                                    'Baud Rate Default
            SerialPort.Parity = IO.Ports.Parity.None                        'Parity Default
            SerialPort.StopBits = IO.Ports.StopBits.One                     'StopBit Default
            SerialPort.DataBits = 8                                         'Databits Default
            SerialPort.Handshake = IO.Ports.Handshake.None                  'Handshake Default
            SerialPort.ReadTimeout = 500                                    'ReadTimout Default
            SerialPort.WriteTimeout = 500                                   'WriteTimout Default
            SerialPort.Open()                                               'Open Serial Port
            '------------------------------------------------------------------------
            StringMessageDisplay(MessageType.Normal, "Connected to the port: " & SerialPort.PortName)
            Me.Text = "Connected to the port: " & SerialPort.PortName
            '-------Send the first Trame---------------------------------------------
            DataSend("160007FF050121", 8)
            '------------------------------------------------------------------------
            TimerEspera.Enabled = True              '==================================================================================
            '-------Desactivating Buttons and Controls Used------------------------------------------------------------
            ButtonConectar.Enabled = False
            ButtonDesconectar.Enabled = True
            LabelDevice.Visible = True
            LabelLedComm.Visible = True
            CheckBoxManual.Enabled = False
            Watchdog.Enabled = True
            cboPort.Enabled = False
            Conectado = True
            '---------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            If CheckBoxViewerDisplay.Checked Then
                StringMessageDisplay(MessageType.Error, ex.Message)
            Else
                MsgBox(ex.Message)
                Desconectar()
            End If
            '----------------------------------
        End Try

    End Sub

    Private Sub ButtonDesconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDesconectar.Click
        Dim Result As DialogResult
        Watchdog.Enabled = False
        If CheckBoxAuto.Checked Then
            Result = MsgBox("¿Exit the application?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Disconnect")
            If Result = DialogResult.Yes Then
                CheckBoxAuto.Checked = False
                Desconectar()
            Else
                CheckBoxAuto.Checked = True
            End If
        Else
            Desconectar()
        End If
    End Sub

    ''' <summary>
    ''' Only starts the teardown: the Timer tick 500 ms later closes the port, disposes the control
    ''' and closes the form. Conectado is cleared first so FormClosing lets that Close through.
    ''' Clearing Auto stops further polling.
    ''' </summary>
    Private Sub Desconectar()
        '----------------
        Watchdog.Enabled = False
        '----------------
        CheckBoxViewerDisplay.Enabled = False
        Label1.Enabled = False
        ButtonDesconectar.Enabled = False
        LabelDevice.Visible = False
        LabelLedComm.Visible = False
        CheckBoxAuto.Checked = False
        Timer.Enabled = True
        Conectado = False
    End Sub

    ''' <summary>
    ''' NumBytesReturned sets how many bytes Trt_Trame collects before treating them as one reply.
    ''' Any partly received reply is discarded here.
    ''' </summary>
    Private Sub DataSend(ByRef TrameHexBytes As String, ByRef NumBytesReturned As Integer)
        Dim BytesA_Enviar() As Byte

        Label9.Text = TrameHexBytes             'Cadena que se va a enviar

        Cadena = ""                             'Inicializa cadena binaria de entrada
        ByteActual = 0                          'Inicializa Byte actual
        BytesRespuesta = NumBytesReturned       'Número de bytes de la trama devuelta

        Try
            BytesA_Enviar = HexToByte(TrameHexBytes)
            SerialPort.Write(BytesA_Enviar, 0, BytesA_Enviar.Length)
            ByteMessageDisplay(MessageType.Outgoing, BytesA_Enviar)  'Display on the window

        Catch ex As Exception                                '------------------------
            StringMessageDisplay(MessageType.Error, ex.Message)
            Exit Sub
        End Try

        ' Toggles the LED once every 18 successful sends. The counter runs 1..10, toggles and
        ' jumps to 12, then runs to 20 and wraps to 0.
        If countLed < 10 Then countLed = countLed + 1
        If countLed = 10 Then
            If LabelLedComm.BackColor = Color.Red Then
                LabelLedComm.BackColor = Color.GreenYellow
            Else
                LabelLedComm.BackColor = Color.Red
            End If
            countLed = countLed + 1
        End If
        If countLed > 10 Then countLed = countLed + 1
        If countLed >= 20 Then countLed = 0
        ' Stop/Start restarts the full interval after each successful write. It also re-enables
        ' the watchdog after any earlier Enabled = False. A failed write returns above without
        ' restarting it. If a reply never arrives, no further send follows, and the watchdog
        ' fires.
        Watchdog.Stop()
        Watchdog.Start()
    End Sub

    Private Sub SerialPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        Dim NumBytes As Integer = SerialPort.BytesToRead                     'Número de bytes que llegan
        ' With no bytes waiting, this is an empty array and nothing is processed.
        Dim comBuffer(NumBytes - 1) As Byte                                  'Buffer de bytes de datos del puerto
        SerialPort.Read(comBuffer, 0, NumBytes)                              'Lectura de los datos del puerto
        Array.ForEach(comBuffer, AddressOf Trt_Trame)                        'Ciclo de tramas llegadas
    End Sub

    ''' <summary>
    ''' Bytes are counted across DataReceived events, so a reply may arrive in pieces. Once the
    ''' count is reached the counter resets, and further bytes in the same chunk start the next
    ''' reply of the same length.
    ''' </summary>
    Private Sub Trt_Trame(ByVal bit As Byte)
        If ByteActual < BytesRespuesta Then
            ByteActual = ByteActual + 1
            Cadena += Hex(bit).PadLeft(2, "0")                          'Sum byte to byte hexa data
        End If
        '-------------------------------------------------------
        If ByteActual = BytesRespuesta Then             'Ya ha llegado la trama completa
            ByteActual = 0
            ' DataReceived runs off the UI thread, so the reply is posted to it without waiting:
            ' the UI thread may be closing the port, which waits for this event to return. A reply
            ' completed on the UI thread would not be dispatched.
            If InvokeRequired Then                      'Permite ejecutarse en otro hilo
                BeginInvoke(New _affiche_Hexa(AddressOf Affiche_Hexa), Cadena)
            End If
            Cadena = ""                                 'Cadena de Entrada
        End If
    End Sub

    Private Sub Affiche_Hexa(ByVal donnee As String)
        Dim comBuffer() As Byte = HexToByte(donnee)
        UpdateControls(comBuffer)                       'Actualiza controles según la entrada
    End Sub

    ''' <summary>
    ''' A frame is accepted only if it has at least 7 bytes and its third byte equals its total
    ''' length. Nothing, as returned for an odd-length hex string, is rejected.
    ''' </summary>
    Private Function VerificaNumBytes(ByVal comBuffer() As Byte) As Boolean
        If comBuffer Is Nothing Then Return (False)    'Buffer vacío
        'Bytes mínimos de la trama-------------
        If comBuffer.Length < 7 Then Return (False)
        'Coindicencia del Byte 3-------------------
        If comBuffer(2) = comBuffer.Length Then Return (True)
        Return (False)
    End Function

    ''' <summary>
    ''' The two trailing bytes, read as one 16-bit value with the high byte first, must equal the
    ''' sum of all preceding bytes. Example: for 16 00 08 00 06 17 00 3B, 0x16+0x08+0x06+0x17 =
    ''' 0x3B and 0x00 * 256 + 0x3B = 0x3B, so it passes.
    ''' </summary>
    Private Function VerificaBCC(ByVal comBuffer() As Byte) As Boolean
        Dim i As Integer, LenTrame As Integer
        Dim POS_A As Integer, POS_B As Integer
        Dim bcc1 As Integer, bcc2 As Integer, bcc As Integer
        LenTrame = comBuffer.Length - 2             'Desde El primer BYTES hasta el último-1
        i = 0
        POS_A = comBuffer.Length - 1                'Penúltimo Byte
        POS_B = comBuffer.Length                    'Último Byte
        bcc1 = comBuffer(POS_A - 1)
        bcc2 = comBuffer(POS_B - 1)
        bcc = bcc1 * 256 + bcc2
        '--Verifica el contenido-----------------------
        Dim sum As Integer = 0
        While i < LenTrame
            sum = sum + comBuffer(i)
            i = i + 1
        End While
        If bcc = sum Then Return (True)             'BCC generado = a BCC recibido
        Return (False)
    End Function

    Private Sub UpdateControls(ByVal comBuffer() As Byte)
        Dim Comando As String
        If VerificaNumBytes(comBuffer) Then
            If VerificaBCC(comBuffer) Then
                ' Until a control exists, the whole reply text becomes the model key.
                If CreaControl_USB = False Then
                    Label6.Text = ByteToHex(comBuffer)           'Display Frame "Reading"
                    ModeloConectado = Label6.Text                'Device Model
                Else
                    Label6.Text = ByteToHex(comBuffer)           'Display Frame "Reading"
                End If
                ByteMessageDisplay(MessageType.Incoming, comBuffer)
                Select Case ModeloConectado                          'Device
                    Case USB_CD70
                        If Not CreaControl_USB Then                 'Primera vez, verifica la existencia del modelo
                            xUSB_CD70.Top = 0                      'Posición del control
                            xUSB_CD70.Left = 0
                            ' Identity holds the port name so the teardown disposes the control
                            ' only for the port it was identified on.
                            xUSB_CD70.Identity = SerialPort.PortName   'Port Assignment
                            PanelControl.Controls.Add(xUSB_CD70)        'Add Control
                            AddHandler xUSB_CD70.EnviarCadena, AddressOf EnviarCadenaHex
                            AddHandler xUSB_CD70.ButtonAbout, AddressOf ActivarAbout
                            CreaControl_USB = True                     'Existe el Control
                            LabelDevice.Text = "Device: USB.CD70"      'Modelo del dispositivo
                            ComConectado = xUSB_CD70.Identity
                            ' Identification succeeded, so the port scan stops.
                            TimerEspera.Enabled = False                 '============================================================
                        Else
                            ' Hex() gives no leading zero, so the case labels must be unpadded
                            ' uppercase ("4", not "04").
                            Comando = Hex(comBuffer(4))
                            Select Case Comando
                                Case "AA"       'Si pertenece a una autotrama, solo reenvié
                                Case "4"        'Estatus del puerto PC
                                    xUSB_CD70.ActualizarEstadoEntradas(comBuffer)
                                Case "6", "8", "B", "F", "12", "14", "17"
                                Case "1A"       'Estatus del Cronómetro
                                    xUSB_CD70.ActualizarEstadoCronometro(comBuffer)
                                Case "1D"       'Estatus del Preselector
                                    xUSB_CD70.ActualizarEstadoPreselector(comBuffer)
                            End Select
                        End If
                    ' Any other model resets the flag and re-arms TimerEspera to try the next
                    ' port; polling is skipped.
                    Case Else
                        CreaControl_USB = False         'Eliminar el control
                        TimerEspera.Enabled = True      '=============================================================
                        Exit Sub
                End Select
            End If
        End If
        '=================================================================================================
        If CreaControl_USB Then                      'Previene que no exista algo válido
            If CheckBoxAuto.CheckState = CheckState.Checked Then   'Auto Query System
                ' A pending user command takes the place of one poll and leaves ComandoPeticion
                ' unchanged, so the rotation resumes where it stopped.
                If Pregunta = False Then           'Existe pregunta a enviar
                    ' Rotates through three status requests. The second DataSend argument is the
                    ' reply length the module must send back for that request (15, 10 and 10
                    ' bytes).
                    Select Case ComandoPeticion
                        Case 0                     'Envia una cadena cadena
                            DataSend("160007FF03011F", 15)         'Gets the products and the port's status
                            ComandoPeticion = 1
                        Case 1
                            DataSend("160007FF190135", 10)         'Gets the Timer's status
                            ComandoPeticion = 2
                        Case 2
                            DataSend("160007FF1C0138", 10)         'Gets the preselector's status
                            ComandoPeticion = 0
                    End Select
                Else
                    DataSend(DataControl, NumDataControl)  '======================================================
                    Pregunta = False
                End If
            Else
                ' With Auto off nothing is polled, so the watchdog is stopped; a manual send
                ' restarts it.
                Watchdog.Enabled = False
            End If
        End If
        '=================================================================================================
    End Sub

    Private Sub ActivarAbout()
        Watchdog.Enabled = False
        AboutBox.Show()
    End Sub

    ''' <summary>
    ''' With Auto on, only one command is held; a second one before the next reply replaces the
    ''' first. With Auto off, it goes out at once.
    ''' </summary>
    Private Sub EnviarCadenaHex(ByVal Mensage As String, ByVal NumBytes As Integer)
        If CheckBoxAuto.CheckState = CheckState.Checked Then
            Pregunta = True
            DataControl = Mensage
            NumDataControl = NumBytes
        Else
            DataSend(Mensage, NumBytes)
        End If
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Try
            SerialPort.Close()
            'Eliminar al contenedor si existe el control
            For Each control As Object In PanelControl.Controls
                If xUSB_CD70.Identity = ComConectado Then
                    xUSB_CD70.Dispose()
                    LabelDevice.Text = "Device:"
                End If
            Next
            StringMessageDisplay(MessageType.Normal, "Disconnected to the port.")
        Catch ex As Exception
            StringMessageDisplay(MessageType.Error, ex.Message)
        End Try
        '--Desactivate the Timer------------------------
        Me.Text = "Disconnected."
        Timer.Enabled = False
        Watchdog.Enabled = False
        CreaControl_USB = False
        ModeloConectado = Nothing
        Pregunta = False
        Alternar = False
        Close()
    End Sub

    Private Sub Watchdog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Watchdog.Tick
        Watchdog.Enabled = False
        If CheckBoxWatchdog.Checked Then
            MsgBox("Communication error. (Watchdog)")
            Desconectar()
        End If
    End Sub

    Private Sub CheckBoxViewerDisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxViewerDisplay.CheckedChanged
        If CheckBoxViewerDisplay.Checked Then
            rtbDisplay.Visible = True
        Else
            rtbDisplay.Visible = False
        End If
    End Sub

#Region "Display Port Communication"
    Private Function HexToByte(ByVal msg As String) As Byte()
        Dim comBuffer As Byte()

        ' Parity is tested before spaces are stripped, so spaced input needs a space after every
        ' byte, as ByteToHex writes it. Odd length returns Nothing.
        If msg.Length Mod 2 = 0 Then
            _msg = msg.Replace(" ", "")               'Delete spaces
            comBuffer = New Byte(CInt((_msg.Length / 2) - 1)) {}
            For i As Integer = 0 To _msg.Length - 1 Step 2
                comBuffer(CInt(i / 2)) = Convert.ToByte(_msg.Substring(i, 2), 16) 'extract the two hexadecimal digits of each byte and converted into byte
            Next
            write = True
            Return comBuffer
        Else
            _msg = "Invalid format"
            _type = MessageType.Error
            write = False
        End If
        Return Nothing
    End Function
    '-------------------------------------------------
    Private Function ByteToHex(ByVal comByte As Byte()) As String

        Dim builder As New System.Text.StringBuilder(comByte.Length * 3)

        For Each data As Byte In comByte
            ' Each byte becomes two uppercase hex digits plus a space, e.g. 0x0A gives "0A ".
            builder.Append(Convert.ToString(data, 16).PadLeft(2, "0").PadRight(3, " "))   'convert the byte to a hexadecimal string to display it
        Next

        Return builder.ToString().ToUpper()
    End Function
    '-----------------------------------------------------------
    Private Sub ByteMessageDisplay(ByVal type As MessageType, ByVal Message As Byte())
        If CheckBoxViewerDisplay.Checked Then
            _type = type
            _msg = ByteToHex(Message)
            _msg += Environment.NewLine                 'Continue to add character Hexadecimal
            DisplayData(MessageType.Incoming, ByteToHex(Message) & Environment.NewLine)
        End If
    End Sub

    Private Sub StringMessageDisplay(ByVal type As MessageType, ByVal Message As String)
        If CheckBoxViewerDisplay.Checked Then
            _type = type
            _msg = Message
            _msg += Environment.NewLine                    'Display ASCII
            DisplayData(MessageType.Outgoing, Message & Environment.NewLine)
        End If
    End Sub
    ''' <summary>
    ''' Deals with the data to display in the TextBox from a different thread
    ''' </summary>
    ''' <param name="type">Type of message</param>
    <STAThread()> _
    Private Sub DisplayData(ByVal type As MessageType, ByVal msg As String)
        ' DoDisplay renders the _type and _msg fields, not the arguments passed here, so callers
        ' must set both first.
        _displayWindow.Invoke(New EventHandler(AddressOf DoDisplay))         'Property Value Guard Cross-Thread Operation Not Valid
    End Sub
    ''' <summary>
    ''' Display data on the current Thread into the TextBox
    ''' </summary>
    Private Sub DoDisplay(ByVal sender As Object, ByVal e As EventArgs)
        ' Cleared on every 50th entry, so the log holds at most 50 messages.
        If ContaReg >= 50 Then                      '50 Lineas
            _displayWindow.Clear()                  'Limpiar el control RichTextBox
            rtbDisplay.Clear()
            ContaReg = 0
        End If
        ContaReg = ContaReg + 1
        If _type = MessageType.Incoming Then                  'Incoming Message
            _displayWindow.AppendText("Incoming Message: " & _msg)
        End If
        If _type = MessageType.Outgoing Then                  'Outgoing Message
            _displayWindow.AppendText("Outgoing Message: " & _msg)
        End If
        If _type = MessageType.Normal Then                  'Normal Message
            _displayWindow.AppendText(_msg)
        End If
        If _type = MessageType.Warning Then                  'Warning Message
            _displayWindow.AppendText("Message Warning: " & _msg)
        End If
        If _type = MessageType.Error Then
            _displayWindow.AppendText("Message [Error]: " & _msg)
        End If
        _displayWindow.ScrollToCaret()              'Scroll the TextBox control's content to the caret's current position.
    End Sub

#End Region '/Display Port Communication

    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click

    End Sub

    Private Sub NumericUpDownWatchdog_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownWatchdog.ValueChanged
        ' The 1000–10000 range of the up-down sets the watchdog interval in milliseconds.
        Watchdog.Interval = NumericUpDownWatchdog.Value
    End Sub

    ''' <summary>
    ''' The 200 ms window for the identification reply ran out without a CD70 frame. Close this port
    ''' and try the next index, stopping after the last one.
    ''' </summary>
    Private Sub TimerEspera_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerEspera.Tick
        Dim CantidadPort As Integer
        TimerEspera.Enabled = False
        '-----------Cerrando el puerto-------------
        SerialPort.Close()
        CantidadPort = SerialPort.GetPortNames.Length() - 1
        If cboPort.SelectedIndex < CantidadPort Then
            ' AvancePort counts from 0, regardless of any manually selected index.
            AvancePort = AvancePort + 1
            cboPort.SelectedIndex = AvancePort
            Conectar(cboPort.Text)
        End If
    End Sub

    Private Sub CheckBoxManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxManual.CheckedChanged
        If CheckBoxManual.CheckState = CheckState.Checked Then
            cboPort.Enabled = True
        Else
            cboPort.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Example: 16+00+07+FF+1C = 0x138, padded to "0138", the tail of the preselector status
    ''' request.
    ''' </summary>
    Private Function CalculaBCC() As String
        Dim bcc As Integer
        Dim Cadena As String
        Dim micadena(4) As Byte
        Dim ini As Integer
        '------Cargando los elementos de la cadena-------------
        micadena(0) = Convert.ToByte("16", 16)
        micadena(1) = Convert.ToByte("00", 16)
        micadena(2) = Convert.ToByte("07", 16)
        micadena(3) = Convert.ToByte("FF", 16)
        micadena(4) = Convert.ToByte("1C", 16)
        '------------------------------------------
        ini = 0
        bcc = 0
        While ini < micadena.Length
            bcc += micadena(ini)
            ini = ini + 1
        End While
        Cadena = Hex(bcc)
        '-----Lo convierte en un valor de 2 dígitos------
        If Cadena.Length = 2 Then Cadena = "00" & Cadena
        If Cadena.Length = 3 Then Cadena = "0" & Cadena
        '-----------------------------------------
        Return (Cadena)
    End Function

#End Region


End Class
