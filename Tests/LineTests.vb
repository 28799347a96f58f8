Imports System.IO
Imports PCtool

''' <summary>End to end: Start.Main on the virtual line with the stand-in simulator on its other end.</summary>
Public Class LineTests
    ''' <summary>Connects to COM1 and returns the monitor that the handshake opens, once it sends.</summary>
    Private Shared Function Connected(line As Line) As RealTimeData
        Dim win = Connect(0)
        Dim monitor = Window(Of RealTimeData)()
        ' A printed frame means the handshake was answered and the monitor has started sending.
        WaitFor(Function() line.Frames().Length > 0)
        ' By then the start window must be disposed, not just hidden.
        Assert.True(win.IsDisposed)
        Return monitor
    End Function

    <Fact>
    Public Sub TheHandshakeOpensTheMonitorWithThePgnBoxesOfTheSimulatorsWidths()
        ' Each scenario runs in its own application domain, so Start's shared fields and port
        ' begin unset.
        Isolated(AddressOf Handshake)
    End Sub

    Private Shared Sub Handshake()
        Dim main = Launch()
        Using line As New Line("0", "2")
            Dim monitor = Connected(line)
            Assert.Contains("Handshake answered", line.Output())
            Act(monitor, Sub()
                             ' With simulator arguments "0" and "2", the first extra PGN label and
                             ' box must be hidden and the second label and box shown.
                             Assert.False(monitor.lblExtraPGN1.Visible Or monitor.txtPFN_PC1.Visible)
                             Assert.True(monitor.lblExtraPGN2.Visible And monitor.txtPGN_PC2.Visible)
                             monitor.Close()
                         End Sub)
            ' Closing the monitor must let Start.Main return within 10 s.
            Assert.True(main.Join(10000))
        End Using
    End Sub

    <Fact>
    Public Sub NoiseBeforeTheHandshakeReplyIsDroppedAndTheNextReplyOpensTheMonitor()
        Isolated(AddressOf NoisyHandshake)
    End Sub

    Private Shared Sub NoisyHandshake()
        Dim main = Launch()
        Using line As New Line()
            Connect(0)
            ' This kills the simulator and writes stray bytes itself. The sleep lets the program
            ' take in and drop them before the reply comes as a separate write.
            line.WriteInstead({&H55, 0, &H55})
            Threading.Thread.Sleep(300)
            line.WriteInstead({0, 0, 2, 0})
            Dim monitor = Window(Of RealTimeData)()
            Act(monitor, Sub()
                             Assert.True(monitor.txtPGN_PC2.Visible)
                             monitor.Close()
                         End Sub)
            Assert.True(main.Join(10000))
        End Using
    End Sub

    <Fact>
    Public Sub EveryFrameCarriesTheMonitorsValuesScaledWithItsChecksum()
        Isolated(AddressOf Sending)
    End Sub

    Private Shared Sub Sending()
        Dim main = Launch()
        Using line As New Line("1", "4")
            Dim monitor = Connected(line)
            Act(monitor, Sub()
                             monitor.txtActualEngPercTorq.Text = "-20"
                             monitor.txtLatitude.Text = "-33.25"
                             monitor.MySpeedMeter1.Value = 100.5
                             monitor.txtPGN_PC2.Text = "1A2B3C"
                         End Sub)
            ' Only a frame whose byte 47 holds &H2B from the typed "1A2B3C" is taken. Earlier
            ' frames sent before the edits are skipped.
            Dim frame = WaitFor(Function() line.Frames().LastOrDefault(Function(f) f(47) = &H2B))
            Assert.Equal(52, frame.Length)
            Assert.Equal(New Byte() {&HFF, &H3A, 40}, frame.Take(3))               ' address, pedal 23 / 0.4, load 40
            ' 100.5 * 256 = 25728 = &H6480, sent low byte first. Torque -20 + 125 = 105.
            Assert.Equal(New Byte() {&H80, &H64, 105}, frame.Skip(3).Take(3))      ' speed 100.5 * 256, torque -20 + 125
            ' 1500 / 0.125 = 12000 = &H2EE0, low byte first.
            Assert.Equal(New Byte() {&HE0, &H2E}, frame.Skip(6).Take(2))           ' engine speed 1500 / 0.125
            Assert.Equal(&HFF, frame(10))                               ' no fault count while DTC is off
            Assert.Equal(30 + 40, frame(16))                            ' fuel temperature + 40
            ' (-33.25 + 210) / 0.0000001 = 1767500000. The range of 1000 either side allows for
            ' floating-point rounding.
            Assert.InRange(BitConverter.ToUInt32(frame, 25), 1767499000UI, 1767501000UI) ' latitude (-33.25 + 210) / 0.0000001
            Assert.Equal(New Byte() {&H1A, 0, 0, 0, &H3C, &H2B, &H1A, 0}, frame.Skip(42).Take(8))
            ' The checksum is the low byte of the sum of bytes 1 to 49, leaving out the address in
            ' byte 0. Byte 51 closes the frame.
            Assert.Equal(frame.Skip(1).Take(49).Sum(Function(b) CInt(b)) And &HFF, frame(50))
            Assert.Equal(&HFC, frame(51))
            Act(monitor, Sub() monitor.Close())
            Assert.True(main.Join(10000))
        End Using
    End Sub

    <Fact>
    Public Sub TripDataFromGoodAnswersIsShownAndABadChecksumChangesNothing()
        Isolated(AddressOf Receiving)
    End Sub

    Private Shared Sub Receiving()
        Dim main = Launch()
        Using line As New Line("0", "0", "1000", "500", "20000", "50000")
            Dim monitor = Connected(line)
            Act(monitor, Sub()
                             monitor.txtFuelRate.Text = "3000"
                             monitor.MySpeedMeter1.Value = 250
                         End Sub)
            ' The simulator's arguments fill the trip and total fields. Waiting until the trip
            ' values leave zero shows that its answers are being read.
            WaitFor(Function() monitor.ledTripDistance.Value <> "0" AndAlso monitor.ledTripDistance.Value <> "0.0" AndAlso monitor.txtEngineTripFuel.Text <> "0")
            Assert.Equal("500", monitor.txtTptalEngineHours.Text.Substring(0, 3))
            Assert.Equal("20000", monitor.txtTotalEngineRevolotions.Text)
            Assert.StartsWith("1", monitor.txtEngineTotalFuelUsed.Text)
            Assert.StartsWith("50000.", monitor.ledTotalDistance.Value)

            ' 100 L trip fuel, 3 L used, 4 h, 5000 revolutions, 6 faults, 1.0 and 2.0 km.
            Dim answer As Byte() = {200, 0, 0, 0, 6, 0, 0, 0, 80, 0, 0, 0, 5, 0, 0, 0, 6, 8, 0, 0, 0, 16, 0, 0, 0, 0}
            ' The correct checksum here is 65, so 1 makes the answer bad.
            answer(25) = 1
            line.WriteInstead(answer)
            Threading.Thread.Sleep(1500)
            ' After 1.5 s the bad answer must have changed none of the fields.
            Assert.NotEqual("100", monitor.txtEngineTripFuel.Text)
            Assert.NotEqual("5000", monitor.txtTotalEngineRevolotions.Text)
            ' 200 + 6 + 80 + 5 + 6 + 8 + 16 = 321, and 321 And &HFF = 65.
            answer(25) = answer.Take(25).Sum(Function(b) CInt(b)) And &HFF
            line.WriteInstead(answer)
            WaitFor(Function() monitor.txtEngineTripFuel.Text = "100")
            Act(monitor, Sub()
                             Assert.Equal({"100", "3", "4", "5000"}, {monitor.txtEngineTripFuel.Text, monitor.txtEngineTotalFuelUsed.Text, monitor.txtTptalEngineHours.Text, monitor.txtTotalEngineRevolotions.Text})
                             Assert.Equal({"6", "1.0", "2.0"}, {monitor.ledFaultQty.Value, monitor.ledTripDistance.Value, monitor.ledTotalDistance.Value})
                             monitor.Close()
                         End Sub)
            Assert.True(main.Join(10000))
        End Using
    End Sub

    <Fact>
    Public Sub TheFaultCountGoesOutWhenDtcIsOnAndComesFromTheSimulatorWhenOff()
        Isolated(AddressOf Dtc)
    End Sub

    <Fact>
    Public Sub AFaultCountAboveNineShownInHexGoesOutAsItsValueWhenDtcIsOn()
        Isolated(AddressOf DtcHex)
    End Sub

    Private Shared Sub Dtc()
        ' The count is "1"; byte 10 is then expected to carry 2, and the LED to read "2" after the
        ' click.
        DtcFrom("1", "1", 2, "2")
    End Sub

    Private Shared Sub DtcHex()
        ' A count of 12 shows on the LED as hex "c" and must go out as byte 12.
        DtcFrom("12", "c", 12, "c")
    End Sub

    ''' <summary>The simulator counts from count, which the LED shows; then DTC is checked and the button pressed.</summary>
    Private Shared Sub DtcFrom(count As String, shown As String, sent As Byte, afterClick As String)
        Dim main = Launch()
        Using line As New Line("0", "0", "0", "0", "0", "0", count)
            Dim monitor = Connected(line)
            WaitFor(Function() monitor.ledFaultQty.Value = shown)
            ' While DTC is unchecked, byte 10 holds &HFF.
            Assert.Equal(&HFF, line.Frames().Last()(10))
            Act(monitor, Sub()
                             monitor.chkDTC.Checked = True
                             ' This click lands inside the button's face, near its centre.
                             Click(monitor.MyPushButton1, 41, 41)
                         End Sub)
            WaitFor(Function() line.Frames().Last()(10) = sent)
            ' The sleep lets the LED settle after the click before it is read.
            Threading.Thread.Sleep(1000)
            Assert.Equal(afterClick, monitor.ledFaultQty.Value)
            Act(monitor, Sub() monitor.Close())
            Assert.True(main.Join(10000))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheMonitorClosesThePortAndSavesTheTypedValues()
        Isolated(AddressOf Closing)
    End Sub

    Private Shared Sub Closing()
        Dim main = Launch()
        Using line As New Line("0", "0")
            Dim monitor = Connected(line)
            Act(monitor, Sub()
                             monitor.txtEngineSpeed.Text = "1800"
                             monitor.MySpeedMeter1.Value = 42
                             monitor.Close()
                         End Sub)
            Assert.True(main.Join(10000))
            ' The port is a private shared field of Start, so it is read by reflection.
            Dim port = CType(GetType(Start).GetField("ComRS232", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), IO.Ports.SerialPort)
            Assert.False(port.IsOpen)
            ' Launch made the test's own folder current, so this reads the file saved there on
            ' close.
            Dim saved = File.ReadAllLines("Default.txt")
            Assert.Equal("1//COM POrt: 1 is first one", saved(0))
            Assert.Equal("42 //Vehicle speed: x Km/h", saved(3))
            ' The spacing before "//" differs between lines and is part of what is expected.
            Assert.Equal("1800  //Engine Speed: x rpm", saved(10))
        End Using
    End Sub
End Class
