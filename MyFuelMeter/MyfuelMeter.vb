''' <summary>
''' A gauge user control draws an embedded bitmap face and a red needle whose angle follows a
''' fractional Value from 0 to 1, with a text box showing that value as a percentage. All drawing
''' uses an 80x80 grid that is scaled to the control's current size, and Resize forces a repaint.
''' Setting Value clamps it, rewrites the text box and invalidates the control. Going the other way,
''' the text box's validation events and a timer parse text like "12%" back into Value. As a result,
''' typed input and code-set values share the single backing field.
''' </summary>
Public Class FuelMeterPlaceholder

End Class
Public Class MyfuelMeter
    Inherits UserControl
    ' Private(backing) values
    Private private_value As Single
    Dim gridHeight As Integer = 80
    Dim gridWidth As Integer = 80

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "FuelMeter"
        AddHandler Me.Paint, AddressOf MyfuelMeter_Paint
        AddHandler Me.Resize, AddressOf MyfuelMeter_Resize
        Me.ResumeLayout()
        Me.DoubleBuffered = True
        Me.TabStop = False
        Me.private_value = 0
        TextBox1.Text = Me.private_value * 100 & "%"
    End Sub


    Property Value() As Single
        Get
            Return private_value
        End Get
        Set(value As Single)
            ' Clamps to the range 0 to 1; for example, 1.3 becomes 1, -0.2 becomes 0 and 0.45 is
            ' kept.
            private_value = IIf(value >= 1, 1, IIf(value < 0, 0, value))
            TextBox1.Text = private_value * 100 & "%"
            ' Request re-paint!
            Me.Invalidate()
        End Set
    End Property

    Private Sub MyfuelMeter_Paint(sender As Object, e As PaintEventArgs)
        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        ' The face bitmap is reloaded from the embedded resource on every paint and disposed at
        ' the end.
        Dim st As System.IO.Stream = assem.GetManifestResourceStream("MyFuelMeter.fuel_gauge_face.bmp")
        Dim backing_image = New Bitmap(st)
        Dim rGrid As New RectangleF(0.0F, 0.0F, gridWidth, gridHeight)

        Dim rDisplay As New RectangleF(0.0F, 0.0F, Me.Width, Me.Height)
        Dim gContainer As Drawing2D.GraphicsContainer

        ' The top-left pixel's colour is taken as the background and made transparent.
        Dim bTrans As Color = backing_image.GetPixel(0, 0)
        backing_image.MakeTransparent(bTrans)
        ' All drawing below uses an 80x80 grid that is scaled to the control's full size.
        ' Scaled by ScaleTransform, since Mono's libgdiplus ignores BeginContainer's rectangles.
        gContainer = e.Graphics.BeginContainer()
        ' A 160x120 control gives scale factors of 2 and 1.5.
        e.Graphics.ScaleTransform(rDisplay.Width / rGrid.Width, rDisplay.Height / rGrid.Height)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Default
        e.Graphics.DrawImage(backing_image, rGrid)
        Dim brush_red As Brush = New SolidBrush(Color.Red)
        Dim gpath As New Drawing2D.GraphicsPath
        Dim points As Point()
        ' The needle is a rectangle 2 units wide, reaching from 7 to 27 units above the pivot.
        points = {New Point(-1, -27), New Point(-1, -7), New Point(1, -7), New Point(1, -27), New Point(-1, -27)}
        gpath.StartFigure()
        gpath.AddPolygon(points)
        gpath.CloseFigure()
        Dim myRegion As New Region(gpath)

        ' Moves the origin to the needle pivot at grid point (40, 52).
        e.Graphics.TranslateTransform(40, 52)
        ' Value 0 gives -62 degrees, 0.5 gives 0 and 1 gives +62 degrees.
        e.Graphics.RotateTransform(((private_value - 0.5) * 62.0 / 0.5))
        e.Graphics.FillRegion(brush_red, myRegion)
        e.Graphics.EndContainer(gContainer)
        backing_image.Dispose()
        st.Dispose()
        brush_red.Dispose()
        gpath.Dispose()
        myRegion.Dispose()
        ' Centres the text box horizontally and lifts it 18% of the height above the bottom edge.
        TextBox1.Location = New Point(Me.Width / 2 - TextBox1.Width / 2, Me.Height - TextBox1.Height - (Me.Height * 0.18))
    End Sub


    Private Sub MyfuelMeter_Resize(sender As Object, e As EventArgs)
        Me.Invalidate()


    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox1_Validated(sender As Object, e As EventArgs) Handles TextBox1.Validated
        ' Drops the trailing "%"; "12.5%" becomes 12.5, then 0.125.
        Dim f_value As String = Mid(TextBox1.Text, 1, Len(TextBox1.Text) - 1)
        Value = CSng(f_value) / 100

    End Sub

    Private Sub TextBox1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox1.Validating
        ' Accepts digits, an optional dot, optional digits and exactly one "%", such as "12%" or
        ' "12.5%"; it rejects "-5%" and ".5%". Cancelling keeps focus in the text box.
        Dim pattern_p As New System.Text.RegularExpressions.Regex("^\b\d+[.]?\d*[%]{1,1}$")
        Dim passResult = pattern_p.Match(TextBox1.Text)
        Select Case passResult.Success
            Case True
            Case Else
                e.Cancel = True
        End Select

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim pattern_p As New System.Text.RegularExpressions.Regex("^\b\d+[.]?\d*[%]{1,1}$")
        Dim passResult = pattern_p.Match(TextBox1.Text)
        Select Case passResult.Success
            Case False
                ' The timer is paused while the message box is open, so ticks don't stack dialogs.
                Timer1.Enabled = False
                MsgBox("Data Format Error, Please use percentage such as 12%", MsgBoxStyle.OkOnly, "Input Error")
                Timer1.Enabled = True
            Case Else
                Dim f_value As String = Mid(TextBox1.Text, 1, Len(TextBox1.Text) - 1)
                Value = CSng(f_value) / 100
        End Select

    End Sub
End Class
