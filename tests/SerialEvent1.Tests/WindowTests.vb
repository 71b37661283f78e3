''' <summary>
''' Drives the main window through xUnit facts, each handing a form to Run and then clicking named
''' buttons, choosing digit values and reading back what controls show or how chart axes are set.
''' The facts cover start-up state, setting voltage and current by steps, digit boxes and presets,
''' carry and borrow across digits with pinning to 30 V and 5 A, the memory slots, chart scaling and
''' exit.
''' </summary>
Public Class WindowTests

    <Fact>
    Sub StartListsPortsAndBaudRatesAndRunsTheClock()
        Run(Sub(form)
                Dim ports = Find(Of ComboBox)(form, "cmbPort")
                Assert.NotEmpty(ports.Items)
                ' The port box's text equals its last item, so start-up selects the last listed
                ' port.
                Assert.Equal(ports.Items(ports.Items.Count - 1), ports.Text)
                Dim baud = Find(Of ComboBox)(form, "cmbBaud")
                ' Baud rates are held as Integer items, and the cast fails if any item is of
                ' another type.
                Assert.Equal({9600, 19200, 38400, 57600, 115200}, baud.Items.Cast(Of Integer)())
                Assert.Equal("9600", baud.Text)
                Dim volts = Find(Of DataVisualization.Charting.Chart)(form, "VoltChart")
                Assert.Equal({"Data", "Cursor"}, volts.Series.Select(Function(s) s.Name))
                Assert.Equal(30.0, volts.ChartAreas(0).AxisY.Maximum)
                Assert.Equal(5.0, Find(Of DataVisualization.Charting.Chart)(form, "AmpsChart").ChartAreas(0).AxisY.Maximum)

                ' Label6 starts out showing its own name, so this wait passes once the clock first
                ' writes to it.
                Assert.True(PumpUntil(Function() Shown(form, "Label6") <> "Label6"))
                Dim first = Shown(form, "Label6")
                ' The text must parse as a time within five seconds of now, so the label carries
                ' the current time of day.
                Assert.InRange((Date.Now.TimeOfDay - Date.Parse(first).TimeOfDay).TotalSeconds, 0, 5)
                ' A different value within 3000 ms shows the clock keeps ticking rather than
                ' writing once.
                Assert.True(PumpUntil(Function() Shown(form, "Label6") <> first, 3000))
            End Sub)
    End Sub

    <Fact>
    Sub SetVoltageByStepsDigitsAndPresets()
        Run(Sub(form)
                ' Three steps up and one down from zero leave two steps of 0.01 V, giving 00.02 V.
                Click(form, "Vup", "Vup", "Vup", "Vdn")
                Assert.Equal("00.02 V", Shown(form, "VoltageDisplay"))
                ' Vv2 is the units digit and Vv3 the tenths, so 00.02 becomes 07.42 with the
                ' hundredths untouched.
                Choose(form, "Vv2", "7")
                Choose(form, "Vv3", "4")
                Assert.Equal("07.42 V", Shown(form, "VoltageDisplay"))
                For Each preset In {("Button2", "03.30 V"), ("Button3", "05.00 V"), ("Button4", "09.00 V"), ("Button5", "12.00 V"), ("Button6", "15.00 V")}
                    Click(form, preset.Item1)
                    Assert.Equal(preset.Item2, Shown(form, "VoltageDisplay"))
                Next
            End Sub)
    End Sub

    <Fact>
    Sub SetCurrentByStepsDigitsAndPresets()
        Run(Sub(form)
                ' Two steps up and one down leave one step of 0.001 A.
                Click(form, "Aup", "Aup", "Adn")
                Assert.Equal("0.001 A", Shown(form, "AmpereDisplay"))
                ' Av1 is the units digit and Av3 the hundredths, so 0.001 becomes 2.081.
                Choose(form, "Av1", "2")
                Choose(form, "Av3", "8")
                Assert.Equal("2.081 A", Shown(form, "AmpereDisplay"))
                For Each preset In {("Button11", "0.050 A"), ("Button10", "0.100 A"), ("Button9", "0.250 A"), ("Button8", "0.500 A"), ("Button7", "1.000 A")}
                    Click(form, preset.Item1)
                    Assert.Equal(preset.Item2, Shown(form, "AmpereDisplay"))
                Next
            End Sub)
    End Sub

    <Fact>
    Sub VoltageCarriesBorrowsAndIsPinnedToItsRange()
        Run(Sub(form)
                ' The 9 V preset plus 9s in the last two digits gives 09.99, and one step up
                ' carries through every digit to 10.00.
                Click(form, "Button4")
                Choose(form, "Vv3", "9")
                Choose(form, "Vv4", "9")
                Click(form, "Vup")
                Assert.Equal("10.00 V", Shown(form, "VoltageDisplay"))
                Click(form, "Vdn")
                Assert.Equal("09.99 V", Shown(form, "VoltageDisplay"))
                ' The borrow back down rewrites each digit box, not only the display.
                Assert.Equal({"0", "9", "9", "9"}, {"Vv1", "Vv2", "Vv3", "Vv4"}.Select(Function(n) Shown(form, n)))

                ' A tens digit of 2 gives 29.99, one step reaches the 30.00 cap, and a further
                ' step stays there.
                Choose(form, "Vv1", "2")
                Click(form, "Vup")
                Assert.Equal("30.00 V", Shown(form, "VoltageDisplay"))
                Click(form, "Vup")
                Assert.Equal("30.00 V", Shown(form, "VoltageDisplay"))

                Click(form, "Button6")
                ' From the 15 V preset a tens digit of 3 would give 35.00, which is pinned to
                ' 30.00 with the lower digits zeroed.
                Choose(form, "Vv1", "3")
                Assert.Equal("30.00 V", Shown(form, "VoltageDisplay"))
                Assert.Equal({"3", "0", "0", "0"}, {"Vv1", "Vv2", "Vv3", "Vv4"}.Select(Function(n) Shown(form, n)))

                Choose(form, "Vv1", "0")
                ' Clearing the tens digit leaves 00.00, and stepping down from zero stays at zero.
                Click(form, "Vdn")
                Assert.Equal("00.00 V", Shown(form, "VoltageDisplay"))
            End Sub)
    End Sub

    <Fact>
    Sub CurrentCarriesBorrowsAndIsPinnedToItsRange()
        Run(Sub(form)
                ' From the zero start this gives 0.999, so one step up carries to 1.000.
                Choose(form, "Av2", "9")
                Choose(form, "Av3", "9")
                Choose(form, "Av4", "9")
                Click(form, "Aup")
                Assert.Equal("1.000 A", Shown(form, "AmpereDisplay"))
                Click(form, "Adn")
                Assert.Equal("0.999 A", Shown(form, "AmpereDisplay"))

                ' A units digit of 4 gives 4.999, and one step reaches the 5.000 cap.
                Choose(form, "Av1", "4")
                Click(form, "Aup")
                Assert.Equal("5.000 A", Shown(form, "AmpereDisplay"))
                Click(form, "Aup")
                Assert.Equal("5.000 A", Shown(form, "AmpereDisplay"))

                Click(form, "Button9")
                ' From the 0.250 A preset a units digit of 5 would give 5.250, pinned to 5.000.
                Choose(form, "Av1", "5")
                Assert.Equal("5.000 A", Shown(form, "AmpereDisplay"))
                Assert.Equal({"5", "0", "0", "0"}, {"Av1", "Av2", "Av3", "Av4"}.Select(Function(n) Shown(form, n)))

                Choose(form, "Av1", "0")
                Click(form, "Adn")
                Assert.Equal("0.000 A", Shown(form, "AmpereDisplay"))
            End Sub)
    End Sub

    <Fact>
    Sub MemoriesStoreAfterSetAndRecallOtherwise()
        Run(Sub(form)
                ' Button16 and Button21 arm a store, so the next memory button saves 12 V into
                ' slot 2 and 0.250 A into slot 4; memory labels show the value without its unit.
                Click(form, "Button5", "Button16", "mv2", "Button9", "Button21", "ma4")
                Assert.Equal("12.00", Shown(form, "M2vl"))
                Assert.Equal("0.250", Shown(form, "M4al"))
                ' Without arming, the memory buttons recall, overwriting the 3.30 V and 1.000 A
                ' presets just set.
                Click(form, "Button2", "Button7", "mv2", "ma4")
                Assert.Equal("12.00 V", Shown(form, "VoltageDisplay"))
                Assert.Equal("0.250 A", Shown(form, "AmpereDisplay"))
            End Sub)
    End Sub

    <Fact>
    Sub AnEditBetweenSetAndMemoryCancelsTheStore()
        Run(Sub(form)
                ' The step after arming cancels the store, so mv1 recalls the unused slot 1 and
                ' 15.01 V drops to 00.00 V.
                Click(form, "Button6", "Button16", "Vup", "mv1")
                Assert.Equal("00.00", Shown(form, "M1vl"))
                Assert.Equal("00.00 V", Shown(form, "VoltageDisplay"))
                Click(form, "Button7", "Button21", "Adn", "ma1")
                ' The unused current slot's label reads 00.00, and recalling it sets 0.000 A.
                Assert.Equal("00.00", Shown(form, "M1al"))
                Assert.Equal("0.000 A", Shown(form, "AmpereDisplay"))
            End Sub)
    End Sub

    <Fact>
    Sub ScalingButtonsSetTheUpperBounds()
        Run(Sub(form)
                Dim volts = Find(Of DataVisualization.Charting.Chart)(form, "VoltChart").ChartAreas(0).AxisY
                Dim amps = Find(Of DataVisualization.Charting.Chart)(form, "AmpsChart").ChartAreas(0).AxisY
                ' AutoV sets the maximum to NaN, which leaves the chart to pick the axis bound
                ' itself.
                For Each scale In {("S15V", 15.0), ("V7V", 7.5), ("AutoV", Double.NaN), ("S30V", 30.0)}
                    Click(form, scale.Item1)
                    Assert.Equal(scale.Item2, volts.Maximum)
                Next
                For Each scale In {("S1A", 1.0), ("S100mA", 0.1), ("AutoA", Double.NaN), ("S5A", 5.0)}
                    Click(form, scale.Item1)
                    Assert.Equal(scale.Item2, amps.Maximum)
                Next
            End Sub)
    End Sub

    <Fact>
    Sub ExitEndsTheProgram()
        Run(Sub(form)
                Click(form, "EndProgram")
                ' Either a disposed or a hidden form passes, but no form may remain open.
                Assert.True(form.IsDisposed OrElse Not form.Visible)
                Assert.Empty(Application.OpenForms)
            End Sub)
    End Sub

End Class
