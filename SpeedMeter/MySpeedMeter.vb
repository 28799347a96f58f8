' Draws a speedometer control: an embedded dial bitmap is stretched over the whole control, and a
' red needle is rotated around the dial's centre by a speed value. The speed moves both ways
' between TextBox1 and Value. Typing raises TextChanged, which parses the text and sets Value.
' Setting Value clamps it, may rewrite the text, and invalidates the control so Paint redraws.
' Resizing also invalidates, and each paint moves the text box back near the bottom centre.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class MySpeedMeter

    ''' <summary>
    ''' Drawing is laid out in this 8000 by 8000 grid space, with the needle pivoting at its centre,
    ''' 4000,4000.
    ''' </summary>
    Private gridHeight As Integer = 8000
    Private gridWidth As Integer = 8000
    Private private_value As Single
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "SpeedtMeter"
        Me.ResumeLayout()
        Me.DoubleBuffered = True
        Me.TabStop = False

        Me.private_value = 0
        Me.TextBox1.Text = Me.private_value

    End Sub
    Public Property Value As Single
        Get
            Return private_value
        End Get
        Set(value As Single)
            ' Clamps to 0–250. TextBox1 is rewritten, re-raising TextChanged with the clamped
            ' value, only when its text does not already read as that value, so a speed being
            ' typed, such as "12.", keeps its point and caret.
            Me.private_value = IIf(value >= 250, 250, IIf(value < 0, 0, value))
            Dim shown As Single
            If Not (Single.TryParse(Me.TextBox1.Text, shown) AndAlso shown = Me.private_value) Then Me.TextBox1.Text = Me.private_value
            Me.Invalidate()
        End Set
    End Property

    Private Sub MySpeedMeter_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim rc As New RectangleF(0, 0, gridWidth, gridHeight)
        Dim rc2 As New RectangleF(0, 0, Me.Width, Me.Height)
        ' Maps the 8000 by 8000 grid onto the control's pixels; drawing below uses grid units.
        ' Scaled by ScaleTransform, since Mono's libgdiplus ignores BeginContainer's rectangles.
        Dim gstate As System.Drawing.Drawing2D.GraphicsContainer = e.Graphics.BeginContainer()
        e.Graphics.ScaleTransform(rc2.Width / rc.Width, rc2.Height / rc.Height)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Default

        Dim myStream As System.IO.Stream = assembly.GetManifestResourceStream("SpeedMeter.Speed_face.bmp")
        Dim img As New Bitmap(myStream)

        ' The top-left pixel's colour is treated as the background and made transparent, so the
        ' face's corners do not cover the control.
        Dim clr As Color = img.GetPixel(0, 0)
        img.MakeTransparent(clr)


        e.Graphics.DrawImage(img, rc)

        Dim red_brush As Brush = New SolidBrush(Color.Red)
        Dim pointer_path As New GraphicsPath
        pointer_path.StartFigure()
        ' The needle is 200 units wide and spans from 850 to 2300 units above the pivot, because
        ' negative Y points up before rotation.
        pointer_path.AddRectangle(New Rectangle(-100, -2300, 200, 1450))
        pointer_path.CloseFigure()

        Dim pointer_region = New Region(pointer_path)

        Dim p As New Pen(System.Drawing.Color.Red)

        e.Graphics.TranslateTransform(4000, 4000)
        e.Graphics.DrawLine(p, New Point(0, 0), New Point(0, 20))
        ' Maps 0–250 onto -120 to +120 degrees from straight up: 0 gives -120, 125 gives 0, and
        ' 250 gives +120.
        e.Graphics.RotateTransform((Me.private_value - 125) * 120 / 125)
        e.Graphics.FillRegion(red_brush, pointer_region)
        e.Graphics.EndContainer(gstate)
        img.Dispose()
        myStream.Dispose()
        red_brush.Dispose()
        pointer_path.Dispose()
        pointer_region.Dispose()
        p.Dispose()

        ' Centres TextBox1 horizontally and lifts it 18% of the height above the bottom; on a 400
        ' by 400 control with a 20-high box, its top lands at 400-20-72=308.
        Me.TextBox1.Location = New Point(Me.Width / 2 - Me.TextBox1.Width / 2, Me.Height - Me.TextBox1.Height - Me.Height * 0.18)
    End Sub
    Private Sub MySpeedMeter_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' If CSng fails, a message is shown and the text is reset to "0", which raises TextChanged
    ''' again and sets Value to 0.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Try
            Value = CSng(TextBox1.Text)
        Catch ex As Exception
            MsgBox("Input Data must be decimal number", MsgBoxStyle.OkOnly, "Input Format Error")
            Me.TextBox1.Text = "0"
            Me.TextBox1.SelectAll()
            Me.TextBox1.Focus()
        End Try
    End Sub

End Class
