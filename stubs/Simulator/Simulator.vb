Imports System.IO.Ports

''' <summary>
''' Stand-in for the simulator device on the RS232 line, written from the PC tool's side of the
''' protocol (9600 8N1). It answers the first handshake with its extra PGN widths, then prints each
''' 52-byte frame it gets and answers every good one with a 26-byte trip data frame, counted from
''' the frames themselves.
''' Usage: Simulator PORT [PGN1 width] [PGN2 width] [total fuel L] [engine hours h] [revolutions]
''' [total distance km] [fault count]; the widths are 0, 1, 2 or 4, and the totals and the fault
''' count are where the counts start.
''' </summary>
Module Simulator
    ' Seconds between two frames of the PC tool.
    Const Period As Double = 0.5

    Sub Main(args As String())
        Dim number = Function(i As Integer) If(args.Length > i, Double.Parse(args(i), Globalization.CultureInfo.InvariantCulture), 0)
        Dim port As New SerialPort(args(0), 9600, Parity.None, 8, StopBits.One)
        Dim tripFuel As Double = 0, totalFuel As Double = number(3), hours As Double = number(4)
        Dim revolutions As Double = number(5), tripDistance As Double = 0, totalDistance As Double = number(6)
        Dim faults As Byte = number(7)
        port.Open()
        Console.WriteLine("Simulator on " & args(0) & ", waiting for the handshake")

        ' Power-on: four 0xAE in a row ask for the widths of the extra PGNs.
        Dim handshake As Integer = 0
        While handshake < 4
            handshake = If(port.ReadByte() = &HAE, handshake + 1, 0)
        End While
        port.Write({CByte(number(1)), 0, CByte(number(2)), 0}, 0, 4)
        Console.WriteLine("Handshake answered")

        Dim frame(51) As Byte
        While True
            ' A frame starts with 0xFF; anything else, such as later handshakes, is passed over.
            If port.ReadByte() <> &HFF Then Continue While
            frame(0) = &HFF
            For i As Integer = 1 To 51
                frame(i) = port.ReadByte()
            Next
            Console.WriteLine("Frame " & BitConverter.ToString(frame).Replace("-", " "))
            Dim sum As Integer = 0
            For i As Integer = 1 To 49
                sum += frame(i)
            Next
            If frame(51) <> &HFC OrElse (sum And &HFF) <> frame(50) Then
                Console.WriteLine("Dropped: bad checksum or end byte")
                Continue While
            End If

            Dim rpm As Double = (frame(6) + frame(7) * 256) * 0.125
            Dim fuel As Double = (frame(8) + frame(9) * 256) * 0.05 * Period / 3600
            Dim distance As Double = (frame(3) + frame(4) * 256) / 256 * Period / 3600
            tripFuel += fuel
            totalFuel += fuel
            If rpm > 0 Then hours += Period / 3600
            revolutions += rpm * Period / 60
            tripDistance += distance
            totalDistance += distance
            If frame(10) <> &HFF Then faults = frame(10)

            Dim answer(25) As Byte
            Dim fields As Double() = {tripFuel / 0.5, totalFuel / 0.5, hours / 0.05, revolutions / 1000}
            For f As Integer = 0 To 3
                BitConverter.GetBytes(CUInt(Math.Floor(fields(f)))).CopyTo(answer, f * 4)
            Next
            answer(16) = faults
            BitConverter.GetBytes(CUInt(Math.Floor(tripDistance / 0.125))).CopyTo(answer, 17)
            BitConverter.GetBytes(CUInt(Math.Floor(totalDistance / 0.125))).CopyTo(answer, 21)
            sum = 0
            For i As Integer = 0 To 24
                sum += answer(i)
            Next
            answer(25) = sum And &HFF
            port.Write(answer, 0, 26)
        End While
    End Sub
End Module
