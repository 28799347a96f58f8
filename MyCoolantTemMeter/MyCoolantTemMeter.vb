Imports System.Drawing.Drawing2D

''' <summary>
''' The coolant temperature gauge: a red needle over the face and a box under it in which the
''' temperature is typed in degrees Celsius, from -40 to 210.
''' </summary>
Public Class MyCoolantTemMeter

    Private gridHeight As Integer = 8000
    Private gridWidth As Integer = 8000
    Private private_value As Single
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.DoubleBuffered = True
        Me.TabStop = False
        Me.TextBox1.Text = Me.private_value
    End Sub

    Public Property Value As Single
        Get
            Return private_value
        End Get
        Set(value As Single)
            ' -40 to 210 is what the frame carries in one byte as Value + 40. The box is rewritten
            ' only when its text does not already read as that value, so "85." keeps its point.
            Me.private_value = IIf(value >= 210, 210, IIf(value < -40, -40, value))
            Dim shown As Single
            If Not (Single.TryParse(Me.TextBox1.Text, shown) AndAlso shown = Me.private_value) Then Me.TextBox1.Text = Me.private_value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>Puts a stored temperature in: the needle, the box and Value follow it.</summary>
    Public WriteOnly Property InitValue As Single
        Set(value As Single)
            Me.Value = value
        End Set
    End Property

    Private Sub MyCoolantTemMeter_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim rc As New RectangleF(0, 0, gridWidth, gridHeight)
        ' Drawing below uses the 8000 by 8000 grid, scaled to the control's pixels.
        Dim gstate As GraphicsContainer = e.Graphics.BeginContainer()
        e.Graphics.ScaleTransform(Me.Width / gridWidth, Me.Height / gridHeight)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim img As New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("MyCoolantTemMeter.Coolant_face.bmp"))
        ' The top-left pixel's colour is treated as background.
        img.MakeTransparent(img.GetPixel(0, 0))
        e.Graphics.DrawImage(img, rc)
        img.Dispose()

        ' The needle pivots at the grid centre: -40 gives -120 degrees, 85 straight up, 210 +120.
        e.Graphics.TranslateTransform(4000, 4000)
        e.Graphics.RotateTransform((Me.private_value - 85) * 120 / 125)
        e.Graphics.FillRectangle(Brushes.Red, New Rectangle(-100, -2300, 200, 1450))
        e.Graphics.EndContainer(gstate)

        ' Centred horizontally, bottom edge 18% of the height above the control's bottom.
        Me.TextBox1.Location = New Point(Me.Width / 2 - Me.TextBox1.Width / 2, Me.Height - Me.TextBox1.Height - Me.Height * 0.18)
    End Sub
    Private Sub MyCoolantTemMeter_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' A lone "-" is a temperature below zero still being typed.
        If TextBox1.Text = "-" Then Exit Sub
        Try
            Value = CSng(TextBox1.Text)
        Catch ex As Exception
            ' Resetting to "0" re-enters this handler and sets Value 0.
            MsgBox("Input Data must be decimal number", MsgBoxStyle.OkOnly, "Input Format Error")
            Me.TextBox1.Text = "0"
            Me.TextBox1.SelectAll()
            Me.TextBox1.Focus()
        End Try
    End Sub

End Class
