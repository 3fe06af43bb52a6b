' Stand-in for the serial port and the board behind it, compiled in off Windows only: Mono's
' SerialPort never raises DataReceived, and these machines have no serial device and no board.
' The board works as an Intel HEX boot loader: it answers "Y" to a record (':' then hex pairs) whose
' checksum is right and "Z" to any other line, and prints each line it got with its answer on
' standard output. It holds only the members that Form1 calls.
Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits System.ComponentModel.Component

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property StopBits As StopBits = StopBits.One
        Public Property DataBits As Integer = 8
        Public ReadOnly Property IsOpen As Boolean
            Get
                Return worker IsNot Nothing
            End Get
        End Property

        Private worker As Threading.Thread
        Private ReadOnly answered As New Threading.AutoResetEvent(False)
        Private unfinished As String = ""
        Private answers As String = ""

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Shared Function GetPortNames() As String()
            Return New String() {"COM1", "COM2"}
        End Function

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            If Array.IndexOf(GetPortNames(), PortName) < 0 Then Throw New IOException("The port '" & PortName & "' does not exist.")
            worker = New Threading.Thread(AddressOf RaiseDataReceived) With {.IsBackground = True}
            worker.Start(worker)
        End Sub

        Public Sub Close()
            worker = Nothing
            answered.Set()
        End Sub

        ' The board takes what is written, answers each complete line, and the worker passes it on.
        Public Sub Write(ByVal text As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            SyncLock answered
                Dim lines = (unfinished & text).Split(ControlChars.Cr, ControlChars.Lf)
                unfinished = lines(lines.Length - 1)
                For Each line In lines.Take(lines.Length - 1).Where(Function(l) l <> "")
                    Dim answer = If(IsRecord(line), "Y", "Z")
                    Console.WriteLine(line & " " & answer)
                    answers &= answer
                Next
            End SyncLock
            answered.Set()
        End Sub

        Public Function ReadExisting() As String
            SyncLock answered
                ReadExisting = answers
                answers = ""
            End SyncLock
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        ' Raises DataReceived on this worker thread, as a real port does, until the port is closed.
        Private Sub RaiseDataReceived(ByVal self As Object)
            Dim args = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing)
            Do While answered.WaitOne() AndAlso worker Is self
                If answers <> "" Then RaiseEvent DataReceived(Me, args)
            Loop
            ' A signal taken by a worker of an earlier opening goes on to the current one.
            answered.Set()
        End Sub

        ' A record is ':' then hex pairs whose bytes add up to 0 modulo 256.
        Private Shared Function IsRecord(ByVal line As String) As Boolean
            If Not line.StartsWith(":") OrElse line.Length < 3 OrElse line.Length Mod 2 = 0 Then Return False
            Dim sum, value As Integer
            For i = 1 To line.Length - 2 Step 2
                If Not Integer.TryParse(line.Substring(i, 2), Globalization.NumberStyles.AllowHexSpecifier, Nothing, value) Then Return False
                sum += value
            Next
            Return sum Mod 256 = 0
        End Function
    End Class
End Namespace
