' Stand-in for System.IO.Ports.SerialPort, compiled into the program only off Windows: Mono's own
' raises no DataReceived and cannot open a pseudo-terminal. It reads and writes the port's device
' file; the line settings are kept but not applied (a pseudo-terminal pair made by socat is raw).
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits Component

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Property PortName As String
        Public Property BaudRate As Integer
        Public Property Parity As Parity
        Public Property StopBits As StopBits
        Public Property DataBits As Integer
        Public Property Handshake As Handshake
        Public Property ReadTimeout As Integer
        Public Property WriteTimeout As Integer
        Public Property ReadBufferSize As Integer
        Public Property WriteBufferSize As Integer

        Private Lectura As FileStream
        Private Escritura As FileStream
        Private ReadOnly Recibidos As New Queue(Of Byte)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Shared Function GetPortNames() As String()
            Dim Nombres As New List(Of String)
            For Each Patron As String In {"ttyS*", "ttyUSB*", "ttyACM*"}
                Nombres.AddRange(Directory.GetFiles("/dev", Patron))
            Next
            Return Nombres.ToArray()
        End Function

        Public Sub Open()
            Lectura = New FileStream(PortName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            Escritura = New FileStream(PortName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Dim Lector As New Thread(AddressOf Leer)
            Lector.IsBackground = True
            Lector.Start(Lectura)
        End Sub

        Public Sub Close()
            If Lectura Is Nothing Then Exit Sub
            Escritura.Dispose()
            Lectura = Nothing
            Escritura = Nothing
            SyncLock Recibidos
                Recibidos.Clear()
            End SyncLock
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            If Escritura Is Nothing Then Throw New InvalidOperationException("The port is closed.")
            Escritura.Write(buffer, offset, count)
            Escritura.Flush()
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock Recibidos
                    Return Recibidos.Count
                End SyncLock
            End Get
        End Property

        Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            SyncLock Recibidos
                Dim n As Integer = Math.Min(count, Recibidos.Count)
                For i As Integer = 0 To n - 1
                    buffer(offset + i) = Recibidos.Dequeue()
                Next
                Return n
            End SyncLock
        End Function

        ' Runs until the device file ends or gives data after the port is closed, raising DataReceived
        ' for each chunk read, then closes its own stream: Close leaves it open, because a descriptor
        ' freed under a blocked Read could be given to the next port opened and read here.
        Private Sub Leer(ByVal Flujo As Object)
            Dim Bloque(255) As Byte
            Try
                Do
                    Dim n As Integer = CType(Flujo, FileStream).Read(Bloque, 0, Bloque.Length)
                    If n <= 0 OrElse Flujo IsNot Lectura Then Exit Do
                    SyncLock Recibidos
                        For i As Integer = 0 To n - 1
                            Recibidos.Enqueue(Bloque(i))
                        Next
                    End SyncLock
                    RaiseEvent DataReceived(Me, Nothing)
                Loop
            Catch ex As IOException
            Finally
                CType(Flujo, FileStream).Dispose()
            End Try
        End Sub

    End Class

End Namespace
