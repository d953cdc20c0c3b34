' Stand-in for the USB CD70 module, which is hardware: it answers the program's request frames on
' its end of a pseudo-terminal pair from its own state. A line of up to eight 0 and 1 characters on
' standard input sets inputs 1 to 8; each change of input 1 from off to on adds one to the count.
Imports System.IO
Imports System.Threading

Module Program
    Private ReadOnly Estado As New Object
    Private ReadOnly Entradas(7) As Byte
    Private ReadOnly Cronometro As New Stopwatch
    Private Cuenta As Integer
    Private Preseleccion As Integer
    Private Salida As FileStream

    Sub Main(ByVal args() As String)
        If args.Length <> 1 Then
            Console.Error.WriteLine("Usage: CD70Device.exe <pseudo-terminal>")
            Environment.Exit(2)
        End If
        Salida = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim Lector As New Thread(Sub() Escuchar(New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)))
        Lector.IsBackground = True
        Lector.Start()
        Console.WriteLine("CD70 stand-in on " & args(0) & ". Type up to eight 0/1 characters to set inputs 1 to 8.")
        Dim Linea As String = Console.ReadLine()
        While Linea IsNot Nothing
            Linea = Linea.Trim()
            If Linea.Length <= 8 AndAlso Linea.Trim("0"c, "1"c) = "" Then
                SyncLock Estado
                    If Linea.Length > 0 AndAlso Entradas(0) = 0 AndAlso Linea(0) = "1"c Then Cuenta += 1
                    For i As Integer = 0 To Linea.Length - 1
                        Entradas(i) = CByte(If(Linea(i) = "1"c, 1, 0))
                    Next
                End SyncLock
                Console.WriteLine("Inputs: " & String.Join("", Entradas) & "  count: " & Cuenta)
            Else
                Console.WriteLine("Type up to eight 0 and 1 characters.")
            End If
            Linea = Console.ReadLine()
        End While
    End Sub

    ' Collects the bytes of each request 16 00 LL FF CC [data] BH BL and answers it.
    Private Sub Escuchar(ByVal Entrada As FileStream)
        Dim Trama As New List(Of Byte)
        Dim Bloque(255) As Byte
        Do
            Dim n As Integer = Entrada.Read(Bloque, 0, Bloque.Length)
            If n <= 0 Then Exit Do
            Trama.AddRange(Bloque.Take(n))
            Do
                While Trama.Count > 0 AndAlso Trama(0) <> &H16
                    Trama.RemoveAt(0)
                End While
                If Trama.Count < 3 OrElse Trama.Count < Trama(2) Then Exit Do
                Dim Peticion() As Byte = Trama.Take(Trama(2)).ToArray()
                Trama.RemoveRange(0, Peticion.Length)
                Mostrar("Received: ", Peticion)
                If Peticion.Length < 7 OrElse Suma(Peticion, Peticion.Length - 2) <> Peticion(Peticion.Length - 2) * 256 + Peticion(Peticion.Length - 1) Then
                    Console.WriteLine("Bad check bytes: ignored.")
                Else
                    Responder(Peticion)
                End If
            Loop
        Loop
    End Sub

    Private Sub Responder(ByVal Peticion() As Byte)
        Dim Datos() As Byte
        SyncLock Estado
            Select Case Peticion(4)
                Case &H5                                'Identificación: modelo CD70
                    Datos = {&H17}
                Case &H3                                'Estado de las entradas
                    Datos = Entradas.ToArray()
                Case &H19                               'Estado del cronómetro
                    Dim Segundos As Integer = CInt(Cronometro.ElapsedMilliseconds \ 1000)
                    Datos = {CByte(If(Cronometro.IsRunning, 1, 0)), CByte(Segundos \ 256), CByte(Segundos Mod 256)}
                Case &H1C                               'Estado del preselector
                    Datos = {CByte(If(Preseleccion > 0 AndAlso Cuenta >= Preseleccion, 1, 0)), CByte(Cuenta \ 256), CByte(Cuenta Mod 256)}
                Case &HA
                    Cronometro.Start()
                    Datos = {0}
                Case &HE
                    Cronometro.Stop()
                    Datos = {0}
                Case &H11
                    Cronometro.Reset()
                    Datos = {0}
                Case &H13
                    Cuenta = 0
                    Datos = {0}
                Case &H16
                    Preseleccion = Peticion(5) * 256 + Peticion(6)
                    Datos = {0}
                Case Else
                    Console.WriteLine("Unknown command: ignored.")
                    Exit Sub
            End Select
        End SyncLock
        ' Reply: 16 00 LL 00 RR [data] BH BL, with RR the command plus one.
        Dim Respuesta As New List(Of Byte)({&H16, 0, CByte(7 + Datos.Length), 0, CByte(Peticion(4) + 1)})
        Respuesta.AddRange(Datos)
        Dim bcc As Integer = Suma(Respuesta.ToArray(), Respuesta.Count)
        Respuesta.Add(CByte(bcc \ 256))
        Respuesta.Add(CByte(bcc Mod 256))
        ' Answers at the module's line pace: ten bits a byte at 115,200 baud, in whole milliseconds.
        Thread.Sleep(CInt(Math.Ceiling(Respuesta.Count * 10 / 115.2)))
        Salida.Write(Respuesta.ToArray(), 0, Respuesta.Count)
        Salida.Flush()
        Mostrar("Sent:     ", Respuesta.ToArray())
    End Sub

    Private Function Suma(ByVal Trama() As Byte, ByVal Cantidad As Integer) As Integer
        Return Trama.Take(Cantidad).Sum(Function(b) CInt(b))
    End Function

    Private Sub Mostrar(ByVal Titulo As String, ByVal Trama() As Byte)
        Console.WriteLine(Titulo & BitConverter.ToString(Trama).Replace("-", " "))
    End Sub
End Module
