Imports System.IO
Imports System.Reflection
Imports System.Threading.Tasks

' WinForms under Mono keeps one message queue per thread: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
    Private Const Todos As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A field, or a WithEvents control, of Owner, whatever its access.</summary>
    Function Member(Of T)(ByVal Owner As Object, ByVal Name As String) As T
        Dim Campo As FieldInfo = Owner.GetType().GetField(Name, Todos)
        If Campo IsNot Nothing Then Return CType(Campo.GetValue(Owner), T)
        Return CType(Owner.GetType().GetProperty(Name, Todos).GetValue(Owner), T)
    End Function

    Sub CallPrivate(ByVal Owner As Object, ByVal Name As String, ByVal ParamArray Args() As Object)
        Owner.GetType().GetMethod(Name, Todos).Invoke(Owner, Args)
    End Sub

    ''' <summary>Pumps the message loop until Condition holds or Seconds have passed.</summary>
    Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Double = 3) As Boolean
        Dim Limite As Date = Date.Now.AddSeconds(Seconds)
        While Not Condition() AndAlso Date.Now < Limite
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return Condition()
    End Function

    ''' <summary>A reply frame from its hex text without check bytes: the sum of its bytes, high first, is appended.</summary>
    Function Reply(ByVal Hex As String) As Byte()
        Dim Trama As New List(Of Byte)
        For i As Integer = 0 To Hex.Length - 1 Step 2
            Trama.Add(Convert.ToByte(Hex.Substring(i, 2), 16))
        Next
        Dim Suma As Integer = Trama.Sum(Function(b) CInt(b))
        Trama.Add(CByte(Suma \ 256))
        Trama.Add(CByte(Suma Mod 256))
        Return Trama.ToArray()
    End Function
End Module

''' <summary>Answers each modal message box that opens on this thread, and keeps its text.</summary>
Friend Class Dialogs
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private ReadOnly Vistos As New HashSet(Of Form)
    Private WithEvents Reloj As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        For Each Dialogo As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso Vistos.Add(f)).ToArray()
            Texts.Add(Member(Of String)(Dialogo, "msgbox_text"))
            Dialogo.DialogResult = Answer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Dispose()
    End Sub
End Class

''' <summary>
''' A pseudo-terminal pair made by socat: the program opens Port, and the test answers as the module
''' on the other end.
''' </summary>
Friend Class PortPair
    Implements IDisposable
    Public ReadOnly Port As String = Path.Combine(Path.GetTempPath(), "ttyCD70-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Socat As Process
    Private ReadOnly Lectura As FileStream
    Private ReadOnly Escritura As FileStream

    Public Sub New()
        Socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & Port & "dev") With {.UseShellExecute = False})
        WaitFor(Function() File.Exists(Port) AndAlso File.Exists(Port & "dev"))
        Lectura = New FileStream(Port & "dev", FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Escritura = New FileStream(Port & "dev", FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
    End Sub

    ''' <summary>The next Count bytes the program sends, as hex text; the message loop runs meanwhile.</summary>
    Public Function Receive(ByVal Count As Integer) As String
        Dim Bloque(Count - 1) As Byte
        Dim Lector As Task = Task.Run(Sub()
                                          Dim n As Integer = 0
                                          While n < Count
                                              n += Lectura.Read(Bloque, n, Count - n)
                                          End While
                                      End Sub)
        Assert.True(WaitFor(Function() Lector.IsCompleted), "The program sent nothing.")
        Return BitConverter.ToString(Bloque).Replace("-", "")
    End Function

    Public Sub Send(ByVal Trama() As Byte)
        Escritura.Write(Trama, 0, Trama.Length)
        Escritura.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
        Socat.WaitForExit()
        Lectura.Dispose()
        Escritura.Dispose()
    End Sub
End Class
