''' <summary>
''' Edits the simulated live values kept in the shared DefaultData string array, slots 0 to 28, each
''' held as a value, then "//" and a description. Load strips every description, fills the meters,
''' check box, LED and text boxes from the values, and only then sets LoadDone, so the change events
''' raised by that filling neither validate nor write back. After loading, each text box handler
''' parses its text, refuses bad or out-of-range input with a message box and puts back the last
''' stored value, and otherwise rewrites its slot as the new text plus a fixed description. The
''' meters, check box and LED write their slots on LostFocus or CheckedChanged, and FormClosed
''' writes slots 0 to 5 once more and sets myExit.
''' </summary>
Public Class RealTimeData
    ''' <summary>
    ''' Public flag that the FormClosed and Leave handlers set to True; nothing in this class sets
    ''' it back to False.
    ''' </summary>
    Public myExit As Boolean = False

    ''' <summary>
    ''' Stays False while Load fills the controls, whose Text and Checked changes raise the handlers
    ''' below; each of those handlers exits at once until Load's last step sets it, so loading
    ''' neither shows messages nor rewrites DefaultData.
    ''' </summary>
    Private LoadDone As Boolean = False

    Private Sub RealTimeData_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
    End Sub

    ''' <summary>
    ''' Writes slots 0 to 5 from the controls whether or not they ever lost focus, so the last
    ''' meter, check box and LED values are kept; unlike the LostFocus handlers it does not test
    ''' LoadDone. Each string keeps the value first, then "//" and the description, the shape Load
    ''' expects when it cuts the description off.
    ''' </summary>
    Private Sub RealTimeData_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        myExit = True
        ' The meter's Value is joined to the text as its string form; the spaces before "//" are
        ' dropped again by RTrim when Load reads the slot back.
        DefaultData(0) = MyfuelMeterLeft.Value & " //The First Tank Fuel Level: x , 0.3 means 30%"
        DefaultData(1) = MyfuelMeterRight.Value & " //The Second Tank Fuel Level: x, 0.3 means 30%"
        DefaultData(2) = MySpeedMeter1.Value & " //Vehicle speed: x Km/h"
        DefaultData(3) = MyCoolantTemMeter1.Value & "  //coolant temperature: x degree Celsius"
        ' IIf turns the check state into "1" or "0", matching Load, where only the exact text "1"
        ' checks the box.
        DefaultData(4) = IIf(chkDTC.Checked, "1", "0") & "  //Disable DTC Button, 1 is enable 0 is disable"
        DefaultData(5) = ledFaultQty.Value & "  //Fault Qty"
    End Sub

    ''' <summary>
    ''' Only raises myExit; saving values is left to FormClosed and the per-control handlers.
    ''' </summary>
    Private Sub RealTimeData_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        myExit = True
    End Sub

    ''' <summary>
    ''' The fault count rises by one per press, only while chkDTC is checked, and stops at 3.
    ''' ledFaultQty.Value holds the count as hex text, as the simulator's count is shown.
    ''' </summary>
    Private Sub MyPushButton1_ButtonClick(sender As Object, e As MouseEventArgs) Handles MyPushButton1.ButtonClick
        If chkDTC.Checked Then
            ' The only counts that pass this test are 0 to 2, and for those the hex and decimal
            ' digits are the same, so this base-16 read and CByte on the next line give the same
            ' number: "2" becomes "3", and a press at "3" changes nothing.
            If Convert.ToByte(ledFaultQty.Value, 16) < 3 Then
                ' The new count is not written to DefaultData(5) here; it reaches slot 5 only
                ' through ledFaultQty_LostFocus or FormClosed.
                ledFaultQty.Value = CStr(CByte(ledFaultQty.Value) + 1)
            End If
        End If
    End Sub

    Private Sub MyPushButton1_Load(sender As Object, e As EventArgs) Handles MyPushButton1.Load

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click, Label12.Click, Label18.Click

    End Sub

    ''' <summary>
    ''' Runs on every keystroke once LoadDone is set. The text must parse as a Single and lie in 0
    ''' to 100 inclusive; an accepted value is stored at once in DefaultData(6), so slot 6 holds the
    ''' last accepted entry, which the refusal branch uses to undo a bad one. The handlers that
    ''' follow repeat this pattern with their own slot and bounds.
    ''' </summary>
    Private Sub txtAPPos1_TextChanged(sender As Object, e As EventArgs) Handles txtAPPos1.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            ' CSng throws on empty text or letters, for instance when the box is cleared to retype
            ' a number; the catch then shows the message and resets the box to "0".
            myvalue = CSng(txtAPPos1.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            ' Setting Text re-enters this handler, which parses "0", finds it in range and stores
            ' it in slot 6 before this call goes on; myvalue 0 then passes the range test here as
            ' well and is stored again. SelectAll lets the next key overwrite the 0.
            txtAPPos1.Text = "0"
            txtAPPos1.SelectAll()
        End Try
        ' Bounds are inclusive: 0 and 100 are kept, 100.5 is refused. Example: slot 6 holds "23
        ' //Accelerator..." and the user types 230; 230 > 100, so the message shows and the box
        ' goes back to "23".
        If myvalue > 100 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0% to 100%", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(6)
            ' InStr is 1-based and returns 0 when "//" is absent, so the whole string is then
            ' used. For "23  //Accelerator..." it returns 5, Left keeps "23  " and RTrim leaves
            ' "23".
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            ' Putting back the old value raises TextChanged again; for a stored value that is in
            ' range the nested call stores it unchanged. Focus keeps the caret in the box for
            ' correction.
            txtAPPos1.Text = s
            txtAPPos1.SelectAll()
            txtAPPos1.Focus()
        Else
            ' The text is stored as typed, not as myvalue, so "023" stays "023"; the fixed
            ' description after "//" is ignored by every reader in this class.
            DefaultData(6) = txtAPPos1.Text & "  //Accelerator Pedal Position 1: x%, 23 means 23%"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 7 with the inclusive range 0 to 125.
    ''' </summary>
    Private Sub txtEPload_TextChanged(sender As Object, e As EventArgs) Handles txtEPload.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtEPload.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtEPload.Text = "0"
            txtEPload.SelectAll()
        End Try
        ' Example: 125 is kept, 126 is refused and the box returns to the slot 7 value.
        If myvalue > 125 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0% to 125%", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(7)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtEPload.Text = s
            txtEPload.SelectAll()
            txtEPload.Focus()
        Else
            DefaultData(7) = txtEPload.Text & "  //Engine Percent Load at Current Speed:x %, 23 means 23%"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 8, with a range of -125 to 125 that admits negative values.
    ''' </summary>
    Private Sub txtActualEngPercTorq_TextChanged(sender As Object, e As EventArgs) Handles txtActualEngPercTorq.TextChanged
        If Not LoadDone Then Exit Sub
        ' A lone "-" is a negative number still being typed: it is neither refused nor stored.
        If txtActualEngPercTorq.Text = "-" Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtActualEngPercTorq.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtActualEngPercTorq.Text = "0"
            txtActualEngPercTorq.SelectAll()
        End Try
        ' Example: -126 fails the lower bound and the box returns to the slot 8 value; -125 is
        ' kept.
        If myvalue > 125 Or myvalue < -125 Then
            MsgBox("Input Data error, data range is -125% to 125%", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(8)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtActualEngPercTorq.Text = s
            txtActualEngPercTorq.SelectAll()
            txtActualEngPercTorq.Focus()
        Else
            DefaultData(8) = txtActualEngPercTorq.Text & " //Actual engine-percent torque: x %, 23 means 23%"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 9 with the range 0 to 8031.875.
    ''' </summary>
    Private Sub txtEngineSpeed_TextChanged(sender As Object, e As EventArgs) Handles txtEngineSpeed.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtEngineSpeed.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtEngineSpeed.Text = "0"
            txtEngineSpeed.SelectAll()
        End Try
        ' Only the bounds are tested, not any step size: 8031.875 is kept, 8031.876 is refused,
        ' and any fraction in between is stored as typed.
        If myvalue > 8031.875 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 8031.875", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(9)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtEngineSpeed.Text = s
            txtEngineSpeed.SelectAll()
            txtEngineSpeed.Focus()
        Else
            DefaultData(9) = txtEngineSpeed.Text & "  //Engine Speed: x rpm"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 10 with the range 0 to 3212.75.
    ''' </summary>
    Private Sub txtFuelRate_TextChanged(sender As Object, e As EventArgs) Handles txtFuelRate.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtFuelRate.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtFuelRate.Text = "0"
            txtFuelRate.SelectAll()
        End Try
        ' A negative entry such as -1 is refused here; a lone "-" fails CSng instead, because this
        ' handler has no early exit for it, and the box is reset to "0".
        If myvalue > 3212.75 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 3212.75", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(10)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtFuelRate.Text = s
            txtFuelRate.SelectAll()
            txtFuelRate.Focus()
        Else
            DefaultData(10) = txtFuelRate.Text & " //Fuel Rate: 0 L/h"
        End If
    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click, Label30.Click, Label36.Click, Label22.Click, Label28.Click, Label32.Click, Label34.Click, Label38.Click, Label40.Click, Label42.Click, Label44.Click, Label48.Click, Label51.Click, Label52.Click, Label54.Click, Label56.Click, Label26.Click, Label24.Click

    End Sub

    ''' <summary>
    ''' Same check for slot 11 with the range 0 to 72.5189.
    ''' </summary>
    Private Sub txtBoostPressure_TextChanged(sender As Object, e As EventArgs) Handles txtBoostPressure.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtBoostPressure.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtBoostPressure.Text = "0"
            txtBoostPressure.SelectAll()
        End Try
        If myvalue > 72.5189 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 72.5189", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(11)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtBoostPressure.Text = s
            txtBoostPressure.SelectAll()
            txtBoostPressure.Focus()
        Else
            DefaultData(11) = txtBoostPressure.Text & "  //Boost Pressure: x psi"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 12 with the range 0 to 145.038.
    ''' </summary>
    Private Sub txtDelivayPressure_TextChanged(sender As Object, e As EventArgs) Handles txtDelivayPressure.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtDelivayPressure.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtDelivayPressure.Text = "0"
            txtDelivayPressure.SelectAll()
        End Try
        If myvalue > 145.038 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 145.038", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(12)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtDelivayPressure.Text = s
            txtDelivayPressure.SelectAll()
            txtDelivayPressure.Focus()
        Else
            DefaultData(12) = txtDelivayPressure.Text & " //Fuel Delivery Pressure: x psi"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 13, with the same 0 to 145.038 bounds as the previous handler.
    ''' </summary>
    Private Sub txtOilPressure_TextChanged(sender As Object, e As EventArgs) Handles txtOilPressure.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtOilPressure.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtOilPressure.Text = "0"
            txtOilPressure.SelectAll()
        End Try
        If myvalue > 145.038 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 145.038", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(13)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtOilPressure.Text = s
            txtOilPressure.SelectAll()
            txtOilPressure.Focus()
        Else
            DefaultData(13) = txtOilPressure.Text & " //Engine Oil Pressure: x psi"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 14 with the range 0 to 72.5189.
    ''' </summary>
    Private Sub txtCoolantPressure_TextChanged(sender As Object, e As EventArgs) Handles txtCoolantPressure.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtCoolantPressure.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtCoolantPressure.Text = "0"
            txtCoolantPressure.SelectAll()
        End Try
        If myvalue > 72.5189 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 72.5189", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(14)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtCoolantPressure.Text = s
            txtCoolantPressure.SelectAll()
            txtCoolantPressure.Focus()
        Else
            DefaultData(14) = txtCoolantPressure.Text & " //Coolant Pressure: x psi"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 15 with the range -40 to 210.
    ''' </summary>
    Private Sub txtFuelTem_TextChanged(sender As Object, e As EventArgs) Handles txtFuelTem.TextChanged
        If Not LoadDone Then Exit Sub
        ' Without this early exit the first key of a negative value would fail CSng, show the
        ' message and reset the box to "0".
        If txtFuelTem.Text = "-" Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtFuelTem.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtFuelTem.Text = "0"
            txtFuelTem.SelectAll()
        End Try
        ' Example: -41 is refused and the box returns to the slot 15 value; -40 and 210 are kept.
        If myvalue > 210 Or myvalue < -40 Then
            MsgBox("Input Data error, data range is -40 to 210", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(15)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtFuelTem.Text = s
            txtFuelTem.SelectAll()
            txtFuelTem.Focus()
        Else
            DefaultData(15) = txtFuelTem.Text & " //Engine Fuel Temperature 1: x degree Celsius"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 16 with the range -273 to 1735.
    ''' </summary>
    Private Sub txtEngineOilTem_TextChanged(sender As Object, e As EventArgs) Handles txtEngineOilTem.TextChanged
        If Not LoadDone Then Exit Sub
        ' The lone minus sign is let through unstored, as in the other fields whose range goes
        ' below zero.
        If txtEngineOilTem.Text = "-" Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtEngineOilTem.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtEngineOilTem.Text = "0"
            txtEngineOilTem.SelectAll()
        End Try
        If myvalue > 1735 Or myvalue < -273 Then
            MsgBox("Input Data error, data range is -273 to 1735", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(16)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtEngineOilTem.Text = s
            txtEngineOilTem.SelectAll()
            txtEngineOilTem.Focus()
        Else
            DefaultData(16) = txtEngineOilTem.Text & " //Engine Oil Temperature 1: x degree Celsius"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 17 with the range 0 to 18.1297.
    ''' </summary>
    Private Sub txtBarometricPress_TextChanged(sender As Object, e As EventArgs) Handles txtBarometricPress.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtBarometricPress.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtBarometricPress.Text = "0"
            txtBarometricPress.SelectAll()
        End Try
        If myvalue > 18.1297 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 18.1297", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(17)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtBarometricPress.Text = s
            txtBarometricPress.SelectAll()
            txtBarometricPress.Focus()
        Else
            DefaultData(17) = txtBarometricPress.Text & " //Barometric Pressure: x psi"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 18, with the -273 to 1735 bounds used for slot 16.
    ''' </summary>
    Private Sub txtAmbientAirTem_TextChanged(sender As Object, e As EventArgs) Handles txtAmbientAirTem.TextChanged
        If Not LoadDone Then Exit Sub
        ' Lets a negative value be typed one key at a time.
        If txtAmbientAirTem.Text = "-" Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtAmbientAirTem.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtAmbientAirTem.Text = "0"
            txtAmbientAirTem.SelectAll()
        End Try
        If myvalue > 1735 Or myvalue < -273 Then
            MsgBox("Input Data error, data range is -273 to 1735", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(18)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtAmbientAirTem.Text = s
            txtAmbientAirTem.SelectAll()
            txtAmbientAirTem.Focus()
        Else
            DefaultData(18) = txtAmbientAirTem.Text & " //Ambient Air Temperature: x degree Celsius"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 19, with the -40 to 210 bounds used for slot 15.
    ''' </summary>
    Private Sub txtAirInletTem_TextChanged(sender As Object, e As EventArgs) Handles txtAirInletTem.TextChanged
        If Not LoadDone Then Exit Sub
        ' Lets a negative value be typed one key at a time.
        If txtAirInletTem.Text = "-" Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtAirInletTem.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtAirInletTem.Text = "0"
            txtAirInletTem.SelectAll()
        End Try
        If myvalue > 210 Or myvalue < -40 Then
            MsgBox("Input Data error, data range is -40 to 210", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(19)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtAirInletTem.Text = s
            txtAirInletTem.SelectAll()
            txtAirInletTem.Focus()
        Else
            DefaultData(19) = txtAirInletTem.Text & "  //Air Inlet Temperature:  x degree Celsius"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 20, with the 0 to 3212.75 bounds used for slot 10.
    ''' </summary>
    Private Sub txtVoltage_TextChanged(sender As Object, e As EventArgs) Handles txtVoltage.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtVoltage.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtVoltage.Text = "0"
            txtVoltage.SelectAll()
        End Try
        If myvalue > 3212.75 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 3212.75", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(20)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtVoltage.Text = s
            txtVoltage.SelectAll()
            txtVoltage.Focus()
        Else
            DefaultData(20) = txtVoltage.Text & " //Electrical potential (voltage): x Voltage"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 21 with the range -210 to 211.108122, whose bounds are not symmetric.
    ''' </summary>
    Private Sub txtLatitude_TextChanged(sender As Object, e As EventArgs) Handles txtLatitude.TextChanged
        If Not LoadDone Then Exit Sub
        ' Lets a negative value be typed one key at a time.
        If txtLatitude.Text = "-" Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtLatitude.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtLatitude.Text = "0"
            txtLatitude.SelectAll()
        End Try
        If myvalue > 211.108122 Or myvalue < -210 Then
            MsgBox("Input Data error, data range is -210 to 211.108122", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(21)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtLatitude.Text = s
            txtLatitude.SelectAll()
            txtLatitude.Focus()
        Else
            DefaultData(21) = txtLatitude.Text & " //Latitude: x °"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 22 with the same bounds as slot 21.
    ''' </summary>
    Private Sub txtLongitude_TextChanged(sender As Object, e As EventArgs) Handles txtLongitude.TextChanged
        If Not LoadDone Then Exit Sub
        If txtLongitude.Text = "-" Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtLongitude.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtLongitude.Text = "0"
            txtLongitude.SelectAll()
        End Try
        If myvalue > 211.108122 Or myvalue < -210 Then
            MsgBox("Input Data error, data range is -210 to 211.108122", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(22)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtLongitude.Text = s
            txtLongitude.SelectAll()
            txtLongitude.Focus()
        Else
            DefaultData(22) = txtLongitude.Text & " //Longitude: x °"
        End If
    End Sub

    ''' <summary>
    ''' Same check with the range 0 to 250.996, but for slot 24: this field and the height field
    ''' below use slots 24 and 23, the same mapping Load uses when it fills them.
    ''' </summary>
    Private Sub txtSpeedGPS_TextChanged(sender As Object, e As EventArgs) Handles txtSpeedGPS.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtSpeedGPS.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtSpeedGPS.Text = "0"
            txtSpeedGPS.SelectAll()
        End Try
        If myvalue > 250.996 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 250.996", , "Data input is wrong")
            Dim i As Integer
            ' Slot 24 is the one Load puts into txtSpeedGPS, so the value put back is this field's
            ' own.
            Dim s As String = DefaultData(24)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtSpeedGPS.Text = s
            txtSpeedGPS.SelectAll()
            txtSpeedGPS.Focus()
        Else
            DefaultData(24) = txtSpeedGPS.Text & " //Navigation-based vehicle Speed: x Km/h"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 23 with the range -2500 to 5531.875.
    ''' </summary>
    Private Sub txtHeightGPS_TextChanged(sender As Object, e As EventArgs) Handles txtHeightGPS.TextChanged
        If Not LoadDone Then Exit Sub
        If txtHeightGPS.Text = "-" Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtHeightGPS.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtHeightGPS.Text = "0"
            txtHeightGPS.SelectAll()
        End Try
        ' Example: -2501 is refused and the box returns to the slot 23 value; -2500 is kept.
        If myvalue > 5531.875 Or myvalue < -2500 Then
            MsgBox("Input Data error, data range is -2500 to 5531.875", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(23)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtHeightGPS.Text = s
            txtHeightGPS.SelectAll()
            txtHeightGPS.Focus()
        Else
            DefaultData(23) = txtHeightGPS.Text & "  //Altitude: x m"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 25, with the 0 to 8031.875 bounds used for slot 9.
    ''' </summary>
    Private Sub txtEngineRatedSpeed_TextChanged(sender As Object, e As EventArgs) Handles txtEngineRatedSpeed.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtEngineRatedSpeed.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtEngineRatedSpeed.Text = "0"
            txtEngineRatedSpeed.SelectAll()
        End Try
        If myvalue > 8031.875 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 8031.875", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(25)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtEngineRatedSpeed.Text = s
            txtEngineRatedSpeed.SelectAll()
            txtEngineRatedSpeed.Focus()
        Else
            DefaultData(25) = txtEngineRatedSpeed.Text & " //Rated Engine Speed: x rpm"
        End If
    End Sub

    ''' <summary>
    ''' Same check for slot 26 with the range 0 to 100.
    ''' </summary>
    Private Sub txtWaherFluidLevel_TextChanged(sender As Object, e As EventArgs) Handles txtWaherFluidLevel.TextChanged
        If Not LoadDone Then Exit Sub
        Dim myvalue As Single
        Try
            myvalue = CSng(txtWaherFluidLevel.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number")
            myvalue = 0
            txtWaherFluidLevel.Text = "0"
            txtWaherFluidLevel.SelectAll()
        End Try
        If myvalue > 100 Or myvalue < 0 Then
            MsgBox("Input Data error, data range is 0 to 100", , "Data input is wrong")
            Dim i As Integer
            Dim s As String = DefaultData(26)
            i = InStr(s, "//")
            If i Then
                s = Strings.Left(s, i - 1)
                s = RTrim(s)
            End If
            txtWaherFluidLevel.Text = s
            txtWaherFluidLevel.SelectAll()
            txtWaherFluidLevel.Focus()
        Else
            DefaultData(26) = txtWaherFluidLevel.Text & " //Washer Fluid Level: x%, 23 means 23%"
        End If
    End Sub

    ''' <summary>
    ''' Checks hex text for slot 27 against a width chosen by extraPGN1: 1 allows up to FA, 2 up to
    ''' FAFF, 4 up to FAFFFFFF. For any other extraPGN1 value nothing is checked or stored, and slot
    ''' 27 keeps its old content.
    ''' </summary>
    Private Sub txtPFN_PC1_TextChanged(sender As Object, e As EventArgs) Handles txtPFN_PC1.TextChanged
        If Not LoadDone Then Exit Sub
        If extraPGN1 = 1 Then
            Dim myvalue As UInt32
            Try
                ' Convert.ToUInt32 with base 16 accepts hex digits only; empty text, any other
                ' character, or a value beyond 32 bits throws and lands in the catch.
                myvalue = Convert.ToUInt32(txtPFN_PC1.Text, 16)
            Catch ex As Exception
                MsgBox("Must be 0-9 A-F Hex Data and maimum 8 bit")
                myvalue = 0
                ' As in the decimal fields, setting "0" re-enters this handler, which parses "0",
                ' passes it and stores it in slot 27.
                txtPFN_PC1.Text = "0"
                txtPFN_PC1.SelectAll()
                txtPFN_PC1.Focus()
            End Try

            ' Example: with width 1, typing "FF" gives 255, above &HFA (250), so the refusal
            ' branch runs.
            If myvalue > &HFA Then
                MsgBox("Input Data error, data range is 0 to Hex: FA", , "Data input is wrong")
                Dim i As Integer
                Dim s As String = DefaultData(27)
                i = InStr(s, "//")
                If i Then
                    s = Strings.Left(s, i - 1)
                    s = RTrim(s)
                End If
                ' The last 2 characters of the stored value are taken, but the text still parses
                ' above FA here, so the next test replaces s with "FA": an entry that is too large
                ' ends as the maximum, and the nested TextChanged raised by the assignment below
                ' stores "FA".
                s = Microsoft.VisualBasic.Strings.Right(s, 2)
                If Convert.ToUInt32(txtPFN_PC1.Text, 16) > &HFA Then
                    s = "FA"
                End If
                txtPFN_PC1.Text = s
                txtPFN_PC1.SelectAll()
                txtPFN_PC1.Focus()
            Else
                DefaultData(27) = txtPFN_PC1.Text & " //Additional PGN1 (Hex): x"
            End If
        ElseIf extraPGN1 = 2 Then
            ' Width 2 uses a 16-bit limit: "FB00" exceeds FAFF and ends as "FAFF", while "FAFF"
            ' itself is stored.
            Dim myvalue As UInt32
            Try
                myvalue = Convert.ToUInt32(txtPFN_PC1.Text, 16)
            Catch ex As Exception
                MsgBox("Must be 0-9 A-F Hex Data and maimum 16 bit")
                myvalue = 0
                txtPFN_PC1.Text = "0"
                txtPFN_PC1.SelectAll()
                txtPFN_PC1.Focus()
            End Try

            If myvalue > &HFAFF Then
                MsgBox("Input Data error, data range is 0 to Hex: FAFF", , "Data input is wrong")
                Dim i As Integer
                Dim s As String = DefaultData(27)
                i = InStr(s, "//")
                If i Then
                    s = Strings.Left(s, i - 1)
                    s = RTrim(s)
                End If
                s = Microsoft.VisualBasic.Strings.Right(s, 4)
                If Convert.ToUInt32(txtPFN_PC1.Text, 16) > &HFAFF Then
                    s = "FAFF"
                End If
                txtPFN_PC1.Text = s
                txtPFN_PC1.SelectAll()
                txtPFN_PC1.Focus()
            Else
                DefaultData(27) = txtPFN_PC1.Text & " //Additional PGN1 (Hex): x"
            End If
        ElseIf extraPGN1 = 4 Then
            ' Width 4 parses the full UInt32 range, so FAFFFFFF is the only bound: "FB000000" ends
            ' as "FAFFFFFF", and a value beyond 32 bits fails the parse and resets the box to "0".
            Dim myvalue As UInt32
            Try
                myvalue = Convert.ToUInt32(txtPFN_PC1.Text, 16)
            Catch ex As Exception
                MsgBox("Must be 0-9 A-F Hex Data and maimum 32 bit")
                myvalue = 0
                txtPFN_PC1.Text = "0"
                txtPFN_PC1.SelectAll()
                txtPFN_PC1.Focus()
            End Try

            If myvalue > &HFAFFFFFFUL Then
                MsgBox("Input Data error, data range is 0 to Hex: FAFFFFFF", , "Data input is wrong")
                Dim i As Integer
                Dim s As String = DefaultData(27)
                i = InStr(s, "//")
                If i Then
                    s = Strings.Left(s, i - 1)
                    s = RTrim(s)
                End If
                s = Microsoft.VisualBasic.Strings.Right(s, 8)
                If Convert.ToUInt32(txtPFN_PC1.Text, 16) > &HFAFFFFFF Then
                    s = "FAFFFFFF"
                End If
                txtPFN_PC1.Text = s
                txtPFN_PC1.SelectAll()
                txtPFN_PC1.Focus()
            Else
                DefaultData(27) = txtPFN_PC1.Text & " //Additional PGN1 (Hex): x"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same hex check as the PGN1 field, for slot 28, with its width chosen by extraPGN2; for any
    ''' value of it other than 1, 2 or 4 nothing is checked or stored.
    ''' </summary>
    Private Sub txtPGN_PC2_TextChanged(sender As Object, e As EventArgs) Handles txtPGN_PC2.TextChanged
        If Not LoadDone Then Exit Sub
        If extraPGN2 = 1 Then
            Dim myvalue As UInt32
            Try
                ' Empty text or non-hex characters end in the catch, which sets "0"; the nested
                ' event stores that in slot 28.
                myvalue = Convert.ToUInt32(txtPGN_PC2.Text, 16)
            Catch ex As Exception
                MsgBox("Must be 0-9 A-F Hex Data and maimum 8 bit")
                myvalue = 0
                txtPGN_PC2.Text = "0"
                txtPGN_PC2.SelectAll()
                txtPGN_PC2.Focus()
            End Try

            ' Example: "FB" parses to 251, one above the width-1 limit, so the box ends as "FA".
            If myvalue > &HFA Then
                MsgBox("Input Data error, data range is 0 to Hex: FA", , "Data input is wrong")
                Dim i As Integer
                Dim s As String = DefaultData(28)
                i = InStr(s, "//")
                If i Then
                    s = Strings.Left(s, i - 1)
                    s = RTrim(s)
                End If
                ' The tail of the stored value is replaced by the limit on the next line, since
                ' the current text still parses above it.
                s = Microsoft.VisualBasic.Strings.Right(s, 2)
                If Convert.ToUInt32(txtPGN_PC2.Text, 16) > &HFA Then
                    s = "FA"
                End If
                txtPGN_PC2.Text = s
                txtPGN_PC2.SelectAll()
                txtPGN_PC2.Focus()
            Else
                DefaultData(28) = txtPGN_PC2.Text & " //Additional PGN2 (Hex): x"
            End If
        ElseIf extraPGN2 = 2 Then
            Dim myvalue As UInt32
            Try
                myvalue = Convert.ToUInt32(txtPGN_PC2.Text, 16)
            Catch ex As Exception
                MsgBox("Must be 0-9 A-F Hex Data and maimum 16 bit")
                myvalue = 0
                txtPGN_PC2.Text = "0"
                txtPGN_PC2.SelectAll()
                txtPGN_PC2.Focus()
            End Try

            ' Width 2: any four-digit entry above FAFF ends as "FAFF".
            If myvalue > &HFAFF Then
                MsgBox("Input Data error, data range is 0 to Hex: FAFF", , "Data input is wrong")
                Dim i As Integer
                Dim s As String = DefaultData(28)
                i = InStr(s, "//")
                If i Then
                    s = Strings.Left(s, i - 1)
                    s = RTrim(s)
                End If
                s = Microsoft.VisualBasic.Strings.Right(s, 4)
                If Convert.ToUInt32(txtPGN_PC2.Text, 16) > &HFAFF Then
                    s = "FAFF"
                End If
                txtPGN_PC2.Text = s
                txtPGN_PC2.SelectAll()
                txtPGN_PC2.Focus()
            Else
                DefaultData(28) = txtPGN_PC2.Text & " //Additional PGN2 (Hex): x"
            End If
        ElseIf extraPGN2 = 4 Then
            Dim myvalue As UInt32
            Try
                myvalue = Convert.ToUInt32(txtPGN_PC2.Text, 16)
            Catch ex As Exception
                MsgBox("Must be 0-9 A-F Hex Data and maimum 32 bit")
                myvalue = 0
                txtPGN_PC2.Text = "0"
                txtPGN_PC2.SelectAll()
                txtPGN_PC2.Focus()
            End Try

            ' Width 4: an entry from FB000000 to FFFFFFFF ends as "FAFFFFFF".
            If myvalue > &HFAFFFFFFUL Then
                MsgBox("Input Data error, data range is 0 to Hex: FAFFFFFF", , "Data input is wrong")
                Dim i As Integer
                Dim s As String = DefaultData(28)
                i = InStr(s, "//")
                If i Then
                    s = Strings.Left(s, i - 1)
                    s = RTrim(s)
                End If
                s = Microsoft.VisualBasic.Strings.Right(s, 8)
                If Convert.ToUInt32(txtPGN_PC2.Text, 16) > &HFAFFFFFF Then
                    s = "FAFFFFFF"
                End If
                txtPGN_PC2.Text = s
                txtPGN_PC2.SelectAll()
                txtPGN_PC2.Focus()
            Else
                DefaultData(28) = txtPGN_PC2.Text & " //Additional PGN2 (Hex): x"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies slots 0 to 28 into a local array and strips each one's description, then fills the
    ''' controls; the change handlers fired meanwhile return at once because LoadDone is still
    ''' False.
    ''' </summary>
    Private Sub RealTimeData_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer
        ' Dim s(28) gives 29 elements, 0 to 28, one for each slot read below.
        Dim s(28) As String
        For k As Integer = 0 To 28 Step 1
            s(k) = DefaultData(k)
            s(k) = Trim(s(k))
            ' Trim on the line above removes spaces at both ends first; this cut then turns "1
            ' //Disable..." into "1", and a slot without "//" is used whole.
            i = InStr(s(k), "//")
            If i Then
                s(k) = Strings.Left(s(k), i - 1)
                s(k) = RTrim(s(k))
            End If
        Next
        ' CSng throws on text that is not a number and nothing here catches it, so slots 0 to 3
        ' must hold numeric values before the form loads.
        MyfuelMeterLeft.Value = CSng(s(0))
        MyfuelMeterRight.Value = CSng(s(1))
        MySpeedMeter1.Value = CSng(s(2))
        ' The coolant meter is given InitValue, while FormClosed and its LostFocus handler read
        ' back its Value.
        MyCoolantTemMeter1.InitValue = CSng(s(3))
        ' Only the exact text "1" checks the box; "0", empty text or anything else clears it.
        If s(4) = "1" Then
            chkDTC.Checked = True
        Else
            chkDTC.Checked = False
        End If
        ' The LED receives the stored text unparsed.
        ledFaultQty.Value = s(5)
        ' These assignments raise TextChanged, but with LoadDone still False no value is checked,
        ' so an out-of-range stored value is shown as it is.
        txtAPPos1.Text = s(6)
        txtEPload.Text = s(7)
        txtActualEngPercTorq.Text = s(8)
        txtEngineSpeed.Text = s(9)
        txtFuelRate.Text = s(10)
        txtBoostPressure.Text = s(11)
        txtDelivayPressure.Text = s(12)
        txtOilPressure.Text = s(13)
        txtCoolantPressure.Text = s(14)
        txtFuelTem.Text = s(15)
        txtEngineOilTem.Text = s(16)
        txtBarometricPress.Text = s(17)
        txtAmbientAirTem.Text = s(18)
        txtAirInletTem.Text = s(19)
        txtVoltage.Text = s(20)
        txtLatitude.Text = s(21)
        txtLongitude.Text = s(22)
        txtHeightGPS.Text = s(23)
        txtSpeedGPS.Text = s(24)
        txtEngineRatedSpeed.Text = s(25)
        txtWaherFluidLevel.Text = s(26)
        ' Both PGN boxes first get the full stored text, then for widths 1 and 2 only its last 2
        ' or 4 characters; for example "00AB12" with width 1 shows "12", and width 4 or any other
        ' value keeps the full text.
        txtPFN_PC1.Text = s(27)
        txtPGN_PC2.Text = s(28)
        If extraPGN1 = 1 Then
            txtPFN_PC1.Text = Strings.Right(s(27), 2)
        ElseIf extraPGN1 = 2 Then
            txtPFN_PC1.Text = Strings.Right(s(27), 4)
        End If
        If extraPGN2 = 1 Then
            txtPGN_PC2.Text = Strings.Right(s(28), 2)
        ElseIf extraPGN2 = 2 Then
            txtPGN_PC2.Text = Strings.Right(s(28), 4)
        End If

        ' Set last, so that validation and write-back start only after every control holds its
        ' loaded value.
        LoadDone = True
    End Sub

    ''' <summary>
    ''' The meters store their value only when they lose focus, not on each change; FormClosed
    ''' stores it again in case focus never left.
    ''' </summary>
    Private Sub MyfuelMeterLeft_LostFocus(sender As Object, e As EventArgs) Handles MyfuelMeterLeft.LostFocus
        If Not LoadDone Then Exit Sub
        DefaultData(0) = MyfuelMeterLeft.Value & " //The First Tank Fuel Level: x , 0.3 means 30%"
    End Sub

    ''' <summary>
    ''' Same write-back for the second tank meter, slot 1.
    ''' </summary>
    Private Sub MyfuelMeterRight_LostFocus(sender As Object, e As EventArgs) Handles MyfuelMeterRight.LostFocus
        If Not LoadDone Then Exit Sub
        DefaultData(1) = MyfuelMeterRight.Value & " //The Second Tank Fuel Level: x, 0.3 means 30%"
    End Sub

    ''' <summary>
    ''' Writes Value, not the InitValue set by Load, into slot 3.
    ''' </summary>
    Private Sub MyCoolantTemMeter1_LostFocus(sender As Object, e As EventArgs) Handles MyCoolantTemMeter1.LostFocus
        If Not LoadDone Then Exit Sub
        DefaultData(3) = MyCoolantTemMeter1.Value & "  //coolant temperature: x degree Celsius"
    End Sub

    ''' <summary>
    ''' Same write-back for the speed meter, slot 2.
    ''' </summary>
    Private Sub MySpeedMeter1_LostFocus(sender As Object, e As EventArgs) Handles MySpeedMeter1.LostFocus
        If Not LoadDone Then Exit Sub
        DefaultData(2) = MySpeedMeter1.Value & " //Vehicle speed: x Km/h"
    End Sub

    ''' <summary>
    ''' Stores the check state at once, as "1" or "0", in slot 4.
    ''' </summary>
    Private Sub chkDTC_CheckedChanged(sender As Object, e As EventArgs) Handles chkDTC.CheckedChanged
        If Not LoadDone Then Exit Sub
        DefaultData(4) = IIf(chkDTC.Checked, "1", "0") & "  //Disable DTC Button, 1 is enable 0 is disable"
    End Sub

    ''' <summary>
    ''' Increments from MyPushButton1 reach slot 5 through this handler or FormClosed, since the
    ''' button handler itself leaves DefaultData untouched.
    ''' </summary>
    Private Sub ledFaultQty_LostFocus(sender As Object, e As EventArgs) Handles ledFaultQty.LostFocus
        If Not LoadDone Then Exit Sub
        DefaultData(5) = ledFaultQty.Value & "  //Fault Qty"
    End Sub
End Class
