' Stand-in for System.IO.Ports.SerialPort under Mono, whose own SerialPort never raises
' DataReceived and cannot open a pseudo-terminal (it sets the DTR and RTS lines, which a pty lacks).
' It works on the port's device file: a reader thread buffers every byte that arrives, and
' DataReceived is raised on a thread of its own. The line settings are kept as set; the device file
' is used as it is. The build takes this file only where it is not on Windows.
Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits Global.System.ComponentModel.Component

        Private port As Global.System.IO.FileStream
        ''' <summary>The receive buffer. Its lock also guards the waits on it and on the port.</summary>
        Private ReadOnly received As New Global.System.Collections.Generic.Queue(Of Byte)

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Sub New(ByVal container As Global.System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property DataBits As Integer = 8
        Public Property StopBits As StopBits = StopBits.One
        Public Property Parity As Parity = Parity.None
        Public Property Handshake As Handshake = Handshake.None
        Public Property RtsEnable As Boolean
        Public Property DtrEnable As Boolean
        Public Property WriteBufferSize As Integer = 2048
        Public Property ReadBufferSize As Integer = 4096
        Public Property ReadTimeout As Integer = -1
        Public Property WriteTimeout As Integer = -1
        Public Property BreakState As Boolean

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return port IsNot Nothing
            End Get
        End Property

        ''' <summary>Hands on to System.dll's SerialPort, which this class hides by name.</summary>
        Public Shared Function GetPortNames() As String()
            Dim mono = GetType(SerialData).Assembly.GetType("System.IO.Ports.SerialPort")
            Return mono.GetMethod("GetPortNames").Invoke(Nothing, Nothing)
        End Function

        Public Sub Open()
            Dim input As New Global.System.IO.FileStream(PortName, Global.System.IO.FileMode.Open, Global.System.IO.FileAccess.Read, Global.System.IO.FileShare.ReadWrite, 1)
            Dim output As New Global.System.IO.FileStream(PortName, Global.System.IO.FileMode.Open, Global.System.IO.FileAccess.Write, Global.System.IO.FileShare.ReadWrite, 1)
            port = output
            Dim reader As New Global.System.Threading.Thread(Sub() Receive(input, output)) With {.IsBackground = True}
            Dim raiser As New Global.System.Threading.Thread(Sub() Raise(output)) With {.IsBackground = True}
            reader.Start()
            raiser.Start()
        End Sub

        ''' <summary>Does not wait for a DataReceived handler, which may be waiting on the window thread.</summary>
        Public Sub Close()
            If port Is Nothing Then Return
            SyncLock received
                port.Dispose()
                port = Nothing
                received.Clear()
                Global.System.Threading.Monitor.PulseAll(received)
            End SyncLock
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock received
                    MustBeOpen()
                    Return received.Count
                End SyncLock
            End Get
        End Property

        Public Sub DiscardInBuffer()
            SyncLock received
                MustBeOpen()
                received.Clear()
            End SyncLock
        End Sub

        ''' <summary>Writes go out at once, so nothing waits to be discarded.</summary>
        Public Sub DiscardOutBuffer()
            MustBeOpen()
        End Sub

        Public Sub Write(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
            MustBeOpen()
            port.Write(buffer, offset, count)
            port.Flush()
        End Sub

        ''' <summary>Takes what is buffered, up to count bytes, waiting up to ReadTimeout for the first.</summary>
        Public Function Read(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
            SyncLock received
                MustBeOpen()
                Dim deadline = Date.UtcNow.AddMilliseconds(If(ReadTimeout < 0, Integer.MaxValue, ReadTimeout))
                Do While received.Count = 0
                    Dim wait = deadline - Date.UtcNow
                    If wait <= TimeSpan.Zero Then Throw New TimeoutException("The read timed out.")
                    Global.System.Threading.Monitor.Wait(received, If(wait.TotalMilliseconds > Integer.MaxValue, Integer.MaxValue, CInt(wait.TotalMilliseconds)))
                    MustBeOpen()
                Loop
                Dim n = Math.Min(count, received.Count)
                For i = 0 To n - 1
                    buffer(offset + i) = received.Dequeue()
                Next
                Return n
            End SyncLock
        End Function

        Private Sub MustBeOpen()
            If port Is Nothing Then Throw New InvalidOperationException("The port is closed.")
        End Sub

        ''' <summary>Moves what arrives into the buffer until this opening is closed or the other end goes.</summary>
        Private Sub Receive(ByVal input As Global.System.IO.FileStream, ByVal output As Global.System.IO.FileStream)
            Dim chunk(4095) As Byte
            Dim watch As New PollFd With {.fd = input.SafeFileHandle.DangerousGetHandle().ToInt32(), .events = 1}
            Try
                Do While port Is output
                    If poll(watch, 1, 100) > 0 Then
                        Dim n = input.Read(chunk, 0, chunk.Length)
                        If n = 0 Then Exit Do
                        SyncLock received
                            If port IsNot output Then Exit Do
                            For i = 0 To n - 1
                                received.Enqueue(chunk(i))
                            Next
                            Global.System.Threading.Monitor.PulseAll(received)
                        End SyncLock
                    End If
                Loop
            Catch ex As Global.System.IO.IOException
                ' The other end has gone: nothing more will arrive.
            Finally
                input.Dispose()
            End Try
        End Sub

        ''' <summary>Raises DataReceived while bytes are buffered, one handler at a time.</summary>
        Private Sub Raise(ByVal output As Global.System.IO.FileStream)
            Do
                SyncLock received
                    Do While port Is output AndAlso received.Count = 0
                        Global.System.Threading.Monitor.Wait(received)
                    Loop
                    If port IsNot output Then Return
                End SyncLock
                ' The event arguments' constructor is not public; Form1's handler does not read them.
                RaiseEvent DataReceived(Me, Nothing)
            Loop
        End Sub

        Private Structure PollFd
            Public fd As Integer
            Public events As Short
            Public revents As Short
        End Structure

        <Global.System.Runtime.InteropServices.DllImport("libc")>
        Private Shared Function poll(ByRef fds As PollFd, ByVal nfds As UInteger, ByVal timeout As Integer) As Integer
        End Function
    End Class

End Namespace
