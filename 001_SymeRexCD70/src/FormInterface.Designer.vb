<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInterface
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormInterface))
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Watchdog = New System.Windows.Forms.Timer(Me.components)
        Me.TimerEspera = New System.Windows.Forms.Timer(Me.components)
        Me.CheckBoxManual = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDownWatchdog = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxWatchdog = New System.Windows.Forms.CheckBox()
        Me.ButtonTest = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.CheckBoxViewerDisplay = New System.Windows.Forms.CheckBox()
        Me.PanelControl = New System.Windows.Forms.Panel()
        Me.LabelDevice = New System.Windows.Forms.Label()
        Me.CheckBoxAuto = New System.Windows.Forms.CheckBox()
        Me.rtbDisplay = New System.Windows.Forms.RichTextBox()
        Me.ButtonDesconectar = New System.Windows.Forms.Button()
        Me.ButtonConectar = New System.Windows.Forms.Button()
        Me.LabelLedComm = New System.Windows.Forms.Label()
        CType(Me.NumericUpDownWatchdog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SerialPort
        '
        Me.SerialPort.BaudRate = 115200
        Me.SerialPort.ReadBufferSize = 50
        Me.SerialPort.ReadTimeout = 500
        Me.SerialPort.WriteBufferSize = 50
        Me.SerialPort.WriteTimeout = 500
        '
        'Timer
        '
        Me.Timer.Interval = 500
        '
        'Watchdog
        '
        Me.Watchdog.Interval = 3000
        '
        'TimerEspera
        '
        Me.TimerEspera.Interval = 200
        '
        'CheckBoxManual
        '
        Me.CheckBoxManual.AutoSize = True
        Me.CheckBoxManual.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxManual.Location = New System.Drawing.Point(424, 484)
        Me.CheckBoxManual.Name = "CheckBoxManual"
        Me.CheckBoxManual.Size = New System.Drawing.Size(120, 17)
        Me.CheckBoxManual.TabIndex = 171
        Me.CheckBoxManual.Text = "Manually select port"
        Me.CheckBoxManual.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(582, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 170
        Me.Label3.Text = "Activity:"
        Me.Label3.UseWaitCursor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(470, 526)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 169
        Me.Label2.Text = "Watchdog"
        '
        'NumericUpDownWatchdog
        '
        Me.NumericUpDownWatchdog.Location = New System.Drawing.Point(473, 540)
        Me.NumericUpDownWatchdog.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownWatchdog.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDownWatchdog.Name = "NumericUpDownWatchdog"
        Me.NumericUpDownWatchdog.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDownWatchdog.TabIndex = 168
        Me.NumericUpDownWatchdog.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'CheckBoxWatchdog
        '
        Me.CheckBoxWatchdog.AutoSize = True
        Me.CheckBoxWatchdog.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWatchdog.Checked = True
        Me.CheckBoxWatchdog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxWatchdog.Location = New System.Drawing.Point(531, 542)
        Me.CheckBoxWatchdog.Name = "CheckBoxWatchdog"
        Me.CheckBoxWatchdog.Size = New System.Drawing.Size(112, 17)
        Me.CheckBoxWatchdog.TabIndex = 167
        Me.CheckBoxWatchdog.Text = "On/Off Watchdog"
        Me.CheckBoxWatchdog.UseVisualStyleBackColor = False
        '
        'ButtonTest
        '
        Me.ButtonTest.BackColor = System.Drawing.Color.Transparent
        Me.ButtonTest.Location = New System.Drawing.Point(32, 11)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(10, 10)
        Me.ButtonTest.TabIndex = 166
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(12, 525)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 165
        Me.Label8.Text = "Cadena enviada:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(105, 525)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 164
        Me.Label9.Text = "xxx"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(12, 542)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 163
        Me.Label7.Text = "Cadena recibida:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(105, 542)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 13)
        Me.Label6.TabIndex = 162
        Me.Label6.Text = "xxx"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(563, 464)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 161
        Me.Label1.Text = "Port"
        '
        'cboPort
        '
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(565, 478)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(67, 21)
        Me.cboPort.Sorted = True
        Me.cboPort.TabIndex = 160
        '
        'CheckBoxViewerDisplay
        '
        Me.CheckBoxViewerDisplay.AutoSize = True
        Me.CheckBoxViewerDisplay.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxViewerDisplay.Location = New System.Drawing.Point(210, 484)
        Me.CheckBoxViewerDisplay.Name = "CheckBoxViewerDisplay"
        Me.CheckBoxViewerDisplay.Size = New System.Drawing.Size(189, 17)
        Me.CheckBoxViewerDisplay.TabIndex = 159
        Me.CheckBoxViewerDisplay.Text = "Show port communication's viewer"
        Me.CheckBoxViewerDisplay.UseVisualStyleBackColor = False
        '
        'PanelControl
        '
        Me.PanelControl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelControl.Location = New System.Drawing.Point(4, 127)
        Me.PanelControl.Name = "PanelControl"
        Me.PanelControl.Size = New System.Drawing.Size(636, 262)
        Me.PanelControl.TabIndex = 158
        '
        'LabelDevice
        '
        Me.LabelDevice.AutoSize = True
        Me.LabelDevice.BackColor = System.Drawing.Color.Transparent
        Me.LabelDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDevice.Location = New System.Drawing.Point(253, 111)
        Me.LabelDevice.Name = "LabelDevice"
        Me.LabelDevice.Size = New System.Drawing.Size(57, 16)
        Me.LabelDevice.TabIndex = 157
        Me.LabelDevice.Text = "Device"
        Me.LabelDevice.Visible = False
        '
        'CheckBoxAuto
        '
        Me.CheckBoxAuto.AutoSize = True
        Me.CheckBoxAuto.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAuto.Checked = True
        Me.CheckBoxAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAuto.Location = New System.Drawing.Point(531, 526)
        Me.CheckBoxAuto.Name = "CheckBoxAuto"
        Me.CheckBoxAuto.Size = New System.Drawing.Size(48, 17)
        Me.CheckBoxAuto.TabIndex = 156
        Me.CheckBoxAuto.Text = "Auto"
        Me.CheckBoxAuto.UseVisualStyleBackColor = False
        '
        'rtbDisplay
        '
        Me.rtbDisplay.Location = New System.Drawing.Point(4, 390)
        Me.rtbDisplay.Name = "rtbDisplay"
        Me.rtbDisplay.Size = New System.Drawing.Size(636, 75)
        Me.rtbDisplay.TabIndex = 155
        Me.rtbDisplay.Text = ""
        '
        'ButtonDesconectar
        '
        Me.ButtonDesconectar.Enabled = False
        Me.ButtonDesconectar.Location = New System.Drawing.Point(98, 468)
        Me.ButtonDesconectar.Name = "ButtonDesconectar"
        Me.ButtonDesconectar.Size = New System.Drawing.Size(80, 30)
        Me.ButtonDesconectar.TabIndex = 154
        Me.ButtonDesconectar.Text = "Disconnect"
        Me.ButtonDesconectar.UseVisualStyleBackColor = True
        '
        'ButtonConectar
        '
        Me.ButtonConectar.Location = New System.Drawing.Point(12, 468)
        Me.ButtonConectar.Name = "ButtonConectar"
        Me.ButtonConectar.Size = New System.Drawing.Size(80, 30)
        Me.ButtonConectar.TabIndex = 153
        Me.ButtonConectar.Text = "Connect"
        Me.ButtonConectar.UseVisualStyleBackColor = True
        '
        'LabelLedComm
        '
        Me.LabelLedComm.BackColor = System.Drawing.Color.Red
        Me.LabelLedComm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLedComm.Location = New System.Drawing.Point(627, 114)
        Me.LabelLedComm.Name = "LabelLedComm"
        Me.LabelLedComm.Size = New System.Drawing.Size(10, 10)
        Me.LabelLedComm.TabIndex = 152
        '
        'FormInterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(644, 562)
        Me.Controls.Add(Me.CheckBoxManual)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDownWatchdog)
        Me.Controls.Add(Me.CheckBoxWatchdog)
        Me.Controls.Add(Me.ButtonTest)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPort)
        Me.Controls.Add(Me.CheckBoxViewerDisplay)
        Me.Controls.Add(Me.PanelControl)
        Me.Controls.Add(Me.LabelDevice)
        Me.Controls.Add(Me.CheckBoxAuto)
        Me.Controls.Add(Me.rtbDisplay)
        Me.Controls.Add(Me.ButtonDesconectar)
        Me.Controls.Add(Me.ButtonConectar)
        Me.Controls.Add(Me.LabelLedComm)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(660, 600)
        Me.MinimumSize = New System.Drawing.Size(660, 540)
        Me.Name = "FormInterface"
        Me.Text = "USB CD70"
        CType(Me.NumericUpDownWatchdog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents Watchdog As System.Windows.Forms.Timer
    Friend WithEvents TimerEspera As System.Windows.Forms.Timer
    Friend WithEvents CheckBoxManual As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownWatchdog As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxWatchdog As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonTest As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxViewerDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents PanelControl As System.Windows.Forms.Panel
    Friend WithEvents LabelDevice As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAuto As System.Windows.Forms.CheckBox
    Private WithEvents rtbDisplay As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonDesconectar As System.Windows.Forms.Button
    Friend WithEvents ButtonConectar As System.Windows.Forms.Button
    Friend WithEvents LabelLedComm As System.Windows.Forms.Label

End Class
