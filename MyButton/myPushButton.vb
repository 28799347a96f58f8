' A round push-button user control that draws one of two embedded bitmaps, chosen by StartButton,
' stretched over its client area. Load makes the control square, and the mouse handlers treat only
' points inside a centred circle as the button. MouseDown draws a black ring as press feedback,
' and MouseUp draws the bitmap again on top. Paint and MouseUp each reload the bitmap from the
' assembly resources on every call.
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.IO
Imports System.Reflection

Public Class myPushButton


    Public Event ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event ButtonLoad(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' True selects the resource MyButton.button.bmp and False selects MyButton.button_red.bmp.
    ''' Setting it does not repaint the control, so the new image shows at the next Paint or
    ''' MouseUp.
    ''' </summary>
    Dim GreenBut As Boolean = True
    Public Property StartButton() As Boolean
        Get
            Return GreenBut
        End Get
        Set(ByVal Value As Boolean)
            GreenBut = Value
        End Set
    End Property


    Private Sub UserControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The hit circle's radius comes from the width only, so a square control keeps that circle
        ' matching the height too.
        Me.Width = Me.Height
        RaiseEvent ButtonLoad(sender, e)
    End Sub

    Private Sub UserControl1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
        ' For a 100x100 control the centre is (50,50) and the radius is 0.6*50=30. The point
        ' (75,50) gives 625<900 and counts as a hit, while (85,50) gives 1225 and is ignored.
        If ((e.X - Me.ClientRectangle.Width / 2) ^ 2) + ((e.Y - Me.ClientRectangle.Height / 2) ^ 2) < ((0.6 * Me.ClientRectangle.Width / 2) ^ 2) Then
            RaiseEvent ButtonClick(sender, e)
        End If
    End Sub

    Private Sub UserControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If ((e.X - Me.ClientRectangle.Width / 2) ^ 2) + ((e.Y - Me.ClientRectangle.Height / 2) ^ 2) < ((0.6 * Me.ClientRectangle.Width / 2) ^ 2) Then
            Dim g2 As Graphics = Graphics.FromHwnd(Me.Handle)
            Dim b1 As New Pen(System.Drawing.Color.Black)
            b1.Width = 3.0F
            ' For a 100x100 control the ring's rectangle starts at (15,15) and is 70x70, a radius
            ' of 35 that sits just outside the 30-pixel hit circle.
            Dim p1 As Point = New Point(CInt(0.15 * Me.ClientRectangle.Width), CInt(0.15 * Me.ClientRectangle.Height))
            Dim s1 As Size = New Size(CInt(0.7 * Me.ClientRectangle.Width), CInt(0.7 * Me.ClientRectangle.Height))
            Dim r1 As New System.Drawing.Rectangle(p1, s1)
            g2.DrawEllipse(b1, r1)
            b1.Dispose()
            g2.Dispose()
        End If
    End Sub

    Private Sub UserControl1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' A release outside the circle skips this redraw, so the ring stays on screen until the
        ' next Paint.
        If ((e.X - Me.ClientRectangle.Width / 2) ^ 2) + ((e.Y - Me.ClientRectangle.Height / 2) ^ 2) < ((0.6 * Me.ClientRectangle.Width / 2) ^ 2) Then
            Dim g2 As Graphics = Graphics.FromHwnd(Me.Handle)
            Dim myAssembly As Assembly
            Dim myStream As Stream
            Dim myBitmap As Bitmap
            myAssembly = Assembly.GetExecutingAssembly()
            If GreenBut Then
                ' GetManifestResourceStream returns Nothing when no resource has this exact name.
                myStream = myAssembly.GetManifestResourceStream("MyButton.button.bmp")
                myBitmap = New Bitmap(myStream)
            Else
                myStream = myAssembly.GetManifestResourceStream("MyButton.button_red.bmp")
                myBitmap = New Bitmap(myStream)
            End If
            ' The top-left pixel's colour is taken as the background and made transparent
            ' everywhere in the bitmap.
            Dim c1 As Color = myBitmap.GetPixel(0, 0)
            myBitmap.MakeTransparent(c1)
            g2.DrawImage(myBitmap, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            myBitmap.Dispose()
            myStream.Dispose()
            g2.Dispose()
        End If

    End Sub

    Private Sub UserControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        Dim myAssembly As Assembly
        Dim myStream As Stream
        Dim myBitmap As Bitmap
        myAssembly = Assembly.GetExecutingAssembly()
        If GreenBut Then
            myStream = myAssembly.GetManifestResourceStream("MyButton.button.bmp")
            myBitmap = New Bitmap(myStream)
        Else
            myStream = myAssembly.GetManifestResourceStream("MyButton.button_red.bmp")
            myBitmap = New Bitmap(myStream)
        End If
        Dim c1 As Color = myBitmap.GetPixel(0, 0)
        myBitmap.MakeTransparent(c1)
        ' The image is stretched to the full client rectangle, whatever the bitmap's own size.
        g.DrawImage(myBitmap, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        myBitmap.Dispose()
        myStream.Dispose()
    End Sub

End Class
