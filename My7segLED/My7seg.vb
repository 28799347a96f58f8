Imports System.Drawing.Drawing2D

''' <summary>
''' One seven-segment digit. CustomPattern holds the lit segments as bits, bit 0 = a (top) to
''' bit 6 = g (middle); setting Value lights the pattern of its character.
''' </summary>
Public Class My7seg
    Inherits UserControl

    ' Characters that Value can show, and their segments in the same order.
    Private Const Characters As String = "0123456789abcdef-"
    Private ReadOnly Patterns As Short() = {&H3F, &H6, &H5B, &H4F, &H66, &H6D, &H7D, &H7, &H7F, &H6F, &H77, &H7C, &H39, &H5E, &H79, &H71, &H40}
    ' The digit is drawn on a grid 60 units wide (80 with the decimal point) and 100 high, scaled
    ' to the control's size inside its Padding.
    Private Const gridWidth As Integer = 60
    Private Const gridHeight As Integer = 100

    Private private_value As String = ""
    Private private_pattern As Short
    Private private_background As Color = Color.DarkGray
    Private private_dark As Color = Color.Gray
    Private private_light As Color = Color.Lime
    Private private_decimalOn As Boolean
    Private private_decimalShow As Boolean
    Private private_elementWidth As Integer = 10
    Private private_italic As Single

    Public Sub New()
        MyBase.New()
        Me.DoubleBuffered = True
    End Sub

    ''' <summary>The text as it was set; its character's pattern is lit, an unknown one is blank.</summary>
    Public Property Value As String
        Get
            Return private_value
        End Get
        Set(value As String)
            private_value = value
            Dim i As Integer = If(Len(Trim(value)) = 1, Characters.IndexOf(LCase(Trim(value))), -1)
            CustomPattern = If(i < 0, 0S, Patterns(i))
        End Set
    End Property

    Public Property CustomPattern As Short
        Get
            Return private_pattern
        End Get
        Set(value As Short)
            private_pattern = value
            Me.Invalidate()
        End Set
    End Property

    Public Property ColorBackground As Color
        Get
            Return private_background
        End Get
        Set(value As Color)
            private_background = value
            Me.Invalidate()
        End Set
    End Property

    Public Property ColorDark As Color
        Get
            Return private_dark
        End Get
        Set(value As Color)
            private_dark = value
            Me.Invalidate()
        End Set
    End Property

    Public Property ColorLight As Color
        Get
            Return private_light
        End Get
        Set(value As Color)
            private_light = value
            Me.Invalidate()
        End Set
    End Property

    Public Property DecimalOn As Boolean
        Get
            Return private_decimalOn
        End Get
        Set(value As Boolean)
            private_decimalOn = value
            Me.Invalidate()
        End Set
    End Property

    Public Property DecimalShow As Boolean
        Get
            Return private_decimalShow
        End Get
        Set(value As Boolean)
            private_decimalShow = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>The thickness of a segment in grid units (the digit is 60 units wide).</summary>
    Public Property ElementWidth As Integer
        Get
            Return private_elementWidth
        End Get
        Set(value As Integer)
            private_elementWidth = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>How far the digit leans: the top moves right by this part of the height.</summary>
    Public Property ItalicFactor As Single
        Get
            Return private_italic
        End Get
        Set(value As Single)
            private_italic = value
            Me.Invalidate()
        End Set
    End Property

    Private Sub My7seg_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        e.Graphics.Clear(private_background)
        Dim w As Integer = gridWidth + IIf(private_decimalShow, 20, 0)
        e.Graphics.TranslateTransform(Me.Padding.Left, Me.Padding.Top)
        e.Graphics.ScaleTransform((Me.ClientSize.Width - Me.Padding.Horizontal) / w, (Me.ClientSize.Height - Me.Padding.Vertical) / gridHeight)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.MultiplyTransform(New Matrix(1, 0, -private_italic, 1, private_italic * gridHeight, 0))

        Dim t As Single = private_elementWidth
        Dim half As Single = gridHeight / 2
        Dim vertical As Single = half - 1.5F * t
        ' Segments a to g.
        Dim segments As RectangleF() = {
            New RectangleF(t, 0, gridWidth - 2 * t, t),
            New RectangleF(gridWidth - t, t, t, vertical),
            New RectangleF(gridWidth - t, half + t / 2, t, vertical),
            New RectangleF(t, gridHeight - t, gridWidth - 2 * t, t),
            New RectangleF(0, half + t / 2, t, vertical),
            New RectangleF(0, t, t, vertical),
            New RectangleF(t, half - t / 2, gridWidth - 2 * t, t)}
        For i As Integer = 0 To 6
            Using b As New SolidBrush(IIf((private_pattern >> i And 1) = 1, private_light, private_dark))
                e.Graphics.FillRectangle(b, segments(i))
            End Using
        Next
        If private_decimalShow Then
            Using b As New SolidBrush(IIf(private_decimalOn, private_light, private_dark))
                e.Graphics.FillEllipse(b, gridWidth + 10 - t / 2, gridHeight - t, t, t)
            End Using
        End If
    End Sub
End Class
