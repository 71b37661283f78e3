''' <summary>
''' A serial line made by socat: the window opens Port, and the test reads and writes the other end
''' in the power supply's place.
''' </summary>
Class Line
    Implements IDisposable

    Public ReadOnly Port As String
    Private ReadOnly socat As Process
    Private ReadOnly peer As IO.FileStream
    Private ReadOnly arrived As New Concurrent.BlockingCollection(Of Byte)

    Sub New(ByVal port As String)
        Me.Port = port
        Dim other = IO.Path.Combine(IO.Path.GetTempPath(), "peer-" & IO.Path.GetFileName(port))
        ' Links left by an earlier run would be taken for this one's. With wait-slave socat ends once
        ' the test's end is closed, also when the test process dies.
        IO.File.Delete(port)
        IO.File.Delete(other)
        socat = Process.Start(New ProcessStartInfo("socat", $"pty,raw,echo=0,link={port} pty,raw,echo=0,link={other},wait-slave") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Do Until IO.File.Exists(port) AndAlso IO.File.Exists(other)
            Threading.Thread.Sleep(20)
        Loop
        peer = New IO.FileStream(other, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
        Dim reader As New Threading.Thread(
            Sub()
                Dim chunk(255) As Byte
                Try
                    Do
                        Dim n = peer.Read(chunk, 0, chunk.Length)
                        For i = 0 To n - 1
                            arrived.Add(chunk(i))
                        Next
                    Loop
                Catch ex As IO.IOException
                    ' socat has stopped.
                End Try
            End Sub) With {.IsBackground = True}
        reader.Start()
    End Sub

    ''' <summary>The next 24 bytes the window sent. The window is not pumped, so its timer sends nothing.</summary>
    Function Frame() As Byte()
        Dim bytes(23) As Byte
        For i = 0 To 23
            Assert.True(arrived.TryTake(bytes(i), 3000), "no frame came")
        Next
        Assert.Equal(bytes.Take(23).Sum(Function(b) CInt(b)) Mod 256, CInt(bytes(23)))
        Return bytes
    End Function

    ''' <summary>How many bytes the window sends while it runs for ms milliseconds.</summary>
    Function Sent(ByVal ms As Integer) As Integer
        Pump(ms)
        Dim count = 0
        Dim b As Byte
        Do While arrived.TryTake(b)
            count += 1
        Loop
        Return count
    End Function

    Sub Send(ByVal frame As Byte())
        peer.Write(frame, 0, frame.Length)
        peer.Flush()
    End Sub

    ''' <summary>socat ends on SIGTERM, removing its links.</summary>
    Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", socat.Id.ToString()).WaitForExit()
        socat.WaitForExit()
        peer.Dispose()
    End Sub

End Class
