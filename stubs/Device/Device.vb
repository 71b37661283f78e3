' Stand-in for the power supply at the other end of the serial line. It links the given port name
' to a pseudo-terminal pair made by socat, takes the 24-byte frames that Form1 sends and answers
' each good one with a reading frame for a resistive load.
' Usage: mono Device.exe <port, e.g. /dev/ttyUSB0> [load in ohms, default 100]
Module Device

    Sub Main(ByVal args As String())
        Dim port = args(0)
        Dim load = If(args.Length > 1, Double.Parse(args(1), Globalization.CultureInfo.InvariantCulture), 100.0)
        ' Its own end lies outside /dev, so that Scan Ports does not list it. With wait-slave socat
        ' ends, removing both links, once this program has closed its end, however it stops.
        Dim own = IO.Path.Combine(IO.Path.GetTempPath(), "device-" & IO.Path.GetFileName(port))
        Process.Start("socat", $"pty,raw,echo=0,link={port} pty,raw,echo=0,link={own},wait-slave")
        Do Until IO.File.Exists(own) AndAlso IO.File.Exists(port)
            Threading.Thread.Sleep(50)
        Loop
        Console.WriteLine($"Power supply on {port}, load {load} ohms. Ctrl+C stops it.")

        Using line As New IO.FileStream(own, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
            Dim frame(23) As Byte
            Dim setVolt = 0, setAmps = 0
            Dim outputOn = False
            Do
                ' A frame starts with 170; bytes before one are skipped.
                If Not ReadAll(line, frame, 0, 1) Then Exit Do
                If frame(0) <> 170 Then Continue Do
                If Not ReadAll(line, frame, 1, 23) Then Exit Do
                If frame(23) <> Checksum(frame) Then
                    Console.WriteLine("dropped: " & String.Join(" ", frame))
                    Continue Do
                End If
                Console.WriteLine("took:    " & String.Join(" ", frame))
                If frame(1) = 32 Then
                    setVolt = frame(2) * 256 + frame(3)
                    setAmps = frame(4) * 256 + frame(5)
                    outputOn = frame(15) = 1
                End If

                ' Volts in hundredths, amps in thousandths. Past the limit the current is held.
                Dim volt = 0, amps = 0
                If outputOn Then
                    volt = setVolt
                    amps = CInt(setVolt * 10 / load)
                    If amps > setAmps Then
                        amps = setAmps
                        volt = CInt(setAmps * load / 10)
                    End If
                End If
                Dim reading(23) As Byte
                reading(0) = 170
                reading(2) = volt \ 256
                reading(3) = volt Mod 256
                reading(4) = amps \ 256
                reading(5) = amps Mod 256
                reading(23) = Checksum(reading)
                line.Write(reading, 0, 24)
                line.Flush()
                Console.WriteLine("sent:    " & String.Join(" ", reading))
            Loop
        End Using
    End Sub

    ''' <summary>The sum of bytes 0 to 22 mod 256.</summary>
    Function Checksum(ByVal frame As Byte()) As Byte
        Dim c = 0
        For i = 0 To 22
            c += frame(i)
        Next
        Return c Mod 256
    End Function

    Private Function ReadAll(ByVal line As IO.Stream, ByVal frame As Byte(), ByVal offset As Integer, ByVal count As Integer) As Boolean
        Try
            Do While count > 0
                Dim n = line.Read(frame, offset, count)
                If n = 0 Then Return False
                offset += n
                count -= n
            Loop
            Return True
        Catch ex As IO.IOException
            ' socat has stopped.
            Return False
        End Try
    End Function

End Module
