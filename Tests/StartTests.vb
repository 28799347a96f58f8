Imports System.IO
Imports PCtool

Public Class StartTests
    <Fact>
    Public Sub StartShowsTheStoredPortAndExitSavesDefaultTxt()
        Isolated(AddressOf StartAndExit)
    End Sub

    Private Shared Sub StartAndExit()
        Dim lines = Shipped()
        ' The shipped first line stores the port number with one space before its comment, so the
        ' saved line checked below shows whether the number is rewritten straight against the
        ' "//".
        lines(0) = "3 //COM POrt: 1 is first one"
        Dim main = Launch(lines)
        Dim win = Window(Of frmStart)()
        ' Waiting for a non-empty hint keeps the checks below from reading the combo before the
        ' start window has filled it.
        WaitFor(Function() win.lblHint.Text <> "")
        Assert.Equal("COM3", win.cmbCOM.Text)
        Assert.Equal("Please select COM PORT", win.lblHint.Text)
        Act(win, Sub() win.btnExit.PerformClick())
        ' The exit button must end the launched program within ten seconds, and only after that is
        ' Default.txt read back.
        Assert.True(main.Join(10000))
        Dim saved = File.ReadAllLines("Default.txt")
        ' The comparison is exact: the space before "//" is dropped on saving, and every other
        ' line must come back unchanged.
        Assert.Equal("3//COM POrt: 1 is first one", saved(0))
        Assert.Equal(lines.Skip(1), saved.Skip(1))
    End Sub
End Class

Public Class StartPortTests
    <Fact>
    Public Sub APortThatCannotBeOpenedIsReportedAndTheStartWindowAsksAgain()
        Isolated(AddressOf ConnectToMissingPort)
    End Sub

    Private Shared Sub ConnectToMissingPort()
        Dim main = Launch()
        ' After a connection to 8, the saved port line below reads "9", so the number passed to
        ' Connect is one less than the stored port number.
        Dim win = Connect(8)
        Assert.StartsWith("COM PORT ERR Information: ", Answer())
        WaitFor(Function() Not win.COMportSelected)
        Assert.Equal("Please select COM PORT", win.lblHint.Text)
        ' A failed port must not end the program: it is still running after 300 ms, because the
        ' start window asks again.
        Assert.False(main.Join(300))
        Act(win, Sub() win.Close())
        Assert.True(main.Join(10000))
        ' Closing the start window, rather than pressing exit, also saves Default.txt.
        Assert.Equal("9//COM POrt: 1 is first one", File.ReadAllLines("Default.txt")(0))
    End Sub
End Class

Public Class MonitorTests
    Private Shared Function Shown(pgn1 As Byte, pgn2 As Byte, ParamArray changes As String()) As RealTimeData
        Dim lines = Shipped()
        For i As Integer = 0 To 28
            Start.DefaultData(i) = lines(i + 1)
        Next
        For Each change In changes
            ' Each change reads "index=line": the text before the first "=" picks the entry, and
            ' everything after it replaces the whole stored line, comment included.
            Start.DefaultData(CInt(change.Split("="c)(0))) = change.Substring(change.IndexOf("="c) + 1)
        Next
        ' The PGN widths are set before Show so that loading can use them; with width 1, "3F1A"
        ' shows as "1A", and with width 2, "9912AB" shows as "12AB".
        Start.extraPGN1 = pgn1
        Start.extraPGN2 = pgn2
        Dim monitor As New RealTimeData
        monitor.Show()
        Return monitor
    End Function

    <Fact>
    Public Sub LoadPutsEveryStoredEntryIntoItsControl()
        Using monitor = Shown(1, 2, "4=1  //Disable DTC Button, 1 is enable 0 is disable", "5=2  //Fault Qty", "27=3F1A //Additional PGN1 (Hex): x", "28=9912AB //Additional PGN2 (Hex): x")
            Assert.Equal(0.5, monitor.MyfuelMeterLeft.Value)
            Assert.Equal(0.75, monitor.MyfuelMeterRight.Value)
            Assert.Equal(60, monitor.MySpeedMeter1.Value)
            Assert.Equal(85, monitor.MyCoolantTemMeter1.Value)
            ' The coolant meter's own text box must show the same value as its gauge.
            Assert.Equal("85", monitor.MyCoolantTemMeter1.TextBox1.Text)
            Assert.True(monitor.chkDTC.Checked)
            Assert.Equal("2", monitor.ledFaultQty.Value)
            Dim boxes = {monitor.txtAPPos1, monitor.txtEPload, monitor.txtActualEngPercTorq, monitor.txtEngineSpeed, monitor.txtFuelRate,
                monitor.txtBoostPressure, monitor.txtDelivayPressure, monitor.txtOilPressure, monitor.txtCoolantPressure, monitor.txtFuelTem,
                monitor.txtEngineOilTem, monitor.txtBarometricPress, monitor.txtAmbientAirTem, monitor.txtAirInletTem, monitor.txtVoltage,
                monitor.txtLatitude, monitor.txtLongitude, monitor.txtHeightGPS, monitor.txtSpeedGPS, monitor.txtEngineRatedSpeed, monitor.txtWaherFluidLevel}
            Assert.Equal({"23", "40", "35", "1500", "20", "20", "50", "40", "15", "30", "90", "14.5", "25", "35", "24", "45.5", "120.25", "100", "60", "2100", "50"}, boxes.Select(Function(b) b.Text))
            Assert.Equal("1A", monitor.txtPFN_PC1.Text)
            Assert.Equal("12AB", monitor.txtPGN_PC2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnEditIsStoredInRangeAndRefusedOutOfRangeOrNotANumber()
        Using monitor = Shown(0, 0), m As New Messages
            ' A valid edit is stored at once as the number followed by the entry's comment text.
            monitor.txtAPPos1.Text = "55"
            Assert.Equal("55  //Accelerator Pedal Position 1: x%, 23 means 23%", Start.DefaultData(6))
            ' 100.5 lies outside 0 to 100, so it is refused and the box returns to the last good
            ' value, 55.
            monitor.txtAPPos1.Text = "100.5"
            Assert.Equal("55", monitor.txtAPPos1.Text)
            ' Text that is not a number resets both the box and the stored entry to 0.
            monitor.txtAPPos1.Text = "lots"
            Assert.Equal("0", monitor.txtAPPos1.Text)
            Assert.Equal("0  //Accelerator Pedal Position 1: x%, 23 means 23%", Start.DefaultData(6))
            ' Boxes for signed quantities accept a lone "-" while the user types, with no message
            ' and no change to the store, as the next check on DefaultData(8) shows.
            For Each box In {monitor.txtActualEngPercTorq, monitor.txtFuelTem, monitor.txtEngineOilTem, monitor.txtAmbientAirTem, monitor.txtAirInletTem, monitor.txtLatitude, monitor.txtLongitude, monitor.txtHeightGPS}
                box.Text = "-"
                Assert.Equal("-", box.Text)
            Next
            Assert.Equal("35 //Actual engine-percent torque: x %, 23 means 23%", Start.DefaultData(8))
            monitor.txtActualEngPercTorq.Text = "-125"
            Assert.Equal("-125 //Actual engine-percent torque: x %, 23 means 23%", Start.DefaultData(8))
            ' Exactly two messages appear, one for 100.5 and one for "lots"; neither "-" nor
            ' "-125" raises any.
            Assert.Equal({"Data input is wrong: Input Data error, data range is 0% to 100%", "PCtool: Input Data must be decimal number"}, m.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub HexPgnBoxesTakeUpToTheirWidthsCapAndRefuseOtherText()
        ' Widths 1 and 4 give caps of FA and FAFFFFFF; a value at the cap is stored, and one just
        ' above it is refused and the box keeps the old text.
        Using monitor = Shown(1, 4), m As New Messages
            monitor.txtPFN_PC1.Text = "FA"
            Assert.Equal("FA //Additional PGN1 (Hex): x", Start.DefaultData(27))
            monitor.txtPFN_PC1.Text = "FB"
            Assert.Equal("FA", monitor.txtPFN_PC1.Text)
            monitor.txtPGN_PC2.Text = "FAFFFFFF"
            Assert.Equal("FAFFFFFF //Additional PGN2 (Hex): x", Start.DefaultData(28))
            monitor.txtPGN_PC2.Text = "FB000000"
            Assert.Equal("FAFFFFFF", monitor.txtPGN_PC2.Text)
            ' Non-hex text resets the box and the stored entry to 0, like a bad decimal entry.
            monitor.txtPGN_PC2.Text = "XYZ"
            Assert.Equal("0", monitor.txtPGN_PC2.Text)
            Assert.Equal("0 //Additional PGN2 (Hex): x", Start.DefaultData(28))
            Assert.Equal(3, m.Seen.Count)
            Assert.EndsWith("Input Data error, data range is 0 to Hex: FA", m.Seen(0))
            Assert.EndsWith("Input Data error, data range is 0 to Hex: FAFFFFFF", m.Seen(1))
            Assert.EndsWith("Must be 0-9 A-F Hex Data and maimum 32 bit", m.Seen(2))
        End Using
    End Sub

    <Fact>
    Public Sub TheDtcButtonCountsFaultsUpToThreeOnlyWhenEnabled()
        Using monitor = Shown(0, 0)
            ' While DTC counting is disabled, a click on the button leaves the fault count at 0.
            Click(monitor.MyPushButton1, 41, 41)
            Assert.Equal("0", monitor.ledFaultQty.Value)
            monitor.chkDTC.Checked = True
            Assert.Equal("1  //Disable DTC Button, 1 is enable 0 is disable", Start.DefaultData(4))
            ' Four clicks once DTC counting is enabled leave the count at 3, so the fourth click
            ' is ignored.
            For i As Integer = 1 To 4
                Click(monitor.MyPushButton1, 41, 41)
            Next
            Assert.Equal("3", monitor.ledFaultQty.Value)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheMonitorStoresItsGaugesAndSaveWritesAllLines()
        Isolated(AddressOf CloseAndSave)
    End Sub

    Private Shared Sub CloseAndSave()
        Dim main = Launch()
        Dim win = Window(Of frmStart)()
        WaitFor(Function() win.lblHint.Text <> "")
        Dim monitor As RealTimeData = Nothing
        Act(win, Sub()
                     monitor = New RealTimeData
                     monitor.Show()
                     monitor.MyfuelMeterLeft.Value = 0.25
                     monitor.MySpeedMeter1.Value = 88
                     monitor.MyCoolantTemMeter1.Value = 101
                     monitor.chkDTC.Checked = True
                     monitor.ledFaultQty.Value = "2"
                     ' Closing the monitor writes its gauges, check box and fault count back into
                     ' the store, which the exit that follows saves.
                     monitor.Close()
                 End Sub)
        Act(win, Sub() win.btnExit.PerformClick())
        Assert.True(main.Join(10000))
        Dim saved = File.ReadAllLines("Default.txt")
        ' 30 lines means the port line plus the 29 entries; the second fuel tank, untouched here,
        ' keeps its shipped 0.75.
        Assert.Equal(30, saved.Length)
        Assert.Equal({"0.25 //The First Tank Fuel Level: x , 0.3 means 30%", "0.75 //The Second Tank Fuel Level: x, 0.3 means 30%", "88 //Vehicle speed: x Km/h",
            "101  //coolant temperature: x degree Celsius", "1  //Disable DTC Button, 1 is enable 0 is disable", "2  //Fault Qty"}, saved.Skip(1).Take(6))
    End Sub
End Class
