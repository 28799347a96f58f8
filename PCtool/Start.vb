' Runs a serial-port tool for a simulator. Main reads the saved COM number and 29 default lines
' from Default.txt, waits for the user to pick and open a port, then starts a 100 ms timer and
' keeps pumping window messages until a window sets its exit flag. The timer handler first repeats
' a 4-byte handshake. Once the simulator answers, the handler swaps the start window for the
' RealTimeData monitor and moves to stage 1. There each tick packs the monitor's inputs into a
' 52-byte frame, sends it, and decodes 26-byte reply frames into monitor fields. The port, stage
' counter and window references are module fields shared by Main and the tick handler, and each
' Return in Main is preceded by SaveDefaultData.
Imports System.IO.Ports
Module Start

    ''' <summary>
    ''' Stays Nothing until the handshake succeeds. Main checks it for Nothing before reading its
    ''' exit flag.
    ''' </summary>
    Dim MyMonitor As RealTimeData
    ''' <summary>
    ''' Configured and opened in Main, then written and read only by the timer handler, and closed
    ''' by Main before it returns.
    ''' </summary>
    Dim ComRS232 As New SerialPort
    ''' <summary>
    ''' Set to Nothing by the tick handler once the monitor opens, so Main's second loop stops
    ''' watching it.
    ''' </summary>
    Dim myStartWin As New frmStart
    ''' <summary>
    ''' Holds the COM number as text. It is read from the first line of Default.txt, replaced by the
    ''' selected index plus one after a port is chosen, and written back by SaveDefaultData.
    ''' </summary>
    Dim ComNUM As String
    ''' <summary>
    ''' Selects the tick handler's branch: 0 while handshaking, 1 once the simulator has answered.
    ''' Nothing sets it back to 0.
    ''' </summary>
    Dim stage As Integer = 0
    ''' <summary>
    ''' A timer with a Tick event and an Interval, as used here, is the Windows Forms timer. Its
    ''' ticks are run from the message pump, so they fire inside Main's DoEvents calls on the UI
    ''' thread.
    ''' </summary>
    Dim MyComTimer As New Timer
    ''' <summary>
    ''' Holds indexes 0 to 28, matching the 29 lines after the first in Default.txt. They are read
    ''' at start and written back unchanged unless other code alters them.
    ''' </summary>
    Public DefaultData(28) As String
    ''' <summary>
    ''' Taken from reply byte 0 of the handshake; zero hides the first extra input box.
    ''' </summary>
    Public extraPGN1 As Byte = 0
    ''' <summary>
    ''' Taken from reply byte 2 of the handshake; zero hides the second extra input box.
    ''' </summary>
    Public extraPGN2 As Byte = 0
    Sub Main()


        myStartWin.Show()

        'read default value
        Dim myFile As New IO.StreamReader("Default.txt")
        ' InStr gives a 1-based position or 0, and any nonzero value counts as True. For example,
        ' "3//COM POrt: 1 is first one" gives 3, so Left keeps "3".
        Dim iIndexNum As Integer
        ComNUM = myFile.ReadLine
        ComNUM = Trim(ComNUM)
        ' remove the comment string if exists
        iIndexNum = InStr(ComNUM, "//")
        If iIndexNum Then
            ComNUM = Left(ComNUM, iIndexNum - 1)
            ComNUM = RTrim(ComNUM)
        End If
        ' Relies on late-bound conversion of the text to a number, so the first file line must
        ' start with a number. "3" selects index 2.
        myStartWin.cmbCOM.SelectedIndex = ComNUM - 1
        ' Needs 29 more lines in the file; missing lines read as Nothing.
        For iIndexNum = 0 To 28
            DefaultData(iIndexNum) = myFile.ReadLine
        Next
        myFile.Close()


        ' There is no Application.Run, so this loop pumps messages with DoEvents and polls the
        ' start window's flags. The loop only ends with Exit While after the port opens, or with
        ' Return when exit is requested.
        While True
            ' select a COM PORT 
            myStartWin.lblHint.Text = "Please select COM PORT"
            System.Windows.Forms.Application.DoEvents()
            If myStartWin.COMportSelected Then
                myStartWin.COMportSelected = False


                ComRS232.BaudRate = 9600
                ' ReadByte is only called while BytesToRead is above zero, so this 20 ms limit
                ' seldom comes into play.
                ComRS232.ReadTimeout = 20
                ComRS232.PortName = myStartWin.myPortNo
                ComRS232.Parity = Parity.None
                ComRS232.Handshake = Handshake.None
                ComRS232.DataBits = 8
                ComRS232.StopBits = StopBits.One
                ComRS232.DtrEnable = False
                ComRS232.RtsEnable = False
                ComRS232.WriteBufferSize = 2048
                ComRS232.ReadBufferSize = 4096
                ' Records the chosen number so that SaveDefaultData stores it for the next start.
                ComNUM = myStartWin.cmbCOM.SelectedIndex + 1

                Try
                    ComRS232.Open()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "COM PORT ERR Information")
                    ' After an open failure, control jumps to the exit check. If the user did not
                    ' ask to exit, the loop continues and another port can be chosen.
                    GoTo HandleExitWin
                End Try

                Exit While

            End If

HandleExitWin:
            ' The exit check also runs on every pass where no port was selected, so the window can
            ' be closed before any port opens.
            If myStartWin.myExit = True Then
                If ComRS232.IsOpen Then
                    ComRS232.Close()
                End If
                SaveDefaultData()

                Return
            End If


        End While
        ' From here on, the timer drives all traffic, and this loop only watches for an exit
        ' request.
        myStartWin.lblHint.Text = "Please Turn off and On Simulator power!"


        'open com Timer
        AddHandler MyComTimer.Tick, AddressOf MyComTimer_Tick
        ' 100 ms suits the handshake; the tick handler slows it to 500 ms once stage 1 starts.
        MyComTimer.Interval = 100
        MyComTimer.Enabled = True

        While True
            System.Windows.Forms.Application.DoEvents()

            ' After the handshake this reference is Nothing, so only the monitor's flag is
            ' checked.
            If Not (myStartWin Is Nothing) Then
                If myStartWin.myExit = True Then
                    If ComRS232.IsOpen Then
                        ComRS232.Close()
                    End If

                    SaveDefaultData()
                    Return
                End If
            End If

            If Not (MyMonitor Is Nothing) Then
                If MyMonitor.myExit = True Then
                    If ComRS232.IsOpen Then
                        ComRS232.Close()
                    End If
                    SaveDefaultData()

                    Return
                End If
            End If
        End While
    End Sub

    ''' <summary>
    ''' Reached through the handler added in Main. Each tick sends one request and handles whatever
    ''' bytes are already waiting; the method never waits for a reply.
    ''' </summary>
    Public Sub MyComTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' These Static values hold the receive buffer and its count; each tick's read counts from 0.
        Static ReadRS232Count As Integer = 0
        Static RS232RecData(300) As Byte
        Dim sendRS232Data(51) As Byte
        Dim i As Integer
        Dim CheckSum As Integer
        Dim UInt16Data As UInt16


        Dim UInt32Data As UInt32

        Dim Temp As Single
        Select Case stage
            Case 0 ' handshake: read back the extra PGN settings of the simulator
                sendRS232Data(0) = &HAE
                sendRS232Data(1) = &HAE
                sendRS232Data(2) = &HAE
                sendRS232Data(3) = &HAE

                Try
                    ' A failed write raises the start window's exit flag, so Main's loop closes
                    ' the port, saves defaults and returns.
                    ComRS232.Write(sendRS232Data, 0, 4)
                Catch ex As Exception
                    myStartWin.myExit = True
                    Exit Sub
                End Try

                ReadRS232Count = 0
                While ComRS232.BytesToRead > 0
                    RS232RecData(ReadRS232Count) = ComRS232.ReadByte()
                    ReadRS232Count += 1

                End While
                ' The four 0xAE bytes are sent again every 100 ms until one tick's read gathers
                ' exactly 4 reply bytes; a tick that reads any other count is dropped. Reply bytes
                ' 0 and 2 hold the simulator's extra PGN settings, and a zero hides the matching
                ' input box on the monitor.
                If ReadRS232Count = 4 Then
                    ' Stage 1 sends a full frame every 500 ms.
                    MyComTimer.Interval = 500
                    stage = 1
                    'save extra PGN
                    extraPGN1 = RS232RecData(0)
                    extraPGN2 = RS232RecData(2)

                    ' Closing the start window and dropping the reference makes Main's loop switch
                    ' to checking the monitor's exit flag.
                    myStartWin.Close()
                    myStartWin = Nothing
                    MyMonitor = New RealTimeData
                    MyMonitor.Show()

                    If extraPGN1 = 0 Then
                        MyMonitor.lblExtraPGN1.Visible = False
                        MyMonitor.txtPFN_PC1.Visible = False
                    Else
                        MyMonitor.lblExtraPGN1.Visible = True
                        MyMonitor.txtPFN_PC1.Visible = True
                    End If

                    If extraPGN2 = 0 Then
                        MyMonitor.lblExtraPGN2.Visible = False
                        MyMonitor.txtPGN_PC2.Visible = False
                    Else
                        MyMonitor.lblExtraPGN2.Visible = True
                        MyMonitor.txtPGN_PC2.Visible = True
                    End If
                End If

                Exit Sub
            Case 1 ' send real time data and extra PGN data and read back trip data
                ' Byte 0 is an address marker and is left out of the checksum over bytes 1 to 49.
                sendRS232Data(0) = &HFF 'Module address for presentation
                ' =========1
                'Accelerator pedal position 1   0.4%/bit
                Try
                    ' IIf evaluates both branches and returns Object, which becomes a Byte by
                    ' rounding. Text "50" gives 125. Any value over 100 is capped at 250, and a
                    ' negative value fails the Byte conversion and falls back to 0.
                    sendRS232Data(1) = IIf(CSng(MyMonitor.txtAPPos1.Text) / 0.4 > 250, 250, CSng(MyMonitor.txtAPPos1.Text) / 0.4)
                Catch ex As Exception
                    sendRS232Data(1) = 0
                End Try
                ' =====================2====================
                '.txtEPload          Engine percent load
                Try
                    ' The value is sent unscaled and capped at 250. Text that is not a number, or
                    ' is negative, ends in the Catch and sends 0.
                    sendRS232Data(2) = IIf(CSng(MyMonitor.txtEPload.Text) > 250, 250, CSng(MyMonitor.txtEPload.Text))
                Catch ex As Exception
                    sendRS232Data(2) = 0
                End Try

                ' =====================3 ====================
                'Speed meter   1/256 per bit
                UInt16Data = Convert.ToUInt16(MyMonitor.MySpeedMeter1.Value * 256)
                sendRS232Data(3) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(4) = Convert.ToByte((UInt16Data >> 8) And 255)
                ' =====================5  ===================='
                'Actual Engine-Percent Torque    1% - 125%
                Try
                    ' A lone "-" counts as 0. Other text converts implicitly, and text that is not
                    ' a number drops into the Catch.
                    If MyMonitor.txtActualEngPercTorq.Text = "-" Then
                        Temp = 0
                    Else
                        Temp = MyMonitor.txtActualEngPercTorq.Text
                    End If
                    If Temp < -125 Then
                        Temp = -125
                    End If
                    If Temp > 125 Then
                        Temp = 125
                    End If

                    ' The +125 offset maps -125..125 onto 0..250, so -20 is sent as 105.
                    sendRS232Data(5) = CByte(Temp + 125)
                Catch ex As Exception
                    sendRS232Data(5) = 0
                End Try

                ' =====================6  ===================='
                'Engine Speed   0.125rpm/bit
                Try
                    ' 1500 rpm gives 12000 = 0x2EE0, which is sent as 0xE0 then 0x2E. Values over
                    ' 8191.875 overflow UInt16 and are sent as 0.
                    Temp = CSng(MyMonitor.txtEngineSpeed.Text) / 0.125
                    UInt16Data = Convert.ToUInt16(Temp)
                Catch ex As Exception
                    UInt16Data = 0
                End Try
                sendRS232Data(6) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(7) = Convert.ToByte((UInt16Data >> 8) And 255)

                ' =====================8  ===================='
                'Engine Fuel Rate 0.05L/h per bit
                Try
                    ' With 0.05 per bit, 12.5 gives 250.
                    Temp = CSng(MyMonitor.txtFuelRate.Text) / 0.05
                    UInt16Data = Convert.ToUInt16(Temp)
                Catch ex As Exception
                    UInt16Data = 0
                End Try
                sendRS232Data(8) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(9) = Convert.ToByte((UInt16Data >> 8) And 255)

                ' =====================10  ===================='
                'Engine fault count
                If MyMonitor.chkDTC.Checked = True Then
                    ' When the box is checked, the fault count from the LED, hex text, is sent.
                    ' Otherwise 0xFF is sent, and the count that comes back is shown instead.
                    sendRS232Data(10) = Convert.ToByte(MyMonitor.ledFaultQty.Value, 16)
                Else
                    sendRS232Data(10) = &HFF
                End If

                ' =====================11  ===================='
                'Boost Pressure ,kpa,8
                Try
                    ' Divided by the factor and rounded to a byte, so 29.0075 becomes 100. Results
                    ' outside 0..255 fail and send 0.
                    Temp = CSng(MyMonitor.txtBoostPressure.Text) / 0.290075
                    sendRS232Data(11) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(11) = 0
                End Try

                ' =====================12  ===================='
                'Delivery Pressure ,queryAddress = 0x1715,kpa,8
                Try
                    ' Same one-byte scaling with a factor of 0.580151. Any result over 255 falls
                    ' into the Catch and sends 0.
                    Temp = CSng(MyMonitor.txtDelivayPressure.Text) / 0.580151
                    sendRS232Data(12) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(12) = 0
                End Try

                ' =====================13  ===================='
                'Oil Pressure PSI,0-145.0389
                Try
                    ' Same factor as byte 12, so 58.0151 is sent as 100.
                    Temp = CSng(MyMonitor.txtOilPressure.Text) / 0.580151
                    sendRS232Data(13) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(13) = 0
                End Try

                ' =====================14  ===================='
                'CoolandPressure
                Try
                    ' Same factor as byte 11.
                    Temp = CSng(MyMonitor.txtCoolantPressure.Text) / 0.290075
                    sendRS232Data(14) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(14) = 0
                End Try
                ' =====================15  ====================
                'Coolant Temp (C)
                Try
                    ' A +40 offset at one degree per bit: 90 is sent as 130. Readings below -40 or
                    ' above 215 fail the conversion and send 0.
                    Temp = (MyMonitor.MyCoolantTemMeter1.Value + 40) / 1
                    sendRS232Data(15) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(15) = 0
                End Try
                ' =====================16  ====================
                'Fuel Temp
                Try
                    ' Same +40 offset as the coolant byte, taken from text instead of the meter.
                    Temp = (CSng(MyMonitor.txtFuelTem.Text) + 40) / 1
                    sendRS232Data(16) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(16) = 0
                End Try

                'Engine Oil Temp 1
                ' =====================17, 18  ====================
                Try
                    ' Offset by 273 at 0.03125 per bit: 100 gives 373 / 0.03125 = 11936 = 0x2EA0,
                    ' sent low byte first.
                    Temp = (CSng(MyMonitor.txtEngineOilTem.Text) + 273) / 0.03125
                    UInt16Data = Convert.ToUInt16(Temp)
                Catch ex As Exception
                    UInt16Data = 0
                End Try
                sendRS232Data(17) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(18) = Convert.ToByte((UInt16Data >> 8) And 255)

                ' =====================19  ===================='
                ' Barometric pressure (kPa)    
                Try
                    Temp = CSng(MyMonitor.txtBarometricPress.Text) / 0.0725189
                    ' This cap keeps the byte at 250 or below. Only negative input still fails the
                    ' conversion and sends 0.
                    Temp = IIf(Temp > 250, 250, Temp)
                    sendRS232Data(19) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(19) = 0
                End Try


                ' =====================20, 21  ====================
                ' Ambient air temp
                Try
                    ' Uses the same encoding as engine oil temperature in bytes 17 and 18.
                    Temp = (CSng(MyMonitor.txtAmbientAirTem.Text) + 273) / 0.03125
                    UInt16Data = Convert.ToUInt16(Temp)
                Catch ex As Exception
                    UInt16Data = 0
                End Try
                sendRS232Data(20) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(21) = Convert.ToByte((UInt16Data >> 8) And 255)

                ' =====================22  ====================
                'Engine air inlet temparature 1
                Try
                    ' Uses the same +40 encoding as bytes 15 and 16.
                    Temp = (CSng(MyMonitor.txtAirInletTem.Text) + 40) / 1
                    sendRS232Data(22) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(22) = 0
                End Try


                ' =====================23,24  ====================
                'Batery potential voltage
                Try
                    ' With 0.05 per bit, 24 gives 480 = 0x01E0, sent as 0xE0 then 0x01.
                    Temp = (CSng(MyMonitor.txtVoltage.Text) + 0) / 0.05
                    UInt16Data = Convert.ToUInt16(Temp)
                Catch ex As Exception
                    UInt16Data = 0
                End Try
                sendRS232Data(23) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(24) = Convert.ToByte((UInt16Data >> 8) And 255)

                ' =====================25~28  ====================
                'Latitude   GPS  (degree)   -210 - +211.04063 
                Try
                    ' Offset by 210 at 1e-7 per bit: 0 gives 2,100,000,000, which fits in UInt32.
                    ' Temp is a Single, so the count carries only about seven significant digits.
                    ' Bytes 25 to 28 go out low byte first.
                    Temp = (CSng(MyMonitor.txtLatitude.Text) + 210) / 0.0000001
                    UInt32Data = Convert.ToUInt32(Temp)
                Catch ex As Exception
                    UInt32Data = 0
                End Try
                sendRS232Data(25) = Convert.ToByte(UInt32Data And &HFF)
                sendRS232Data(26) = Convert.ToByte((UInt32Data >> 8) And &HFF)
                sendRS232Data(27) = Convert.ToByte((UInt32Data >> 16) And &HFF)
                sendRS232Data(28) = Convert.ToByte((UInt32Data >> 24) And &HFF)

                ' =====================29~32  ====================
                'Longitide GPS (degree)   -210 - +211.04063 
                Try
                    ' Same encoding as latitude, in bytes 29 to 32.
                    Temp = (CSng(MyMonitor.txtLongitude.Text) + 210) / 0.0000001
                    UInt32Data = Convert.ToUInt32(Temp)
                Catch ex As Exception
                    UInt32Data = 0
                End Try
                sendRS232Data(29) = Convert.ToByte(UInt32Data And &HFF)
                sendRS232Data(30) = Convert.ToByte((UInt32Data >> 8) And &HFF)
                sendRS232Data(31) = Convert.ToByte((UInt32Data >> 16) And &HFF)
                sendRS232Data(32) = Convert.ToByte((UInt32Data >> 24) And &HFF)


                ' =====================33,34  ====================
                'Speed GPS
                Try
                    ' Multiplied by 256 like the speed meter, but inside a Try, so values from 256
                    ' upward overflow UInt16 and send 0.
                    Temp = (CSng(MyMonitor.txtSpeedGPS.Text) + 0) * 256
                    UInt16Data = Convert.ToUInt16(Temp)
                Catch ex As Exception
                    UInt16Data = 0
                End Try
                sendRS232Data(33) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(34) = Convert.ToByte((UInt16Data >> 8) And 255)

                ' =====================35,36  ====================
                'Height GPS
                Try
                    ' Offset by 2500 at 0.125 per bit, so a height of 0 is sent as 20000.
                    Temp = (CSng(MyMonitor.txtHeightGPS.Text) + 2500) / 0.125
                    UInt16Data = Convert.ToUInt16(Temp)
                Catch ex As Exception
                    UInt16Data = 0
                End Try
                sendRS232Data(35) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(36) = Convert.ToByte((UInt16Data >> 8) And 255)


                ' =====================37,38  ====================
                'Engine Rated Speed   (0.125rpm/bit)  
                Try
                    ' Same 0.125 rpm per bit as engine speed in bytes 6 and 7.
                    Temp = (CSng(MyMonitor.txtEngineRatedSpeed.Text) + 0) / 0.125
                    UInt16Data = Convert.ToUInt16(Temp)
                Catch ex As Exception
                    UInt16Data = 0
                End Try
                sendRS232Data(37) = Convert.ToByte(UInt16Data And 255)
                sendRS232Data(38) = Convert.ToByte((UInt16Data >> 8) And 255)


                ' =====================39================  
                'Washer Fluid Level       %
                Try
                    ' With 0.4 per bit, 100 is sent as 250.
                    Temp = CSng(MyMonitor.txtWaherFluidLevel.Text) / 0.4
                    sendRS232Data(39) = Convert.ToByte(Temp)
                Catch ex As Exception
                    sendRS232Data(39) = 0
                End Try
                ' =====================40=====================   
                ' Load Boom Height      
                'Left     LoaderBoomHeight1    0.4%/bit          '0.4% per bit in stead of 100% 250

                Temp = MyMonitor.MyfuelMeterLeft.Value * 100 / 0.4
                sendRS232Data(40) = Convert.ToByte(Temp)

                'Right    LoaderBoomHeight1    0.4%/bit
                Temp = MyMonitor.MyfuelMeterRight.Value * 100 / 0.4
                sendRS232Data(41) = Convert.ToByte(Temp)
                ' =====================42 ~ 45====================   
                'Extra CAN DATA 0
                Try
                    ' The extra input box holds hex text: "18FEF100" becomes 0x18FEF100 and is
                    ' sent low byte first in bytes 42 to 45. Empty or bad text sends zeros.
                    UInt32Data = Convert.ToUInt32(MyMonitor.txtPFN_PC1.Text, 16)
                Catch ex As Exception
                    UInt32Data = 0
                End Try
                sendRS232Data(42) = Convert.ToByte(UInt32Data And &HFF)
                sendRS232Data(43) = Convert.ToByte((UInt32Data >> 8) And &HFF)
                sendRS232Data(44) = Convert.ToByte((UInt32Data >> 16) And &HFF)
                sendRS232Data(45) = Convert.ToByte((UInt32Data >> 24) And &HFF)

                ' =====================46 ~ 49=================== 
                'Extra CAN DATA 1
                Try
                    ' Same hex parsing for the second box, into bytes 46 to 49.
                    UInt32Data = Convert.ToUInt32(MyMonitor.txtPGN_PC2.Text, 16)
                Catch ex As Exception
                    UInt32Data = 0

                End Try
                sendRS232Data(46) = Convert.ToByte(UInt32Data And &HFF)
                sendRS232Data(47) = Convert.ToByte((UInt32Data >> 8) And &HFF)
                sendRS232Data(48) = Convert.ToByte((UInt32Data >> 16) And &HFF)
                sendRS232Data(49) = Convert.ToByte((UInt32Data >> 24) And &HFF)
                ''===================52==============
                'EndHead register
                sendRS232Data(51) = &HFC
                'checkSum
                CheckSum = 0
                ' Only bytes 1 to 49 are summed, so the address marker and the end byte are
                ' excluded. The mask keeps the low 8 bits: a sum of 1234 is stored as 210.
                For i = 1 To 49
                    CheckSum = CheckSum + sendRS232Data(i)
                Next
                CheckSum = CheckSum And &HFF
                ' EndChecksum register
                sendRS232Data(50) = Convert.ToByte(CheckSum)

                Try
                    ComRS232.Write(sendRS232Data, 0, 52)
                Catch ex As Exception
                    ' A failed write raises the monitor's exit flag, and Main then closes the port
                    ' and returns.
                    MyMonitor.myExit = True
                    Exit Sub
                End Try


                ReadRS232Count = 0
                ' Replies are taken in 26-byte frames. The counter goes back to 0 at each full
                ' frame, so several frames waiting in one tick are all decoded. A partial frame
                ' left at the end of a tick is overwritten, because the next tick starts from
                ' index 0.
                While ComRS232.BytesToRead > 0
                    RS232RecData(ReadRS232Count) = ComRS232.ReadByte()
                    ReadRS232Count += 1

                    If ReadRS232Count = 26 Then
                        ReadRS232Count = 0
                        'check sum was right then process data
                        CheckSum = 0
                        ' The reply checksum covers bytes 0 to 24 and must equal byte 25. Frames
                        ' that fail the check are dropped without any notice.
                        For i = 0 To 24
                            CheckSum = CheckSum + RS232RecData(i)
                        Next
                        CheckSum = CheckSum And &HFF
                        If CheckSum = RS232RecData(25) Then
                            'EngineTripFuel 0 ~ 3,
                            UInt32Data = RS232RecData(3)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(2)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(1)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(0)
                            MyMonitor.txtEngineTripFuel.Text = Convert.ToString(Math.Round(UInt32Data * 0.5, 1))

                            'EngineTotalFuelUsed 4 ~ 7
                            UInt32Data = RS232RecData(7)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(6)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(5)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(4)
                            MyMonitor.txtEngineTotalFuelUsed.Text = Convert.ToString(Math.Round(UInt32Data * 0.5, 1))

                            'TptalEngineHours 8 ~ 11
                            UInt32Data = RS232RecData(11)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(10)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(9)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(8)
                            ' Hours use 0.05 per bit, so 2000 shows as 100.
                            MyMonitor.txtTptalEngineHours.Text = Convert.ToString(Math.Round(UInt32Data * 0.05, 1))

                            'TotalEngineRevolotions 12 ~ 15
                            UInt32Data = RS232RecData(15)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(14)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(13)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(12)
                            ' Scaled by 1000 per bit.
                            MyMonitor.txtTotalEngineRevolotions.Text = Convert.ToString(Math.Round(UInt32Data * 1000.0, 1))

                            'EngineFaultQty  16
                            If Not MyMonitor.chkDTC.Checked Then
                                ' The count is shown as hex text only while the box is unchecked,
                                ' which keeps a user-entered count from being overwritten. 26
                                ' shows as "1a".
                                MyMonitor.ledFaultQty.Value = Convert.ToString(RS232RecData(16), 16)
                            End If

                            'EngineTripDistance 17 ~ 20
                            UInt32Data = RS232RecData(20)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(19)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(18)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(17)
                            ' At 0.125 per bit, 800 shows as "100.0"; the format always keeps one
                            ' decimal.
                            MyMonitor.ledTripDistance.Value = String.Format("{0:0.0}", Math.Round(UInt32Data * 0.125, 1))

                            'EngineTotalDistance 21 ~ 24
                            UInt32Data = RS232RecData(24)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(23)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(22)
                            UInt32Data = (UInt32Data << 8) + RS232RecData(21)
                            ' Uses the same decoding as trip distance, from bytes 21 to 24.
                            MyMonitor.ledTotalDistance.Value = String.Format("{0:0.0}", Math.Round(UInt32Data * 0.125, 1))
                        End If
                    End If
                End While


        End Select

    End Sub

    ''' <summary>
    ''' Called just before each Return in Main. It overwrites Default.txt with the COM line and then
    ''' the 29 DefaultData lines, in the layout Main reads at start.
    ''' </summary>
    Public Sub SaveDefaultData()
        Dim myFile As New IO.StreamWriter("Default.txt", False)
        ' The "//" suffix is what Main strips on the next start. ComNUM itself gets the suffix, so
        ' a second call would append it twice.
        ComNUM = ComNUM & "//COM POrt: 1 is first one"
        myFile.WriteLine(ComNUM)

        Dim i As Integer = 0
        For i = 0 To 28
            myFile.WriteLine(DefaultData(i))
        Next
        myFile.Close()

    End Sub


End Module
