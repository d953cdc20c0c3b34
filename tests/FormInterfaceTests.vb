Imports SymeRex.CD70

''' <summary>
''' Tests the form through its private members by reflection, feeding reply frames either straight
''' to UpdateControls or through a pseudo-terminal pair; Dialogs answers the message boxes each test
''' raises.
''' </summary>
Public Class FormInterfaceTests
    ''' <summary>
    ''' Length 08, function 06, model byte 17; Reply appends the check bytes 00 3B, since 16 + 08 +
    ''' 06 + 17 hex is 59.
    ''' </summary>
    Private Const Identificacion As String = "160008000617"          'Reply 06 with the CD70 model byte 17

    ''' <summary>
    ''' Show and then DoEvents, so the form's load work, such as filling the port list, has run
    ''' before a test reads it.
    ''' </summary>
    Private Shared Function Loaded() As FormInterface
        Dim Form As New FormInterface
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    Private Shared Function Panel(ByVal Form As FormInterface) As USB_CD70
        Return Member(Of USB_CD70)(Form, "xUSB_CD70")
    End Function

    ''' <summary>
    ''' Label9 holds the last frame the form sent, as hex text, and the assertions compare against
    ''' it.
    ''' </summary>
    Private Shared Function Sent(ByVal Form As FormInterface) As String
        Return Member(Of Label)(Form, "Label9").Text
    End Function

    Private Shared Function Count(ByVal Panel As USB_CD70, ByVal Counter As String) As Integer
        Return Member(Of Integer)(Member(Of Object)(Panel, Counter), "I")
    End Function

    ''' <summary>Connects through the Connect button to the port pair and answers the identification.</summary>
    Private Shared Sub Connect(ByVal Form As FormInterface, ByVal Pair As PortPair)
        ' Manual mode enables cboPort, so the pair's port, which is not among the detected /dev
        ' names, can be typed in.
        Member(Of CheckBox)(Form, "CheckBoxManual").Checked = True
        Member(Of ComboBox)(Form, "cboPort").Text = Pair.Port
        Member(Of Button)(Form, "ButtonConectar").PerformClick()
        ' The request 16 00 07 FF 05, with check 01 21 for the sum 289, must reach the other end
        ' before the identification reply is sent.
        Assert.Equal("160007FF050121", Pair.Receive(7))
        Pair.Send(Reply(Identificacion))
        ' The panel is added to PanelControl only after a CD70 identification, so its presence
        ' marks the connection as done.
        Assert.True(WaitFor(Function() Member(Of Panel)(Form, "PanelControl").Controls.Contains(Panel(Form))))
    End Sub

    <Fact>
    Public Sub StartOpensDisconnectedWithTheDetectedPorts()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            Assert.Equal("Disconnected", Form.Text)
            Dim Puerto As Object = Member(Of Object)(Form, "SerialPort")
            ' Late-bound call on the form's SerialPort field, so the expected list comes from the
            ' same source the form uses.
            Dim Ports() As String = Puerto.GetPortNames()
            Assert.Equal(Ports.OrderBy(Function(p) p), Member(Of ComboBox)(Form, "cboPort").Items.Cast(Of String)())
            ' With no port found, the form reports it in a message box that Dialogs captures.
            If Ports.Length = 0 Then Assert.Equal({"None detected port."}, Answers.Texts.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ConnectIdentifiesTheModuleAndStartsPolling()
        Using Answers As New Dialogs, Pair As New PortPair, Form As FormInterface = Loaded()
            Connect(Form, Pair)
            Assert.Equal("Device: USB.CD70", Member(Of Label)(Form, "LabelDevice").Text)
            Assert.Equal(Pair.Port, Panel(Form).Identity)
            ' After identification, polling starts with the inputs request, function 03, check 01
            ' 1F.
            Assert.Equal("160007FF03011F", Pair.Receive(7))
        End Using
    End Sub

    <Fact>
    Public Sub ReplyCompletedOnTheSerialThreadDoesNotWaitForTheWindow()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            ' Sends the identification request with an expected reply length of 8; the reply's
            ' bytes are then fed one at a time to Trt_Trame on another thread.
            CallPrivate(Form, "DataSend", "160007FF050121", 8)
            Dim Serie As New Threading.Thread(Sub() Array.ForEach(Reply(Identificacion), Sub(b) CallPrivate(Form, "Trt_Trame", b)))
            Serie.Start()
            ' The window thread is blocked in Join, so finishing within 2000 ms shows the serial
            ' thread did not wait on it; the panel appears only once WaitFor pumps the messages.
            Assert.True(Serie.Join(2000))
            Assert.True(WaitFor(Function() Member(Of Panel)(Form, "PanelControl").Controls.Contains(Panel(Form))))
        End Using
    End Sub

    <Fact>
    Public Sub AnotherModelShowsNoPanelAndWaitsForTheNextPort()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            ' Model byte 10 instead of 17: no panel is shown and TimerEspera is left running to
            ' try the next port.
            CallPrivate(Form, "UpdateControls", Reply("160008000610"))
            Assert.Empty(Member(Of Panel)(Form, "PanelControl").Controls)
            Assert.True(Member(Of Timer)(Form, "TimerEspera").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PollingShowsEachStatusOnThePanel()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            CallPrivate(Form, "UpdateControls", Reply(Identificacion))
            ' Each status reply triggers the next request in a cycle: inputs 03, stopwatch 19,
            ' preselector 1C, then inputs again.
            Assert.Equal("160007FF03011F", Sent(Form))

            ' Length 0F: bytes 5 to 12 are inputs 1 to 8, so only inputs 1 and 8 are on.
            CallPrivate(Form, "UpdateControls", Reply("16000F0004" & "0100000000000001"))
            Assert.Equal(Color.GreenYellow, Member(Of Label)(Panel(Form), "LabelEntrada1").BackColor)
            Assert.Equal(Color.Red, Member(Of Label)(Panel(Form), "LabelEntrada2").BackColor)
            Assert.Equal(Color.GreenYellow, Member(Of Label)(Panel(Form), "LabelEntrada8").BackColor)
            Assert.Equal("160007FF190135", Sent(Form))

            ' Byte 5 is 01, running; bytes 01 2C give 1 * 256 + 44 = 300 seconds.
            CallPrivate(Form, "UpdateControls", Reply("16000A001A" & "01012C"))
            Assert.Equal(300, Count(Panel(Form), "CounterCronometro"))
            Assert.Equal("160007FF1C0138", Sent(Form))

            ' Byte 5 is 01, so LabelAlcanzado lights; 00 07 is the count 7.
            CallPrivate(Form, "UpdateControls", Reply("16000A001D" & "010007"))
            Assert.Equal(7, Count(Panel(Form), "CounterPreselector"))
            Assert.Equal(Color.GreenYellow, Member(Of Label)(Panel(Form), "LabelAlcanzado").BackColor)
            Assert.Equal("160007FF03011F", Sent(Form))
        End Using
    End Sub

    <Fact>
    Public Sub ReplyWithASumPast255IsTakenAndACorruptOneIsNot()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            CallPrivate(Form, "UpdateControls", Reply(Identificacion))
            ' The sum 16 + 0A + 1D + FA hex is 311, so Reply appends 01 37 and the high check byte
            ' is exercised.
            CallPrivate(Form, "UpdateControls", Reply("16000A001D" & "0000FA"))
            Assert.Equal(250, Count(Panel(Form), "CounterPreselector"))

            Dim Corrupta() As Byte = Reply("16000A001D" & "000007")
            ' Index 9 is the low check byte, 44 hex here, now one off the sum.
            Corrupta(9) += CByte(1)
            CallPrivate(Form, "UpdateControls", Corrupta)
            ' One data byte more than the length byte 0A allows; the count stays 250 after both
            ' this frame and the corrupt one.
            Dim Larga() As Byte = Reply("16000A001D" & "00000700")
            CallPrivate(Form, "UpdateControls", Larga)
            Assert.Equal(250, Count(Panel(Form), "CounterPreselector"))
        End Using
    End Sub

    ''' <summary>
    ''' Each frame is 16 00 LL FF CC, any data, then the two-byte sum; Preseleccionar sends 250 as
    ''' 00 FA, so the sum is 558, check 02 2E.
    ''' </summary>
    <Theory>
    <InlineData("ButtonIniciar", "160007FF0A0126")>
    <InlineData("ButtonDetener", "160007FF0E012A")>
    <InlineData("ButtonReiniciarCronometro", "160007FF11012D")>
    <InlineData("ButtonReiniciarPreselector", "160007FF13012F")>
    <InlineData("ButtonPreseleccionar", "160009FF1600FA022E")>
    Public Sub PanelButtonSendsItsFrameAtOnceWithAutoOff(ByVal Boton As String, ByVal Trama As String)
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            CallPrivate(Form, "UpdateControls", Reply(Identificacion))
            ' With Auto off a panel command goes out at once; the next test shows it waiting for a
            ' reply with Auto on.
            Member(Of CheckBox)(Form, "CheckBoxAuto").Checked = False
            Member(Of NumericUpDown)(Panel(Form), "NumericUpDownPreseleccion").Value = 250
            Member(Of Button)(Panel(Form), Boton).PerformClick()
            Assert.Equal(Trama, Sent(Form))
        End Using
    End Sub

    <Fact>
    Public Sub PanelCommandWaitsForTheNextReplyWithAutoOn()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            CallPrivate(Form, "UpdateControls", Reply(Identificacion))
            Member(Of Button)(Panel(Form), "ButtonIniciar").PerformClick()
            ' With Auto on the click sends nothing yet: the last frame is still the inputs poll.
            Assert.Equal("160007FF03011F", Sent(Form))
            CallPrivate(Form, "UpdateControls", Reply("16000F0004" & "0000000000000000"))
            ' The inputs reply makes the pending start command 0A go out in place of the stopwatch
            ' request.
            Assert.Equal("160007FF0A0126", Sent(Form))
            ' Acknowledgement 0B, the command plus one; after it polling resumes where it stopped,
            ' with request 19.
            CallPrivate(Form, "UpdateControls", Reply("16000800" & "0B00"))
            Assert.Equal("160007FF190135", Sent(Form))
        End Using
    End Sub

    <Fact>
    Public Sub AboutButtonOpensTheAboutBox()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            CallPrivate(Form, "UpdateControls", Reply(Identificacion))
            Member(Of Button)(Panel(Form), "ButtonAcerca").PerformClick()
            ' Single fails unless exactly one about box is open.
            Dim Acerca As AboutBox = Application.OpenForms.OfType(Of AboutBox)().Single()
            ' The about box builds this label from the assembly version when it loads.
            Assert.Equal("Version " & GetType(AboutBox).Assembly.GetName().Version.ToString(), Member(Of Label)(Acerca, "LabelVersion").Text)
            Member(Of Button)(Acerca, "ButtonOK").PerformClick()
            Assert.True(WaitFor(Function() Acerca.IsDisposed))
        End Using
    End Sub

    <Fact>
    Public Sub ViewerShowsTheFramesAndItsCheckboxHidesIt()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            Dim Visor As CheckBox = Member(Of CheckBox)(Form, "CheckBoxViewerDisplay")
            Dim Registro As RichTextBox = Member(Of RichTextBox)(Form, "rtbDisplay")
            Visor.Checked = True
            CallPrivate(Form, "UpdateControls", Reply(Identificacion))
            Assert.True(Registro.Visible)
            ' The log shows each incoming frame as spaced hex, check bytes included.
            Assert.Contains("Incoming Message: 16 00 08 00 06 17 00 3B", Registro.Text)
            Visor.Checked = False
            Assert.False(Registro.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ManualCheckboxLetsThePortBeChosen()
        Using Answers As New Dialogs, Form As FormInterface = Loaded()
            Dim Manual As CheckBox = Member(Of CheckBox)(Form, "CheckBoxManual")
            Manual.Checked = True
            Assert.True(Member(Of ComboBox)(Form, "cboPort").Enabled)
            Manual.Checked = False
            Assert.False(Member(Of ComboBox)(Form, "cboPort").Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub WatchdogDisconnectsWhenTheModuleFallsSilentUnlessTurnedOff(ByVal Activo As Boolean)
        Using Answers As New Dialogs, Pair As New PortPair, Form As FormInterface = Loaded()
            Member(Of CheckBox)(Form, "CheckBoxWatchdog").Checked = Activo
            Connect(Form, Pair)
            ' The pair never answers the polls after Connect, so with the watchdog on the form
            ' closes itself within 3 seconds.
            Assert.Equal(Activo, WaitFor(Function() Form.IsDisposed, 3))
            Assert.Equal(Activo, Answers.Texts.Contains("Communication error. (Watchdog)"))
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectAsksFirstThenClosesThePortAndTheWindow()
        Using Answers As New Dialogs, Pair As New PortPair, Form As FormInterface = Loaded()
            Connect(Form, Pair)
            Dim Modulo As USB_CD70 = Panel(Form)
            Answers.Texts.Clear()
            ' Closing while connected is refused with a message, so the form stays open for the
            ' disconnect button.
            Form.Close()
            ' No at the exit question leaves the form open, checked over one second.
            Answers.Answer = DialogResult.No
            Member(Of Button)(Form, "ButtonDesconectar").PerformClick()
            Assert.Equal({"First disconnect the port", "¿Exit the application?"}, Answers.Texts.ToArray())
            Assert.False(WaitFor(Function() Form.IsDisposed, 1))

            Answers.Answer = DialogResult.Yes
            Member(Of Button)(Form, "ButtonDesconectar").PerformClick()
            Assert.True(WaitFor(Function() Form.IsDisposed))
            Assert.True(Modulo.IsDisposed)
            Dim Puerto As Object = Member(Of Object)(Form, "SerialPort")
            ' Once the form has closed the port, its Write throws InvalidOperationException.
            Assert.Throws(Of InvalidOperationException)(Sub() Puerto.Write(New Byte() {0}, 0, 1))
        End Using
    End Sub
End Class
