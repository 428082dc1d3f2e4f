''' <summary>
''' The measuring jobs against the instrument stand-in. Expected values are worked out from its
''' settings: voltage word, temperature word, amplitude, coercive field, saturation, branch width.
''' </summary>
Public Class MeasureTests
    Shared ReadOnly Standard As Double() = {150, 675, 10, 4, 3, 2}
    ''' <summary>
    ''' The temperature shown for temperature word 675: (675 − 328) / 1.5411 ≈ 225.17, CInt gives
    ''' 225, and less 200 gives 25.
    ''' </summary>
    ReadOnly temperature As Integer = CInt((675 - 328) / 1.5411) - 200
    ''' <summary>
    ''' Z for the standard run is Vpp over the loop span. Vpp is the voltage word times 10, 1500,
    ''' and the span is 2 × amplitude 10, so Z = 1500 / 20 = 75, shown as 075.
    ''' </summary>
    ReadOnly z As Double = 150 * 10 / (2 * 10)
    ' µC/cm² for one unit of Y: 35 × 0.1 over the electrode area π D² / 4 with π = 3.14, D = 1.05 cm.
    ReadOnly perY As Double = 3.5 / (3.14 * 1.05 ^ 2 / 4)

    ''' <summary>
    ''' Passes when actual lies within 1% of expected on either side. Abs keeps the range ordered
    ''' for a negative expected value, and an expected 0 needs an exact 0.
    ''' </summary>
    Shared Sub Near(expected As Double, actual As Object)
        Assert.InRange(CDbl(actual), expected - Math.Abs(expected) / 100, expected + Math.Abs(expected) / 100)
    End Sub

    <Fact>
    Sub ConnectAndDisconnectShowThePortState()
        Connect(Standard)
        WaitFor(Function() Main.Panel1.BackColor = Drawing.Color.Lime)
        ' A second Connect while the port is open shows a message box, and Answer returns its
        ' text.
        Assert.Equal("ooooooooo", Answer(Main.Button1))
        Run(Sub() Main.Button2.PerformClick())
        WaitFor(Function() Main.Panel1.BackColor = Drawing.Color.Red)
    End Sub

    <Fact>
    Sub OnlineShowsTheWordsAndTheLiveLoopUntilOffline()
        Connect(150, 675, 8, 4, 3, 2)
        Run(Sub() Main.Button9.PerformClick())
        WaitFor(Function() Main.Chart1.Series(0).Points.Count > 0 AndAlso Math.Round(Main.Chart1.Series(0).Points.Max(Function(p) p.X), 1) = 8)
        Run(Sub()
                Assert.Equal("150", Main.Label2.Text)
                Assert.Equal(temperature.ToString(), Main.Label9.Text)
                ' Clicked on the UI thread just before the check, so Timer2 is already off when
                ' the click returns, with no waiting.
                Main.Button3.PerformClick()
                Assert.False(Main.Timer2.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub MeasuringGoesOnAfterDisconnectWhileOnline()
        Connect(Standard)
        Run(Sub() Main.Button9.PerformClick())
        WaitFor(Function() Main.Label2.Text = "150")
        Run(Sub() Main.Button2.PerformClick())
        WaitForTicks(41)
        Reconnect(300, 675, 10, 4, 3, 2)
        WaitFor(Function() Main.Label2.Text = "300")
        ' A capture must still finish after the gap.
        Capture()
    End Sub

    <Fact>
    Sub CaptureStartedBeforeConnectEndsOnceConnected()
        ' The capture starts with no port open. It must wait through the ticks and end only once
        ' Reconnect opens the port.
        Run(Sub()
                Main.Button2.PerformClick()
                Main.Button6.PerformClick()
            End Sub)
        WaitForTicks(41)
        Reconnect(Standard)
        WaitFor(Function() Main.Label1.Text = "--DONE--")
    End Sub

    Shared Sub WaitForTicks(count As Integer)
        Dim ticks As Integer
        ' ticks is written by the handler and read by the condition, both on the UI thread through
        ' Run.
        Dim tick As EventHandler = Sub() ticks += 1
        Run(Sub() AddHandler Main.Timer2.Tick, tick)
        WaitFor(Function() ticks >= count)
        Run(Sub() RemoveHandler Main.Timer2.Tick, tick)
    End Sub

    <Fact>
    Sub PlotCapturesOneLoopAndEnablesRecord()
        Connect(Standard)
        Capture()
        Run(Sub()
                Main.Button7.PerformClick()
                Main.Button4.PerformClick()
            End Sub)
        WaitFor(Function() Main.Label1.Text = "--DONE--")
        Run(Sub()
                Assert.True(Main.Button7.Enabled)
                Assert.False(Main.Timer2.Enabled)
                ' Frame 25 has sin = 1, so the captured loop's largest X equals amplitude 10,
                ' checked to 2 decimals.
                Assert.Equal(10, Main.Chart1.Series(0).Points.Max(Function(p) p.X), 2)
            End Sub)
    End Sub

    <Fact>
    Sub CalibrateGivesTheSpanAndZ()
        Connect(Standard)
        Capture()
        Run(Sub()
                Main.Button12.PerformClick()
                ' The span is peak-to-peak X, 2 × 10 = 20, formatted 20.00. Z is 75, formatted
                ' 075.
                Assert.Equal(Format(2 * 10, "0.00"), Main.Label16.Text)
                Assert.Equal(Format(z, "000"), Main.Label17.Text)
            End Sub)
    End Sub

    <Fact>
    Sub RecordInVoltageModeGivesEcPrPsAndMarksTheLoop()
        Refresh()
        Record(1, Standard)
        Dim values As Object() = Row(0)
        Assert.Equal(1, values(0))
        ' E = Vpp / (2 × thickness) = 1500 / 0.32 = 4687.5, checked to 3 decimals.
        Assert.Equal(1500 / (2 * 0.16), CDbl(values(1)), 3)
        ' Ec: the rising branch crosses Y = 0 where X equals the coercive field 4. Times Z = 75
        ' and divided by 0.16, that gives 1875.
        Near(4 * z / 0.16, values(2))
        ' Pr: at X = 0, Y has size 3 tanh(4 / 2) ≈ 2.89, converted by perY.
        Near(3 * Math.Tanh(4 / 2) * perY, values(3))
        ' Ps: at the peak X = 10 the cosine is not positive, so Y = 3 tanh((10 + 4) / 2) = 3 tanh
        ' 7, nearly the saturation of 3.
        Near(3 * Math.Tanh((10 + 4) / 2) * perY, values(4))
        Run(Sub()
                Assert.Equal(6, Main.Chart1.Series(1).Points.Count)
                Assert.False(Main.Button7.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub RecordInTempModeLeavesOutANegativeEc()
        Refresh()
        ' Coercive −4 swaps the branches, so Ec comes out negative. In Temp mode that row is left
        ' out, and RowCount stays 1, the count of an empty table here.
        Record(2, 150, 675, 10, -4, 3, 2)
        Assert.Equal(1, Run(Function() Main.DataGridView2.RowCount))
        Record(2, Standard)
        Dim values As Object() = Row(0)
        ' In Temp mode column 1 holds the temperature, 25, instead of E.
        Assert.Equal(temperature, values(1))
        Near(4 * z / 0.16, values(2))
    End Sub

    <Fact>
    Sub RecordWithNoTypeGivesVppAndTemperatureAndRefreshClears()
        Refresh()
        Record(3, Standard)
        ' With no type, column 1 holds Vpp as a Single, 1500, column 2 holds the temperature, and
        ' Pr and Ps stay empty.
        Assert.Equal(New Object() {1, 1500.0F, temperature, Nothing, Nothing}, Row(0))
        Refresh()
        Assert.Equal(1, Run(Function() Main.DataGridView2.RowCount))
    End Sub
End Class
