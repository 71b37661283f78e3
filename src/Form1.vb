' Controls a serial-attached device that takes voltage and current setpoints and reports measured
' voltage and current, and plots those readings. The user picks a port and baud rate; Connect
' opens the port, pulses a break, then sends an initial frame from PPSinit followed by a full
' settings frame from PPScmd. Setpoints are kept as decimal digit fields (V1–V4, A1–A4), which
' SetVolt and SetAmps normalise and display. PPScmd packs the digits and the toggle flags into a
' 24-byte frame ending in a sum checksum, and sends it on demand, on each toggle, and on Timer1
' ticks while auto-update or its countdown is active. Incoming 24-byte frames arrive on the serial
' event thread, are copied into sinp, and are handed to the UI thread by ReceivedText, which
' updates the labels and two 301-point ring-buffer charts that have a moving cursor.
Imports System.IO.Ports
Public Class Form1

    ''' <summary>
    ''' Clears both driver buffers before closing, so pending bytes are dropped rather than
    ''' delivered during shutdown; a port that was never opened is left alone.
    ''' </summary>
    Private Sub frmMain_Exit(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        If SerialPort1.IsOpen Then
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.Close()
        End If
    End Sub
    ''' <summary>
    ''' Holds the port names from the most recent scan; an empty result gives UBound -1, which the
    ''' loaders check for.
    ''' </summary>
    Private myPort As Array  'COM-Objekt
    ''' <summary>
    ''' Set only after a successful Open; PPScmd and Timer1_Tick check it before writing, so nothing
    ''' is sent on a closed port.
    ''' </summary>
    Private myComOpen As Boolean = False
    Private myArmOn As Boolean = False

    Private SerialBuffer As String
    Private SerialBufferSize As Integer
    Private Command As String
    ''' <summary>
    ''' Milliseconds PPScmd sleeps after each frame, which spaces out back-to-back commands from
    ''' timer ticks and toggles.
    ''' </summary>
    Private waitabit As Integer = 10
    ''' <summary>
    ''' Sent as byte 16 of every PPScmd frame; Balarm_Click flips it.
    ''' </summary>
    Private alarm As Boolean = False
    Private ovp As Boolean = False
    ''' <summary>
    ''' Arms store mode: when True, the next memory button saves the current digits instead of
    ''' recalling. Any SetVolt or SetAmps call clears it.
    ''' </summary>
    Private setM As Boolean = False
    ''' <summary>
    ''' Row index is the memory slot (0–3) and column index is the digit position (0–3); the fifth
    ''' row and fifth column are never touched.
    ''' </summary>
    Dim MemV(4, 4) As Integer
    Dim MemA(4, 4) As Integer
    ''' <summary>
    ''' Last received frame, written by the serial event thread and read by ReceivedText on the UI
    ''' thread; ReceivedText reads only bytes 2–5.
    ''' </summary>
    Dim sinp(24) As Byte
    ''' <summary>
    ''' Copied into byte 19 of every PPScmd frame.
    ''' </summary>
    Dim OutputMode As Byte = 0

    ''' <summary>
    ''' Fills the port and baud lists and sets up both charts, binding them to the zeroed ring
    ''' arrays so empty plots appear before any data arrives.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'COM-Ports ermitteln
        myPort = IO.Ports.SerialPort.GetPortNames()

        'mögliche Baudraten hinzufügen
        Me.cmbBaud.Items.Add(9600)
        Me.cmbBaud.Items.Add(19200)
        Me.cmbBaud.Items.Add(38400)
        Me.cmbBaud.Items.Add(57600)
        Me.cmbBaud.Items.Add(115200)


        'COM-Ports in ComboBox hinzufügen          
        For i = 0 To UBound(myPort, 1)
            Me.cmbPort.Items.Add(myPort(i))
        Next

        ' With no ports found the list gets a single placeholder text, so the selection on the
        ' next line always has an item to pick.
        If (UBound(myPort, 1) = -1) Then
            Me.cmbPort.Items.Add("- no ports active -")
        End If

        ' Preselects the last port listed (or the placeholder), and 9600 baud as the default.
        Me.cmbPort.Text = Me.cmbPort.Items(Me.cmbPort.Items.Count - 1)
        Me.cmbBaud.Text = Me.cmbBaud.Items(0)

        ' Each chart gets a "Data" line for readings and a "Cursor" line marking the write
        ' position; both are rebound from their arrays on every received frame.
        Me.VoltChart.Series.Clear()
        Me.VoltChart.Series.Add("Data")
        Me.VoltChart.Series("Data").ChartType = DataVisualization.Charting.SeriesChartType.Line
        Me.VoltChart.Series("Data").Color = Drawing.Color.Chartreuse
        Me.VoltChart.Series.Add("Cursor")
        Me.VoltChart.Series("Cursor").ChartType = DataVisualization.Charting.SeriesChartType.Line
        Me.VoltChart.Series("Cursor").Color = Drawing.Color.Gold
        Me.VoltChart.ChartAreas(0).AxisX.Minimum = 0
        ' The X range matches the ring buffer's 0..maxChartPoints indices, so one point is plotted
        ' per slot.
        Me.VoltChart.ChartAreas(0).AxisX.Maximum = maxChartPoints
        Me.VoltChart.ChartAreas(0).AxisY.Minimum = 0
        Me.VoltChart.ChartAreas(0).AxisY.Maximum = 30
        Me.VoltChart.ChartAreas(0).AxisY.Title = "Volt"
        ' The arrays are still all zeros here, so the charts start as flat lines at 0.
        Me.VoltChart.Series("Data").Points.DataBindY(myVoltArrayD)
        Me.VoltChart.Series("Cursor").Points.DataBindY(myCursorArray)
        '*** da aktuelles Diagramm
        '*** es handelt sich um Voltage Diagramm

        Me.AmpsChart.Series.Clear()
        Me.AmpsChart.Series.Add("Data")
        Me.AmpsChart.Series("Data").ChartType = DataVisualization.Charting.SeriesChartType.Line
        Me.AmpsChart.Series("Data").Color = Drawing.Color.Red
        Me.AmpsChart.Series.Add("Cursor")
        Me.AmpsChart.Series("Cursor").ChartType = DataVisualization.Charting.SeriesChartType.Line
        Me.AmpsChart.Series("Cursor").Color = Drawing.Color.Gold
        Me.AmpsChart.ChartAreas(0).AxisX.Minimum = 0
        Me.AmpsChart.ChartAreas(0).AxisX.Maximum = maxChartPoints
        Me.AmpsChart.ChartAreas(0).AxisY.Minimum = 0
        Me.AmpsChart.ChartAreas(0).AxisY.Maximum = 5
        Me.AmpsChart.ChartAreas(0).AxisY.Title = "Ampere"
        Me.AmpsChart.Series("Data").Points.DataBindY(myAmpsArrayD)
        Me.AmpsChart.Series("Cursor").Points.DataBindY(myCursorArray)
        '*** da aktuelles Diagramm
        '*** es handelt sich um Ampere Diagramm

    End Sub


    ''' <summary>
    ''' Rescans ports. Unlike the load path, this disables Connect when none are found, so the
    ''' placeholder text can't be passed to SerialPort as a port name.
    ''' </summary>
    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click

        'COM-Ports ermitteln
        myPort = IO.Ports.SerialPort.GetPortNames()

        Me.cmbPort.Items.Clear()

        'COM-Ports in ComboBox hinzufügen          
        For i = 0 To UBound(myPort, 1)
            Me.cmbPort.Items.Add(myPort(i))
        Next
        ' UBound of an empty array is -1, which is what the port query returns when no ports
        ' exist.
        If (UBound(myPort, 1) = -1) Then
            Me.cmbPort.Items.Add("- no ports active -")
            Me.btnConnect.Enabled = False
        Else
            Me.btnConnect.Enabled = True
        End If

        Me.cmbPort.Text = Me.cmbPort.Items(Me.cmbPort.Items.Count - 1)

    End Sub

    ''' <summary>
    ''' The button caption is the connection state: "Connect" means closed, and any other caption
    ''' closes the port.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        If Me.btnConnect.Text = "Connect" Then
            'Port öffnen
            Try
                ' Fixed line settings of 8 data bits, one stop bit, no parity and no handshake;
                ' only the port and the baud rate come from the user.
                Me.SerialPort1.PortName = Me.cmbPort.Text
                Me.SerialPort1.BaudRate = CInt(cmbBaud.Text)
                Me.SerialPort1.DataBits = 8
                Me.SerialPort1.StopBits = 1
                ' These integer values map to Parity.None and Handshake.None.
                Me.SerialPort1.Parity = 0
                Me.SerialPort1.Handshake = 0
                Me.SerialPort1.RtsEnable = True
                Me.SerialPort1.DtrEnable = False
                Me.SerialPort1.WriteBufferSize = 32000
                Me.SerialPort1.ReadBufferSize = 32000
                ' Timeouts of about 1000 seconds make reads and writes effectively wait rather
                ' than throw.
                Me.SerialPort1.ReadTimeout = 1000000
                Me.SerialPort1.WriteTimeout = 1000000

                Me.SerialPort1.Open()
            Catch eErr As Exception
                ' A port that is gone or busy, or a baud rate that is not a number, leaves the port closed.
                MsgBox(eErr.Message)
                Exit Sub
            End Try

            '------- neu
            Me.SerialPort1.DiscardInBuffer()
            Me.SerialPort1.DiscardOutBuffer()

            'IMPORTANT 
            Me.SerialPort1.BreakState = True
            System.Threading.Thread.Sleep(100)
            Me.SerialPort1.BreakState = False

            Me.btnConnect.Text = "Disconnect"
            ' myComOpen has to be True before PPSinit runs, because PPSinit ends by calling
            ' PPScmd, which sends only when this flag is set.
            myComOpen = True
            PPSinit()
        Else
            'Port schließen

            Me.SerialPort1.DiscardInBuffer()
            Me.SerialPort1.DiscardOutBuffer()
            Me.SerialPort1.Close()
            Me.btnConnect.Text = "Connect"
            myComOpen = False

        End If

    End Sub

    ''' <summary>
    ''' Runs on the serial port's worker thread rather than the UI thread, so it only copies bytes
    ''' and leaves all control updates to ReceivedText.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        Dim inp(24) As Byte
        Dim text As String = ""
        Try

            ' Spins without sleeping until at least 24 bytes are queued, so each pass handles one
            ' whole frame.
            Do Until SerialPort1.BytesToRead > 23
                ' Nop..
            Loop

            ' Only indices 0–23 of the 25-element buffer are filled; the same 24 bytes are
            ' mirrored into sinp for ReceivedText.
            SerialPort1.Read(inp, 0, 24)
            Dim b As Integer = 0
            For b = 0 To 24 - 1
                ' Builds a concatenation of decimal byte values that is passed along, but
                ' ReceivedText decodes from sinp rather than from this string.
                text = text + inp(b).ToString
                sinp(b) = inp(b)
            Next

            ' Any exception during the read or the hand-off is swallowed, so a bad or partial
            ' frame is simply skipped.
            ReceivedText(text)
        Catch eErr As Exception
            '...do nop
        End Try

    End Sub


    ''' <summary>
    ''' Delegate matching ReceivedText's signature, used to re-enter it on the UI thread through
    ''' Invoke.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal [text] As String)
    ''' <summary>
    ''' Decodes the latest frame into the readout labels, writes it into the ring buffers at
    ''' chartPtr, blanks the two following slots, redraws the cursor, and advances chartPtr.
    ''' </summary>
    Private Sub ReceivedText(ByVal [text] As String)

        ' InvokeRequired vergleicht den Thread-ID des
        ' Erstellers mit dem Thread-ID des aktuellen Aufrufers.
        Dim tempFloat As Single

        ' When called from the serial thread, this re-calls itself synchronously on the UI thread,
        ' so only the Else branch ever touches controls or the chart arrays.
        If Me.btnConnect.InvokeRequired Then
            Dim x As New SetTextCallback(AddressOf ReceivedText)
            Me.Invoke(x, New Object() {([text])})

        Else
            Dim ptr As Integer
            Dim ptr1 As Integer
            Dim i As Integer

            ' Bytes 2–3 form a big-endian count of hundredths of a volt, and bytes 4–5 a count of
            ' thousandths of an amp. For example, 4,226 gives 1250, shown as 12.50 V, and 1,244
            ' gives 500, shown as 0.500 A.
            tempFloat = CSng((sinp(2) * 256 + sinp(3)) / 100)
            Me.VoltageRead.Text = tempFloat.ToString("00.00 V")
            myVoltArrayD(chartPtr) = tempFloat
            tempFloat = CSng((sinp(4) * 256 + sinp(5)) / 1000)
            Me.AmpereRead.Text = tempFloat.ToString("0.000 A")
            myAmpsArrayD(chartPtr) = tempFloat

            ' Diagramm aktualisieren
            ptr = chartPtr + 1
            ' Wraps past the last index to 0. For example, chartPtr 299 gives ptr 300 and ptr1 0,
            ' and chartPtr 300 gives ptr 0 and ptr1 1.
            If ptr > maxChartPoints Then
                ptr = 0
            End If
            ptr1 = ptr + 1
            If ptr1 > maxChartPoints Then
                ptr1 = 0
            End If
            'verhindern, dass es Marker gibt, indem die Punkte vor dem Cursor und hinter dem Cursor die 0 gesetzt werden
            myAmpsArrayD(ptr) = 0
            myAmpsArrayD(ptr1) = 0
            myVoltArrayD(ptr) = 0
            myVoltArrayD(ptr1) = 0
            'Diagramm updaten
            Me.VoltChart.Series("Data").Points.DataBindY(myVoltArrayD)
            Me.AmpsChart.Series("Data").Points.DataBindY(myAmpsArrayD)

            ' Get Max Volt value to calculate scaling Cursor Array to max cursor Height
            tempFloat = 0.0
            For i = 1 To maxChartPoints
                If (myVoltArrayD(i) > tempFloat) Then
                    tempFloat = myVoltArrayD(i)
                End If
            Next
            tempFloat = 1.1 * tempFloat
            ' Fill Volt CursorArray with nothing
            For i = 1 To ptr
                myCursorArray(i) = 0.0
            Next
            ' Fill Volt CursorArray with value up to end
            For i = ptr To maxChartPoints
                myCursorArray(i) = tempFloat
            Next
            Me.VoltChart.Series("Cursor").Points.DataBindY(myCursorArray)

            ' Get Max Amps value to calculate scaling Cursor Array to max cursor Height
            tempFloat = 0.0
            For i = 1 To maxChartPoints
                If (myAmpsArrayD(i) > tempFloat) Then
                    tempFloat = myAmpsArrayD(i)
                End If
            Next
            tempFloat = 1.1 * tempFloat
            ' Fill Amps CursorArray with nothing
            For i = 1 To ptr
                myCursorArray(i) = 0.0
            Next
            ' Fill Amps CursorArray with value up to end
            For i = ptr To maxChartPoints
                myCursorArray(i) = tempFloat
            Next
            Me.AmpsChart.Series("Cursor").Points.DataBindY(myCursorArray)

            ' Advances the write slot last, so the sample just stored stays at the old index, then
            ' wraps from maxChartPoints to 0.
            chartPtr = chartPtr + 1
            If chartPtr > maxChartPoints Then
                chartPtr = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Closing is wrapped in Try because the Discard calls throw when the port isn't open; the
    ''' application exits either way.
    ''' </summary>
    Private Sub EndProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndProgram.Click
        Try
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.Close()
        Catch

            ' Do nothing

        End Try
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Sends a fixed 24-byte start frame, waits 100 ms, then sends the current settings through
    ''' PPScmd.
    ''' </summary>
    Private Sub PPSinit()
        Dim buffer(24) As Byte
        Dim c As Integer
        Dim ptr As Integer
        'checksum
        c = 0
        ' The buffer is still all zeros here, so this loop leaves c at 0 and only the later loop
        ' counts.
        For ptr = 0 To 22
            c = c + buffer(ptr)
        Next

        buffer(0) = 170
        buffer(1) = 170
        ' Checksum is the sum of bytes 0–22 modulo 256; here 170 + 170 = 340, and 340 mod 256 = 84
        ' goes in byte 23.
        For ptr = 0 To 22
            c = c + buffer(ptr)
        Next
        buffer(23) = c Mod 256

        Me.SerialPort1.Write(buffer, 0, 24)
        ' Pauses 100 ms before the settings frame; this runs on the UI thread, so the window is
        ' blocked for that time.
        System.Threading.Thread.Sleep(100)
        PPScmd()
    End Sub

    ''' <summary>
    ''' Builds and sends the 24-byte settings frame from the digit fields and the toggle flags; if
    ''' the port isn't open it only shows a message.
    ''' </summary>
    Private Sub PPScmd()
        Dim buffer(24) As Byte
        Dim c As Integer
        Dim ptr As Integer
        Dim a As Integer
        Dim v As Integer

        c = 0

        If (myComOpen) Then

            ' Packs the digits into integer counts: volts in hundredths and amps in thousandths,
            ' the same units the receive decoder divides by. For example, digits 1,2,5,0 give v =
            ' 1250.
            v = V1 * 1000 + V2 * 100 + V3 * 10 + V4
            a = A1 * 1000 + A2 * 100 + A3 * 10 + A4

            buffer(0) = 170
            buffer(1) = 32

            ' Splits the count into a high byte and a low byte: 1250 gives 4 and 226. The caps in
            ' SetVolt and SetAmps keep the maximums at 3000 (11,184) and 5000 (19,136), so both
            ' bytes fit.
            If (v > 255) Then
                buffer(2) = Int(v / 256)
                buffer(3) = v Mod 256
            Else
                buffer(2) = 0
                buffer(3) = v
            End If

            If (a > 255) Then
                buffer(4) = Int(a / 256)
                buffer(5) = a Mod 256
            Else
                buffer(4) = 0
                buffer(5) = a
            End If
            ' Bytes 6–13 are always sent as zero, while bytes 14 and 17 are always 1.
            For ptr = 6 To 13
                buffer(ptr) = 0
            Next
            buffer(14) = 1
            buffer(15) = 0
            ' Byte 15 carries the output power state: 1 when pwr is set, otherwise 0.
            If (pwr) Then
                buffer(15) += 1
            End If
            buffer(16) = 0
            If (alarm) Then
                buffer(16) = 1
            End If
            buffer(17) = 1
            buffer(18) = 0
            ' ProtectMode holds -1 or 0, and any nonzero value is sent as 1.
            If (ProtectMode) Then
                buffer(18) = 1
            End If

            buffer(19) = OutputMode
            buffer(20) = 0
            buffer(21) = 0
            buffer(22) = 0
            ' Same checksum rule as PPSinit: the sum of bytes 0–22 modulo 256 goes in byte 23.
            For ptr = 0 To 22
                c = c + buffer(ptr)
            Next
            buffer(23) = c Mod 256
            Me.SerialPort1.Write(buffer, 0, 24)
            ' Sleeps waitabit ms on the calling thread, which is the UI thread for every caller
            ' here.
            System.Threading.Thread.Sleep(waitabit)
        Else
            ' Toggles and Button1 reach this path when not connected; timer ticks never do,
            ' because they check myComOpen first.
            MsgBox("Please open Port first")
        End If
    End Sub

    ''' <summary>
    ''' Step buttons change only the last digit and rely on SetVolt to carry or borrow; they change
    ''' the display but send nothing.
    ''' </summary>
    Private Sub Vup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vup.Click
        V4 = V4 + 1
        SetVolt()
    End Sub

    Private Sub Vdn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vdn.Click
        V4 = V4 - 1
        SetVolt()
    End Sub

    ''' <summary>
    ''' Each digit selector overwrites one digit with its parsed text, and SetVolt then renormalises
    ''' and redisplays all four.
    ''' </summary>
    Private Sub Vv1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vv1.SelectedIndexChanged
        V1 = CInt(Me.Vv1.Text)
        SetVolt()
    End Sub

    Private Sub Vv2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vv2.SelectedIndexChanged
        V2 = CInt(Me.Vv2.Text)
        SetVolt()
    End Sub

    Private Sub Vv3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vv3.SelectedIndexChanged
        V3 = CInt(Me.Vv3.Text)
        SetVolt()
    End Sub

    Private Sub Vv4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vv4.SelectedIndexChanged
        V4 = CInt(Me.Vv4.Text)
        SetVolt()
    End Sub

    ''' <summary>
    ''' Voltage setpoint digits, in the order tens, units, tenths and hundredths of a volt.
    ''' </summary>
    Private V1 As Integer = 0
    Private V2 As Integer = 0
    Private V3 As Integer = 0
    Private V4 As Integer = 0
    Private Volt As Single
    ''' <summary>
    ''' Normalises the digits after a single step, writes them back to the selectors, and shows the
    ''' value; V1 is limited to 0–3.
    ''' </summary>
    Private Sub SetVolt()
        setM = False
        ' Carries one step upward. For example, 09.99 plus one step gives V4 = 10, which ripples
        ' through to 10.00; going past 30 clamps at 30.00.
        If (V4 > 9) Then
            V4 = 0
            V3 = V3 + 1
            If (V3 > 9) Then
                V3 = 0
                V2 = V2 + 1
                If (V2 > 9) Then
                    V2 = 0
                    V1 = V1 + 1
                    If (V1 > 3) Then
                        V1 = 3
                        V2 = 0
                        V3 = 0
                        V4 = 0
                    End If
                End If
            End If
        End If
        ' Borrows one step downward. For example, 10.00 minus one step gives 09.99; going below
        ' zero clamps to 00.00.
        If (V4 < 0) Then
            V4 = 9
            V3 = V3 - 1
            If (V3 < 0) Then
                V3 = 9
                V2 = V2 - 1
                If (V2 < 0) Then
                    V2 = 9
                    V1 = V1 - 1
                    If (V1 < 0) Then
                        V1 = 0
                        V2 = 0
                        V3 = 0
                        V4 = 0
                    End If
                End If
            End If
        End If
        ' With a tens digit of 3 the lower digits are forced to 0, so 30.00 V is the highest
        ' setpoint.
        If (V1 = 3) Then
            V2 = 0
            V3 = 0
            V4 = 0
        End If

        Me.Vv1.Text = V1
        Me.Vv2.Text = V2
        Me.Vv3.Text = V3
        Me.Vv4.Text = V4
        ' Display value built from the same digits; PPScmd reads the digits, not this Single.
        Volt = V1 * 10 + V2 + V3 / 10 + V4 / 100
        Me.VoltageDisplay.Text = Volt.ToString("00.00 V")
    End Sub

    ''' <summary>
    ''' Current step buttons mirror the voltage ones: last digit only, carry or borrow in SetAmps,
    ''' and nothing sent.
    ''' </summary>
    Private Sub Aup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aup.Click
        A4 = A4 + 1
        SetAmps()
    End Sub

    Private Sub Adn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Adn.Click
        A4 = A4 - 1
        SetAmps()
    End Sub
    Private Sub Av1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Av1.SelectedIndexChanged
        A1 = CInt(Me.Av1.Text)
        SetAmps()
    End Sub

    Private Sub Av2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Av2.SelectedIndexChanged
        A2 = CInt(Me.Av2.Text)
        SetAmps()
    End Sub

    Private Sub Av3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Av3.SelectedIndexChanged
        A3 = CInt(Me.Av3.Text)
        SetAmps()
    End Sub

    Private Sub Av4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Av4.SelectedIndexChanged
        A4 = CInt(Me.Av4.Text)
        SetAmps()
    End Sub
    ''' <summary>
    ''' Current setpoint digits, in the order units, tenths, hundredths and thousandths of an amp.
    ''' </summary>
    Private A1 As Integer = 0
    Private A2 As Integer = 0
    Private A3 As Integer = 0
    Private A4 As Integer = 0
    Private Amps As Single
    ''' <summary>
    ''' Same odometer normalisation as SetVolt, but the leading digit runs 0–5, so the range is
    ''' 0.000 to 5.000 A.
    ''' </summary>
    Private Sub SetAmps()
        setM = False
        If (A4 > 9) Then
            A4 = 0
            A3 = A3 + 1
            If (A3 > 9) Then
                A3 = 0
                A2 = A2 + 1
                If (A2 > 9) Then
                    A2 = 0
                    A1 = A1 + 1
                    ' Overflow past the top clamps to 5.000, not to 9.999.
                    If (A1 > 5) Then
                        A1 = 5
                        A2 = 0
                        A3 = 0
                        A4 = 0
                    End If
                End If
            End If
        End If
        If (A4 < 0) Then
            A4 = 9
            A3 = A3 - 1
            If (A3 < 0) Then
                A3 = 9
                A2 = A2 - 1
                If (A2 < 0) Then
                    A2 = 9
                    A1 = A1 - 1
                    If (A1 < 0) Then
                        A1 = 0
                        A2 = 0
                        A3 = 0
                        A4 = 0
                    End If
                End If
            End If
        End If
        ' A leading digit of 5 zeroes the rest, which makes 5.000 A the maximum.
        If (A1 = 5) Then
            A2 = 0
            A3 = 0
            A4 = 0
        End If

        Me.Av1.Text = A1
        Me.Av2.Text = A2
        Me.Av3.Text = A3
        Me.Av4.Text = A4
        ' For example, digits 0,2,5,0 give 0.250 A, and PPScmd sends the same digits as 250.
        Amps = (A1 + (A2 / 10) + (A3 / 100) + (A4 / 1000))
        Me.AmpereDisplay.Text = Amps.ToString("0.000 A")
    End Sub


    ''' <summary>
    ''' Flips the alarm flag, swaps the button colours to show the state, and sends the change at
    ''' once.
    ''' </summary>
    Private Sub Balarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Balarm.Click
        If (alarm) Then
            alarm = False
            Balarm.BackColor = Drawing.Color.Black
            Balarm.ForeColor = Drawing.Color.Chartreuse
        Else
            alarm = True
            Balarm.BackColor = Drawing.Color.Chartreuse
            Balarm.ForeColor = Drawing.Color.Black
        End If
        PPScmd()
    End Sub
    ''' <summary>
    ''' Protection flag stored as 0 or -1; PPScmd tests it for nonzero when setting byte 18.
    ''' </summary>
    Dim ProtectMode As Integer = 0
    Private Sub Bocp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bocp.Click
        If (ProtectMode) Then
            Bocp.BackColor = Drawing.Color.Black
            Bocp.ForeColor = Drawing.Color.Chartreuse
            ProtectMode = 0
        Else
            Bocp.BackColor = Drawing.Color.Chartreuse
            Bocp.ForeColor = Drawing.Color.Black
            ProtectMode = -1
        End If
        PPScmd()
    End Sub


    Dim pwr As Boolean = False
    ''' <summary>
    ''' Toggles output power. Turning on enables auto-update, so settings are resent every tick;
    ''' turning off disables it but leaves a 10-tick countdown of further sends, so the off state is
    ''' repeated.
    ''' </summary>
    Private Sub Power_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Power.Click
        If (pwr) Then
            Power.BackColor = Drawing.Color.WhiteSmoke
            Power.ForeColor = Drawing.Color.Red
            Power.Text = "POWER ON"
            AutoUpdateCheckBox.Checked = False
            AutoUpdate = False
            AutoUpdateCounter = 10
            pwr = False
        Else
            Power.BackColor = Drawing.Color.Red
            Power.ForeColor = Drawing.Color.Black
            Power.Text = "POWER OFF"
            AutoUpdateCheckBox.Checked = True
            AutoUpdate = True
            pwr = True
        End If
        PPScmd()
    End Sub

    ''' <summary>
    ''' Voltage preset buttons load fixed digits (03.30, 05.00, 09.00, 12.00 and 15.00 V) and go
    ''' through SetVolt, which also cancels store mode.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        V1 = 0
        V2 = 3
        V3 = 3
        V4 = 0
        SetVolt()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        V1 = 0
        V2 = 5
        V3 = 0
        V4 = 0
        SetVolt()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        V1 = 0
        V2 = 9
        V3 = 0
        V4 = 0
        SetVolt()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        V1 = 1
        V2 = 2
        V3 = 0
        V4 = 0
        SetVolt()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        V1 = 1
        V2 = 5
        V3 = 0
        V4 = 0
        SetVolt()
    End Sub

    ''' <summary>
    ''' Current preset buttons load 0.050, 0.100, 0.250, 0.500 and 1.000 A.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        A1 = 0
        A2 = 0
        A3 = 5
        A4 = 0
        SetAmps()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        A1 = 0
        A2 = 1
        A3 = 0
        A4 = 0
        SetAmps()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        A1 = 0
        A2 = 2
        A3 = 5
        A4 = 0
        SetAmps()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        A1 = 0
        A2 = 5
        A3 = 0
        A4 = 0
        SetAmps()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        A1 = 1
        A2 = 0
        A3 = 0
        A4 = 0
        SetAmps()
    End Sub

    ''' <summary>
    ''' Sends the current setpoints; the digit and preset controls change only local state until a
    ''' send happens.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PPScmd()
    End Sub

    ''' <summary>
    ''' Arms store mode; Button21 does the same, and both voltage and current memories share the one
    ''' flag.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        setM = True
    End Sub

    ''' <summary>
    ''' In store mode, saves the four voltage digits into slot id, shows the value next to that
    ''' slot, and disarms; otherwise it loads the slot back through SetVolt. A slot never stored
    ''' recalls 00.00.
    ''' </summary>
    Private Sub SetMemV(ByVal id As Integer)
        Dim temp As Single
        If (setM) Then
            temp = V1 * 10 + V2 + V3 / 10 + V4 / 100
            MemV(id, 0) = V1
            MemV(id, 1) = V2
            MemV(id, 2) = V3
            MemV(id, 3) = V4
            Select Case id
                Case 0
                    M1vl.Text = temp.ToString("00.00")
                Case 1
                    M2vl.Text = temp.ToString("00.00")
                Case 2
                    M3vl.Text = temp.ToString("00.00")
                Case 3
                    M4vl.Text = temp.ToString("00.00")
            End Select
            setM = False
        Else
            ' Recall goes through SetVolt, so the loaded digits are re-clamped and store mode
            ' stays off.
            V1 = MemV(id, 0)
            V2 = MemV(id, 1)
            V3 = MemV(id, 2)
            V4 = MemV(id, 3)
            SetVolt()
        End If
    End Sub
    ''' <summary>
    ''' Current counterpart of SetMemV, with one more decimal place in the shown value.
    ''' </summary>
    Private Sub SetMemA(ByVal id As Integer)
        Dim temp As Single
        If (setM) Then
            temp = A1 + A2 / 10 + A3 / 100 + A4 / 1000
            MemA(id, 0) = A1
            MemA(id, 1) = A2
            MemA(id, 2) = A3
            MemA(id, 3) = A4
            Select Case id
                Case 0
                    M1al.Text = temp.ToString("0.000")
                Case 1
                    M2al.Text = temp.ToString("0.000")
                Case 2
                    M3al.Text = temp.ToString("0.000")
                Case 3
                    M4al.Text = temp.ToString("0.000")
            End Select
            setM = False
        Else
            A1 = MemA(id, 0)
            A2 = MemA(id, 1)
            A3 = MemA(id, 2)
            A4 = MemA(id, 3)
            SetAmps()
        End If
    End Sub

    ''MemA(4, 4) MemV (4, 4)
    Private Sub ma1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ma1.Click
        ' Memory buttons pass slot indices 0–3, which match the Select Case arms that update the
        ' slot labels.
        SetMemA(0)
    End Sub

    Private Sub ma2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ma2.Click
        SetMemA(1)
    End Sub

    Private Sub ma3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ma3.Click
        SetMemA(2)
    End Sub

    Private Sub ma4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ma4.Click
        SetMemA(3)
    End Sub

    Private Sub mv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mv1.Click
        SetMemV(0)
    End Sub

    Private Sub mv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mv2.Click
        SetMemV(1)
    End Sub

    Private Sub mv3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mv3.Click
        SetMemV(2)
    End Sub

    Private Sub mv4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mv4.Click
        SetMemV(3)
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        setM = True
    End Sub
    ''' <summary>
    ''' While True and connected, every Timer1 tick resends the settings frame; it follows the
    ''' checkbox.
    ''' </summary>
    Private AutoUpdate As Boolean = False
    ''' <summary>
    ''' Counts down extra sends, one per tick, and is set to 10 when power is switched off; it
    ''' decreases even when the port is closed.
    ''' </summary>
    Private AutoUpdateCounter As Integer = 0
    ''' <summary>
    ''' The two send conditions are checked separately, so one tick can send twice when both are
    ''' active. The tick also refreshes the clock label.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If (AutoUpdate) Then
            If (myComOpen) Then
                PPScmd()
            End If
        End If
        If (AutoUpdateCounter > 0) Then
            If (myComOpen) Then
                PPScmd()
            End If
            AutoUpdateCounter = AutoUpdateCounter - 1
        End If
        ' Shows the current time of day on each tick.
        Label6.Text = TimeOfDay
    End Sub

    ''' <summary>
    ''' Power_Click also sets Checked, which runs this handler too, so AutoUpdate always ends up
    ''' matching the box.
    ''' </summary>
    Private Sub AutoUpdateCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoUpdateCheckBox.CheckedChanged
        AutoUpdate = AutoUpdateCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Last ring-buffer index, so each array has 301 slots (0..300). Field initializers run in
    ''' declaration order, so this must stay above the array declarations that use it.
    ''' </summary>
    Private maxChartPoints = 300
    ''' <summary>
    ''' Next ring slot that ReceivedText writes to; it wraps from maxChartPoints back to 0.
    ''' </summary>
    Private chartPtr = 0

    ''' <summary>
    ''' Voltage and current rings hold one sample per slot, and the cursor array is reused for both
    ''' charts.
    ''' </summary>
    Dim myVoltArrayD(maxChartPoints) As Double
    Dim myAmpsArrayD(maxChartPoints) As Double
    Dim myCursorArray(maxChartPoints) As Double

    ''' <summary>
    ''' Setting Maximum to NaN returns the chart's Y axis to automatic scaling.
    ''' </summary>
    Private Sub AutoV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoV.Click
        Me.VoltChart.ChartAreas(0).AxisY.Maximum = Double.NaN
    End Sub

    ''' <summary>
    ''' Fixed voltage scales; only the upper limit changes, and the minimum stays at 0 from form
    ''' load.
    ''' </summary>
    Private Sub S30V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S30V.Click
        Me.VoltChart.ChartAreas(0).AxisY.Maximum = 30
    End Sub

    Private Sub S15V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S15V.Click
        Me.VoltChart.ChartAreas(0).AxisY.Maximum = 15
    End Sub

    Private Sub V7V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles V7V.Click
        Me.VoltChart.ChartAreas(0).AxisY.Maximum = 7.5
    End Sub

    ''' <summary>
    ''' Current-chart counterparts: automatic scaling, or fixed tops of 5, 1 and 0.1 A.
    ''' </summary>
    Private Sub AutoA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoA.Click
        Me.AmpsChart.ChartAreas(0).AxisY.Maximum = Double.NaN
    End Sub

    Private Sub S5A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S5A.Click
        Me.AmpsChart.ChartAreas(0).AxisY.Maximum = 5
    End Sub

    Private Sub S1A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S1A.Click
        Me.AmpsChart.ChartAreas(0).AxisY.Maximum = 1.0
    End Sub

    Private Sub S100mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S100mA.Click
        Me.AmpsChart.ChartAreas(0).AxisY.Maximum = 0.1
    End Sub
End Class
