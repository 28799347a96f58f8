Imports MyButton
Imports SpeedMeter

Public Class ControlTests
    <Fact>
    Public Sub PushButtonIsSquareAndClicksOnlyInsideItsRedOrGreenFace()
        Using f As New Form
            Dim b As New myPushButton With {.Size = New Size(100, 80)}
            Dim loads As Integer = 0, clicks As Integer = 0
            AddHandler b.ButtonLoad, Sub() loads += 1
            AddHandler b.ButtonClick, Sub() clicks += 1
            f.Controls.Add(b)
            f.Show()
            Assert.Equal(1, loads)
            ' Asked for 100 by 80, the button is expected to make itself square at the smaller
            ' side, so both sides become 80 and the centre is (40, 40).
            Assert.Equal(80, b.Width)
            ' A click 23 pixels right of the centre counts. The one 25 pixels out must not count,
            ' so the clickable round face ends between those radii.
            Click(b, 40 + 23, 40)
            Assert.Equal(1, clicks)
            Click(b, 40 + 25, 40)
            Assert.Equal(1, clicks)
            Dim face As New Bitmap(80, 80)
            b.DrawToBitmap(face, New Rectangle(0, 0, 80, 80))
            ' The centre pixel must be green while StartButton is left at its starting value, and
            ' red once it is set False.
            Assert.True(face.GetPixel(40, 40).G > 150 AndAlso face.GetPixel(40, 40).R < 100)
            b.StartButton = False
            b.DrawToBitmap(face, New Rectangle(0, 0, 80, 80))
            Assert.True(face.GetPixel(40, 40).R > 150 AndAlso face.GetPixel(40, 40).G < 100)
        End Using
    End Sub

    <Fact>
    Public Sub FuelMeterTakesPercentagesAndRefusesTextWithoutPercent()
        Using f As New Form, m As New Messages
            Dim g As New MyFuelMeter.MyfuelMeter
            f.Controls.Add(g)
            f.Show()
            ' Value is a fraction and the box shows it as a percentage: 1.5 is clamped to 1, which
            ' reads "100%", and 0.45 reads "45%".
            g.Value = 1.5
            Assert.Equal(1, g.Value)
            Assert.Equal("100%", g.TextBox1.Text)
            g.Value = 0.45
            Assert.Equal("45%", g.TextBox1.Text)
            g.TextBox1.Text = "12.5%"
            Dim e As New System.ComponentModel.CancelEventArgs
            ' Validating and Validated are raised by hand because no focus change happens here.
            ' "12.5%" passes and becomes 0.125.
            Raise(g.TextBox1, "OnValidating", e)
            Assert.False(e.Cancel)
            Raise(g.TextBox1, "OnValidated", EventArgs.Empty)
            Assert.Equal(0.125, g.Value)
            g.TextBox1.Text = "30"
            ' Text without a percent sign cancels validation. The error box is expected only once
            ' the timer ticks, and Value keeps 0.125.
            Raise(g.TextBox1, "OnValidating", e)
            Assert.True(e.Cancel)
            Raise(g.Timer1, "OnTick", EventArgs.Empty)
            Assert.Equal({"Input Error: Data Format Error, Please use percentage such as 12%"}, m.Seen)
            Assert.Equal(0.125, g.Value)
            g.TextBox1.Text = "30%"
            Raise(g.Timer1, "OnTick", EventArgs.Empty)
            ' Compared to five places because 0.3 has no exact Single value.
            Assert.Equal(0.3, g.Value, 5)
        End Using
    End Sub

    <Fact>
    Public Sub SpeedMeterClampsTypedSpeedAndResetsNonNumbers()
        Using f As New Form, m As New Messages
            Dim g As New MySpeedMeter
            f.Controls.Add(g)
            f.Show()
            ' Each text change goes through TextChanged into Value, so no validation step is
            ' needed.
            g.TextBox1.Text = "88.5"
            Assert.Equal(88.5, g.Value)
            ' "12." reads as 12, which equals the clamped value, so the setter leaves the text
            ' alone and the point survives.
            g.TextBox1.Text = "12."
            Assert.Equal("12.", g.TextBox1.Text)
            Assert.Equal(12, g.Value)
            ' 300 clamps to 250. The text reads 300, not 250, so it is rewritten to "250", and the
            ' re-raised TextChanged sets 250 again with no further change.
            g.TextBox1.Text = "300"
            Assert.Equal(250, g.Value)
            Assert.Equal("250", g.TextBox1.Text)
            ' CSng fails, so the message box shows as "title: text". The reset to "0" runs the
            ' handler again and sets Value to 0.
            g.TextBox1.Text = "fast"
            Assert.Equal({"Input Format Error: Input Data must be decimal number"}, m.Seen)
            Assert.Equal("0", g.TextBox1.Text)
            Assert.Equal(0, g.Value)
        End Using
    End Sub
End Class

Public Class LedAndCoolantTests
    <Fact>
    Public Sub SevenSegLightsDigitsHexLettersAndDashAndKeepsItsText()
        ' Digit values are checked without a form, since only the pattern property is read.
        Dim led As New My7segLED.My7seg
        led.Value = "7"
        Assert.Equal(&H7S, led.CustomPattern)
        led.Value = "B"
        Assert.Equal(&H7CS, led.CustomPattern)
        Assert.Equal("B", led.Value)
        led.Value = "-"
        Assert.Equal(&H40S, led.CustomPattern)
        ' An empty value must light no segment.
        led.Value = ""
        Assert.Equal(0S, led.CustomPattern)
    End Sub

    <Fact>
    Public Sub LedArrayShowsValueRightAlignedWithItsPoint()
        Dim row As New My7SegLEDArray.My7SegLEDArray With {.ArrayCount = 6, .DecimalShow = True}
        row.Value = "12.5"
        Dim digits = row.Controls.Cast(Of My7segLED.My7seg).ToList()
        ' Six places with "12.5" leave three blanks on the left. The point is lit on the "2", the
        ' digit before "5", and Value reads back with its point.
        Assert.Equal({"", "", "", "1", "2", "5"}, digits.Select(Function(d) d.Value))
        Assert.Equal({False, False, False, False, True, False}, digits.Select(Function(d) d.DecimalOn))
        Assert.Equal("12.5", row.Value)
        ' After scaling by 1.25 every digit must still fit inside the row. A failing digit's
        ' bounds appear in the assertion message.
        row.Scale(New SizeF(1.25F, 1.25F))
        Assert.All(digits, Sub(d) Assert.True(row.ClientRectangle.Contains(d.Bounds), d.Bounds.ToString()))
    End Sub

    <Fact>
    Public Sub CoolantMeterClampsTakesTypedTextAndResetsNonNumbers()
        Using f As New Form, m As New Messages
            Dim g As New MyCoolantTemMeter.MyCoolantTemMeter
            f.Controls.Add(g)
            f.Show()
            ' The range runs from -40 to 210: -55 and 250 both clamp to its ends.
            g.Value = -55
            Assert.Equal(-40, g.Value)
            Assert.Equal("-40", g.TextBox1.Text)
            g.TextBox1.Text = "250"
            Assert.Equal(210, g.Value)
            ' A lone minus, as typed before the digits, must not raise the error box. Seen later
            ' holds only the message from "hot".
            g.TextBox1.Text = "-"
            g.TextBox1.Text = "-12."
            Assert.Equal("-12.", g.TextBox1.Text)
            Assert.Equal(-12, g.Value)
            g.TextBox1.Text = "hot"
            Assert.Equal({"Input Format Error: Input Data must be decimal number"}, m.Seen)
            Assert.Equal(0, g.Value)
            Assert.Equal("0", g.TextBox1.Text)
            ' InitValue is expected to set both Value and the text box.
            g.InitValue = 92.5
            Assert.Equal(92.5, g.Value)
            Assert.Equal("92.5", g.TextBox1.Text)
        End Using
    End Sub
End Class
