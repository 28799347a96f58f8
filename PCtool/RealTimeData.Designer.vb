<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RealTimeData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MyfuelMeterLeft = New MyFuelMeter.MyfuelMeter()
        Me.ledFaultQty = New My7segLED.My7seg()
        Me.chkDTC = New System.Windows.Forms.CheckBox()
        Me.MyPushButton1 = New MyButton.myPushButton()
        Me.ledTripDistance = New My7SegLEDArray.My7SegLEDArray()
        Me.ledTotalDistance = New My7SegLEDArray.My7SegLEDArray()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyfuelMeterRight = New MyFuelMeter.MyfuelMeter()
        Me.MyCoolantTemMeter1 = New MyCoolantTemMeter.MyCoolantTemMeter()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAPPos1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEPload = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtActualEngPercTorq = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEngineSpeed = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFuelRate = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtBoostPressure = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtDelivayPressure = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtOilPressure = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCoolantPressure = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtFuelTem = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtEngineOilTem = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBarometricPress = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtAmbientAirTem = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtAirInletTem = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtLatitude = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtVoltage = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtLongitude = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtSpeedGPS = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtHeightGPS = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtEngineRatedSpeed = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtWaherFluidLevel = New System.Windows.Forms.TextBox()
        Me.lblExtraPGN1 = New System.Windows.Forms.Label()
        Me.txtPFN_PC1 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblExtraPGN2 = New System.Windows.Forms.Label()
        Me.txtPGN_PC2 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtEngineTripFuel = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtEngineTotalFuelUsed = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtTptalEngineHours = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtTotalEngineRevolotions = New System.Windows.Forms.TextBox()
        Me.MySpeedMeter1 = New SpeedMeter.MySpeedMeter()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.MySpeedMeter1)
        Me.Panel1.Controls.Add(Me.MyfuelMeterLeft)
        Me.Panel1.Controls.Add(Me.ledFaultQty)
        Me.Panel1.Controls.Add(Me.chkDTC)
        Me.Panel1.Controls.Add(Me.MyPushButton1)
        Me.Panel1.Controls.Add(Me.ledTripDistance)
        Me.Panel1.Controls.Add(Me.ledTotalDistance)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.MyfuelMeterRight)
        Me.Panel1.Controls.Add(Me.MyCoolantTemMeter1)
        Me.Panel1.Location = New System.Drawing.Point(36, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(806, 302)
        Me.Panel1.TabIndex = 0
        '
        'MyfuelMeterLeft
        '
        Me.MyfuelMeterLeft.Location = New System.Drawing.Point(11, 7)
        Me.MyfuelMeterLeft.Name = "MyfuelMeterLeft"
        Me.MyfuelMeterLeft.Size = New System.Drawing.Size(167, 161)
        Me.MyfuelMeterLeft.TabIndex = 15
        Me.MyfuelMeterLeft.TabStop = False
        Me.MyfuelMeterLeft.Value = 0.0!
        '
        'ledFaultQty
        '
        Me.ledFaultQty.ColorBackground = System.Drawing.Color.DarkGray
        Me.ledFaultQty.ColorDark = System.Drawing.Color.Gray
        Me.ledFaultQty.ColorLight = System.Drawing.Color.Lime
        Me.ledFaultQty.CustomPattern = CType(119, Short)
        Me.ledFaultQty.DecimalOn = False
        Me.ledFaultQty.DecimalShow = False
        Me.ledFaultQty.ElementWidth = 10
        Me.ledFaultQty.ItalicFactor = 0.0!
        Me.ledFaultQty.Location = New System.Drawing.Point(96, 256)
        Me.ledFaultQty.Name = "ledFaultQty"
        Me.ledFaultQty.Padding = New System.Windows.Forms.Padding(4)
        Me.ledFaultQty.Size = New System.Drawing.Size(33, 37)
        Me.ledFaultQty.TabIndex = 14
        Me.ledFaultQty.TabStop = False
        Me.ledFaultQty.Value = "0"
        '
        'chkDTC
        '
        Me.chkDTC.AutoSize = True
        Me.chkDTC.Location = New System.Drawing.Point(11, 233)
        Me.chkDTC.Name = "chkDTC"
        Me.chkDTC.Size = New System.Drawing.Size(118, 17)
        Me.chkDTC.TabIndex = 13
        Me.chkDTC.Text = "Enable DTC Button"
        Me.chkDTC.UseVisualStyleBackColor = True
        '
        'MyPushButton1
        '
        Me.MyPushButton1.Location = New System.Drawing.Point(152, 211)
        Me.MyPushButton1.Name = "MyPushButton1"
        Me.MyPushButton1.Size = New System.Drawing.Size(83, 83)
        Me.MyPushButton1.StartButton = False
        Me.MyPushButton1.TabIndex = 12
        '
        'ledTripDistance
        '
        Me.ledTripDistance.ArrayCount = 6
        Me.ledTripDistance.ColorBackground = System.Drawing.Color.DarkGray
        Me.ledTripDistance.ColorDark = System.Drawing.Color.Gray
        Me.ledTripDistance.ColorLight = System.Drawing.Color.Lime
        Me.ledTripDistance.DecimalShow = True
        Me.ledTripDistance.ElementPadding = New System.Windows.Forms.Padding(4)
        Me.ledTripDistance.ElementWidth = 10
        Me.ledTripDistance.ItalicFactor = 0.0!
        Me.ledTripDistance.Location = New System.Drawing.Point(564, 241)
        Me.ledTripDistance.Name = "ledTripDistance"
        Me.ledTripDistance.Size = New System.Drawing.Size(162, 41)
        Me.ledTripDistance.TabIndex = 11
        Me.ledTripDistance.TabStop = False
        Me.ledTripDistance.Value = "0"
        '
        'ledTotalDistance
        '
        Me.ledTotalDistance.ArrayCount = 7
        Me.ledTotalDistance.ColorBackground = System.Drawing.Color.DarkGray
        Me.ledTotalDistance.ColorDark = System.Drawing.Color.Gray
        Me.ledTotalDistance.ColorLight = System.Drawing.Color.Lime
        Me.ledTotalDistance.DecimalShow = True
        Me.ledTotalDistance.ElementPadding = New System.Windows.Forms.Padding(4)
        Me.ledTotalDistance.ElementWidth = 10
        Me.ledTotalDistance.ItalicFactor = 0.0!
        Me.ledTotalDistance.Location = New System.Drawing.Point(305, 241)
        Me.ledTotalDistance.Name = "ledTotalDistance"
        Me.ledTotalDistance.Size = New System.Drawing.Size(192, 41)
        Me.ledTotalDistance.TabIndex = 10
        Me.ledTotalDistance.TabStop = False
        Me.ledTotalDistance.Value = "50000"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(591, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Coolant Temperature"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(421, 182)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Vehicle Speed"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(192, 182)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "The 2nd Tank Fuel Level"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Fault Qty:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(312, 222)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Total Distance:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(561, 222)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Trip Distance:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "The 1st Tank Fuel Level"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyfuelMeterRight
        '
        Me.MyfuelMeterRight.Location = New System.Drawing.Point(194, 7)
        Me.MyfuelMeterRight.Name = "MyfuelMeterRight"
        Me.MyfuelMeterRight.Size = New System.Drawing.Size(167, 161)
        Me.MyfuelMeterRight.TabIndex = 8
        Me.MyfuelMeterRight.TabStop = False
        Me.MyfuelMeterRight.Value = 0.0!
        '
        'MyCoolantTemMeter1
        '
        Me.MyCoolantTemMeter1.Location = New System.Drawing.Point(585, 6)
        Me.MyCoolantTemMeter1.Name = "MyCoolantTemMeter1"
        Me.MyCoolantTemMeter1.Size = New System.Drawing.Size(162, 163)
        Me.MyCoolantTemMeter1.TabIndex = 5
        Me.MyCoolantTemMeter1.TabStop = False
        Me.MyCoolantTemMeter1.Value = 40.0!
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 348)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(209, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Accelerator Pedal Position 1:"
        '
        'txtAPPos1
        '
        Me.txtAPPos1.Location = New System.Drawing.Point(229, 348)
        Me.txtAPPos1.Name = "txtAPPos1"
        Me.txtAPPos1.Size = New System.Drawing.Size(49, 20)
        Me.txtAPPos1.TabIndex = 2
        Me.txtAPPos1.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(284, 351)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "%"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(404, 346)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(276, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Engine Percent Load at Current Speed:"
        '
        'txtEPload
        '
        Me.txtEPload.Location = New System.Drawing.Point(686, 347)
        Me.txtEPload.Name = "txtEPload"
        Me.txtEPload.Size = New System.Drawing.Size(65, 20)
        Me.txtEPload.TabIndex = 5
        Me.txtEPload.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(755, 348)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "%"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 376)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(211, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Actual engine-percent torque:"
        '
        'txtActualEngPercTorq
        '
        Me.txtActualEngPercTorq.Location = New System.Drawing.Point(233, 375)
        Me.txtActualEngPercTorq.Name = "txtActualEngPercTorq"
        Me.txtActualEngPercTorq.Size = New System.Drawing.Size(46, 20)
        Me.txtActualEngPercTorq.TabIndex = 6
        Me.txtActualEngPercTorq.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(285, 378)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "%"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(348, 379)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 16)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Engine Speed:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(532, 379)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "rpm"
        '
        'txtEngineSpeed
        '
        Me.txtEngineSpeed.Location = New System.Drawing.Point(461, 378)
        Me.txtEngineSpeed.Name = "txtEngineSpeed"
        Me.txtEngineSpeed.Size = New System.Drawing.Size(65, 20)
        Me.txtEngineSpeed.TabIndex = 7
        Me.txtEngineSpeed.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(589, 376)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 16)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Fuel Rate:"
        '
        'txtFuelRate
        '
        Me.txtFuelRate.Location = New System.Drawing.Point(671, 376)
        Me.txtFuelRate.Name = "txtFuelRate"
        Me.txtFuelRate.Size = New System.Drawing.Size(62, 20)
        Me.txtFuelRate.TabIndex = 8
        Me.txtFuelRate.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(739, 378)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "L/h"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 406)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 16)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Boost Pressure:"
        '
        'txtBoostPressure
        '
        Me.txtBoostPressure.Location = New System.Drawing.Point(139, 406)
        Me.txtBoostPressure.Name = "txtBoostPressure"
        Me.txtBoostPressure.Size = New System.Drawing.Size(55, 20)
        Me.txtBoostPressure.TabIndex = 9
        Me.txtBoostPressure.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(200, 409)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "psi"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(278, 406)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(170, 16)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Fuel Delivery Pressure:"
        '
        'txtDelivayPressure
        '
        Me.txtDelivayPressure.Location = New System.Drawing.Point(451, 404)
        Me.txtDelivayPressure.Name = "txtDelivayPressure"
        Me.txtDelivayPressure.Size = New System.Drawing.Size(57, 20)
        Me.txtDelivayPressure.TabIndex = 10
        Me.txtDelivayPressure.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(514, 409)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "psi"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(776, 410)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "psi"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(558, 406)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(149, 16)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Engine Oil Pressure:"
        '
        'txtOilPressure
        '
        Me.txtOilPressure.Location = New System.Drawing.Point(713, 405)
        Me.txtOilPressure.Name = "txtOilPressure"
        Me.txtOilPressure.Size = New System.Drawing.Size(57, 20)
        Me.txtOilPressure.TabIndex = 10
        Me.txtOilPressure.Text = "0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(205, 443)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "psi"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(11, 440)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(131, 16)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Coolant Pressure:"
        '
        'txtCoolantPressure
        '
        Me.txtCoolantPressure.Location = New System.Drawing.Point(145, 439)
        Me.txtCoolantPressure.Name = "txtCoolantPressure"
        Me.txtCoolantPressure.Size = New System.Drawing.Size(55, 20)
        Me.txtCoolantPressure.TabIndex = 10
        Me.txtCoolantPressure.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(528, 444)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "°C"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(278, 441)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(199, 16)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Engine Fuel Temperature 1:"
        '
        'txtFuelTem
        '
        Me.txtFuelTem.Location = New System.Drawing.Point(480, 439)
        Me.txtFuelTem.Name = "txtFuelTem"
        Me.txtFuelTem.Size = New System.Drawing.Size(42, 20)
        Me.txtFuelTem.TabIndex = 10
        Me.txtFuelTem.Text = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(558, 442)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(188, 16)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Engine Oil Temperature 1:"
        '
        'txtEngineOilTem
        '
        Me.txtEngineOilTem.Location = New System.Drawing.Point(750, 441)
        Me.txtEngineOilTem.Name = "txtEngineOilTem"
        Me.txtEngineOilTem.Size = New System.Drawing.Size(52, 20)
        Me.txtEngineOilTem.TabIndex = 10
        Me.txtEngineOilTem.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(236, 483)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(20, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "psi"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(11, 479)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(153, 16)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Barometric Pressure:"
        '
        'txtBarometricPress
        '
        Me.txtBarometricPress.Location = New System.Drawing.Point(173, 478)
        Me.txtBarometricPress.Name = "txtBarometricPress"
        Me.txtBarometricPress.Size = New System.Drawing.Size(59, 20)
        Me.txtBarometricPress.TabIndex = 10
        Me.txtBarometricPress.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(278, 480)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(184, 16)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Ambient Air Temperature:"
        '
        'txtAmbientAirTem
        '
        Me.txtAmbientAirTem.Location = New System.Drawing.Point(463, 479)
        Me.txtAmbientAirTem.Name = "txtAmbientAirTem"
        Me.txtAmbientAirTem.Size = New System.Drawing.Size(50, 20)
        Me.txtAmbientAirTem.TabIndex = 10
        Me.txtAmbientAirTem.Text = "0"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(558, 480)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(157, 16)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Air Inlet Temperature:"
        '
        'txtAirInletTem
        '
        Me.txtAirInletTem.Location = New System.Drawing.Point(723, 479)
        Me.txtAirInletTem.Name = "txtAirInletTem"
        Me.txtAirInletTem.Size = New System.Drawing.Size(52, 20)
        Me.txtAirInletTem.TabIndex = 10
        Me.txtAirInletTem.Text = "0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(455, 515)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(14, 20)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "°"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(319, 517)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(67, 16)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Latitude:"
        '
        'txtLatitude
        '
        Me.txtLatitude.Location = New System.Drawing.Point(392, 516)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.Size = New System.Drawing.Size(66, 20)
        Me.txtLatitude.TabIndex = 10
        Me.txtLatitude.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(802, 445)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 13)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "°C"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(519, 483)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(18, 13)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "°C"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(781, 483)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(18, 13)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "°C"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(282, 520)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(14, 13)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "V"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(11, 517)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(207, 16)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Electrical potential (voltage):"
        '
        'txtVoltage
        '
        Me.txtVoltage.Location = New System.Drawing.Point(222, 516)
        Me.txtVoltage.Name = "txtVoltage"
        Me.txtVoltage.Size = New System.Drawing.Size(54, 20)
        Me.txtVoltage.TabIndex = 10
        Me.txtVoltage.Text = "0"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(498, 515)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 16)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "Longitude:"
        '
        'txtLongitude
        '
        Me.txtLongitude.Location = New System.Drawing.Point(584, 516)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.Size = New System.Drawing.Size(71, 20)
        Me.txtLongitude.TabIndex = 10
        Me.txtLongitude.Text = "0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(303, 554)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(35, 13)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Km/H"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(11, 552)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(240, 16)
        Me.Label43.TabIndex = 4
        Me.Label43.Text = "Navigation-based vehicle Speed:"
        '
        'txtSpeedGPS
        '
        Me.txtSpeedGPS.Location = New System.Drawing.Point(250, 549)
        Me.txtSpeedGPS.Name = "txtSpeedGPS"
        Me.txtSpeedGPS.Size = New System.Drawing.Size(48, 20)
        Me.txtSpeedGPS.TabIndex = 10
        Me.txtSpeedGPS.Text = "0"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(821, 517)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(15, 13)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "m"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(699, 515)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(64, 16)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "Altitude:"
        '
        'txtHeightGPS
        '
        Me.txtHeightGPS.Location = New System.Drawing.Point(764, 514)
        Me.txtHeightGPS.Name = "txtHeightGPS"
        Me.txtHeightGPS.Size = New System.Drawing.Size(57, 20)
        Me.txtHeightGPS.TabIndex = 10
        Me.txtHeightGPS.Text = "0"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(370, 552)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(156, 16)
        Me.Label47.TabIndex = 4
        Me.Label47.Text = "Rated Engine Speed:"
        '
        'txtEngineRatedSpeed
        '
        Me.txtEngineRatedSpeed.Location = New System.Drawing.Point(535, 551)
        Me.txtEngineRatedSpeed.Name = "txtEngineRatedSpeed"
        Me.txtEngineRatedSpeed.Size = New System.Drawing.Size(57, 20)
        Me.txtEngineRatedSpeed.TabIndex = 10
        Me.txtEngineRatedSpeed.Text = "3000"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(654, 516)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(14, 20)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "°"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(827, 556)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(15, 13)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "%"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(635, 553)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(145, 16)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "Washer Fluid Level:"
        '
        'txtWaherFluidLevel
        '
        Me.txtWaherFluidLevel.Location = New System.Drawing.Point(786, 552)
        Me.txtWaherFluidLevel.Name = "txtWaherFluidLevel"
        Me.txtWaherFluidLevel.Size = New System.Drawing.Size(35, 20)
        Me.txtWaherFluidLevel.TabIndex = 10
        Me.txtWaherFluidLevel.Text = "0"
        '
        'lblExtraPGN1
        '
        Me.lblExtraPGN1.AutoSize = True
        Me.lblExtraPGN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtraPGN1.Location = New System.Drawing.Point(11, 580)
        Me.lblExtraPGN1.Name = "lblExtraPGN1"
        Me.lblExtraPGN1.Size = New System.Drawing.Size(167, 16)
        Me.lblExtraPGN1.TabIndex = 4
        Me.lblExtraPGN1.Text = "Additional PGN1 (Hex):"
        '
        'txtPFN_PC1
        '
        Me.txtPFN_PC1.Location = New System.Drawing.Point(186, 580)
        Me.txtPFN_PC1.Name = "txtPFN_PC1"
        Me.txtPFN_PC1.Size = New System.Drawing.Size(66, 20)
        Me.txtPFN_PC1.TabIndex = 10
        Me.txtPFN_PC1.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(591, 556)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(24, 13)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "rpm"
        '
        'lblExtraPGN2
        '
        Me.lblExtraPGN2.AutoSize = True
        Me.lblExtraPGN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtraPGN2.Location = New System.Drawing.Point(295, 580)
        Me.lblExtraPGN2.Name = "lblExtraPGN2"
        Me.lblExtraPGN2.Size = New System.Drawing.Size(167, 16)
        Me.lblExtraPGN2.TabIndex = 4
        Me.lblExtraPGN2.Text = "Additional PGN2 (Hex):"
        '
        'txtPGN_PC2
        '
        Me.txtPGN_PC2.Location = New System.Drawing.Point(475, 580)
        Me.txtPGN_PC2.Name = "txtPGN_PC2"
        Me.txtPGN_PC2.Size = New System.Drawing.Size(71, 20)
        Me.txtPGN_PC2.TabIndex = 10
        Me.txtPGN_PC2.Text = "0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(13, 609)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(126, 16)
        Me.Label50.TabIndex = 4
        Me.Label50.Text = "Engine Trip Fuel:"
        '
        'txtEngineTripFuel
        '
        Me.txtEngineTripFuel.Enabled = False
        Me.txtEngineTripFuel.Location = New System.Drawing.Point(140, 609)
        Me.txtEngineTripFuel.Name = "txtEngineTripFuel"
        Me.txtEngineTripFuel.Size = New System.Drawing.Size(111, 20)
        Me.txtEngineTripFuel.TabIndex = 11
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(261, 612)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(20, 13)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "Kg"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(619, 612)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(20, 13)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "Kg"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(303, 609)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(175, 16)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "Engine Total Fuel Used:"
        '
        'txtEngineTotalFuelUsed
        '
        Me.txtEngineTotalFuelUsed.Enabled = False
        Me.txtEngineTotalFuelUsed.Location = New System.Drawing.Point(480, 609)
        Me.txtEngineTotalFuelUsed.Name = "txtEngineTotalFuelUsed"
        Me.txtEngineTotalFuelUsed.Size = New System.Drawing.Size(133, 20)
        Me.txtEngineTotalFuelUsed.TabIndex = 11
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(304, 635)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(15, 13)
        Me.Label54.TabIndex = 3
        Me.Label54.Text = "H"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(9, 632)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(145, 16)
        Me.Label55.TabIndex = 4
        Me.Label55.Text = "Total Engine Hours:"
        '
        'txtTptalEngineHours
        '
        Me.txtTptalEngineHours.Enabled = False
        Me.txtTptalEngineHours.Location = New System.Drawing.Point(163, 632)
        Me.txtTptalEngineHours.Name = "txtTptalEngineHours"
        Me.txtTptalEngineHours.Size = New System.Drawing.Size(133, 20)
        Me.txtTptalEngineHours.TabIndex = 11
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(774, 636)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(10, 13)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "r"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(443, 633)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(186, 16)
        Me.Label57.TabIndex = 4
        Me.Label57.Text = "Total Engine Revolutions:"
        '
        'txtTotalEngineRevolotions
        '
        Me.txtTotalEngineRevolotions.Enabled = False
        Me.txtTotalEngineRevolotions.Location = New System.Drawing.Point(635, 633)
        Me.txtTotalEngineRevolotions.Name = "txtTotalEngineRevolotions"
        Me.txtTotalEngineRevolotions.Size = New System.Drawing.Size(133, 20)
        Me.txtTotalEngineRevolotions.TabIndex = 11
        '
        'MySpeedMeter1
        '
        Me.MySpeedMeter1.Location = New System.Drawing.Point(388, 7)
        Me.MySpeedMeter1.Name = "MySpeedMeter1"
        Me.MySpeedMeter1.Size = New System.Drawing.Size(167, 162)
        Me.MySpeedMeter1.TabIndex = 16
        Me.MySpeedMeter1.TabStop = False
        Me.MySpeedMeter1.Value = 0.0!
        '
        'RealTimeData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 654)
        Me.Controls.Add(Me.txtTotalEngineRevolotions)
        Me.Controls.Add(Me.txtTptalEngineHours)
        Me.Controls.Add(Me.txtEngineTotalFuelUsed)
        Me.Controls.Add(Me.txtEngineTripFuel)
        Me.Controls.Add(Me.txtVoltage)
        Me.Controls.Add(Me.txtPGN_PC2)
        Me.Controls.Add(Me.txtPFN_PC1)
        Me.Controls.Add(Me.txtWaherFluidLevel)
        Me.Controls.Add(Me.txtEngineRatedSpeed)
        Me.Controls.Add(Me.txtHeightGPS)
        Me.Controls.Add(Me.txtSpeedGPS)
        Me.Controls.Add(Me.txtLongitude)
        Me.Controls.Add(Me.txtLatitude)
        Me.Controls.Add(Me.txtAirInletTem)
        Me.Controls.Add(Me.txtAmbientAirTem)
        Me.Controls.Add(Me.txtBarometricPress)
        Me.Controls.Add(Me.txtEngineOilTem)
        Me.Controls.Add(Me.txtFuelTem)
        Me.Controls.Add(Me.txtCoolantPressure)
        Me.Controls.Add(Me.txtOilPressure)
        Me.Controls.Add(Me.txtDelivayPressure)
        Me.Controls.Add(Me.txtBoostPressure)
        Me.Controls.Add(Me.txtFuelRate)
        Me.Controls.Add(Me.txtEngineSpeed)
        Me.Controls.Add(Me.txtActualEngPercTorq)
        Me.Controls.Add(Me.txtEPload)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.lblExtraPGN2)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.lblExtraPGN1)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtAPPos1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "RealTimeData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RealTimeData"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MyPushButton1 As MyButton.myPushButton
    Friend WithEvents ledTripDistance As My7SegLEDArray.My7SegLEDArray
    Friend WithEvents ledTotalDistance As My7SegLEDArray.My7SegLEDArray
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents MyfuelMeterRight As MyFuelMeter.MyfuelMeter
    Friend WithEvents MyCoolantTemMeter1 As MyCoolantTemMeter.MyCoolantTemMeter
    Friend WithEvents ledFaultQty As My7segLED.My7seg
    Friend WithEvents chkDTC As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtAPPos1 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtEPload As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtActualEngPercTorq As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txtEngineSpeed As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtFuelRate As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtBoostPressure As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtDelivayPressure As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents txtOilPressure As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents txtCoolantPressure As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents txtFuelTem As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents txtEngineOilTem As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents txtBarometricPress As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txtAmbientAirTem As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents txtAirInletTem As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents txtLatitude As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents txtVoltage As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents txtLongitude As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents txtSpeedGPS As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents txtHeightGPS As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents txtEngineRatedSpeed As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents txtWaherFluidLevel As TextBox
    Friend WithEvents lblExtraPGN1 As Label
    Friend WithEvents txtPFN_PC1 As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents lblExtraPGN2 As Label
    Friend WithEvents txtPGN_PC2 As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents txtEngineTripFuel As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents txtEngineTotalFuelUsed As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents txtTptalEngineHours As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents txtTotalEngineRevolotions As TextBox
    Friend WithEvents MyfuelMeterLeft As MyFuelMeter.MyfuelMeter
    Friend WithEvents MySpeedMeter1 As SpeedMeter.MySpeedMeter
End Class
