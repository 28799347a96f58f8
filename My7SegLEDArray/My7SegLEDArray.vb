Imports My7segLED

''' <summary>
''' A row of ArrayCount seven-segment digits showing Value right-aligned, one character a digit; a
''' '.' lights the decimal point of the digit before it. The other members are handed on to every
''' digit.
''' </summary>
Public Class My7SegLEDArray
    Inherits UserControl

    ''' <summary>
    ''' Only the ArrayCount setter fills this list. Index 0 is the leftmost digit, and both the
    ''' layout handler and ShowDigits work from this list.
    ''' </summary>
    Private ReadOnly digits As New List(Of My7seg)
    Private private_value As String = ""
    Private private_background As Color = Color.DarkGray
    Private private_dark As Color = Color.Gray
    Private private_light As Color = Color.Lime
    Private private_decimalShow As Boolean
    Private private_elementWidth As Integer = 10
    Private private_italic As Single
    Private private_padding As Padding

    Public Property ArrayCount As Integer
        Get
            Return digits.Count
        End Get
        Set(value As Integer)
            ' Controls and the list are cleared together so they always hold the same digits. A
            ' count of zero or less leaves no digits at all.
            Me.Controls.Clear()
            digits.Clear()
            For i As Integer = 1 To value
                digits.Add(New My7seg)
            Next
            Me.Controls.AddRange(digits.ToArray())
            ' Called directly so the new digits get their bounds at once. ShowDigits then hands
            ' them the stored colours, sizes and Value, which new digits would otherwise not have.
            My7SegLEDArray_Layout(Me, EventArgs.Empty)
            ShowDigits()
        End Set
    End Property

    Public Property Value As String
        Get
            Return private_value
        End Get
        Set(value As String)
            ' Each setter re-runs ShowDigits, which writes every setting to every digit, not just
            ' the one that changed.
            private_value = value
            ShowDigits()
        End Set
    End Property

    Public Property ColorBackground As Color
        Get
            Return private_background
        End Get
        Set(value As Color)
            private_background = value
            ShowDigits()
        End Set
    End Property

    Public Property ColorDark As Color
        Get
            Return private_dark
        End Get
        Set(value As Color)
            private_dark = value
            ShowDigits()
        End Set
    End Property

    Public Property ColorLight As Color
        Get
            Return private_light
        End Get
        Set(value As Color)
            private_light = value
            ShowDigits()
        End Set
    End Property

    Public Property DecimalShow As Boolean
        Get
            Return private_decimalShow
        End Get
        Set(value As Boolean)
            private_decimalShow = value
            ShowDigits()
        End Set
    End Property

    Public Property ElementWidth As Integer
        Get
            Return private_elementWidth
        End Get
        Set(value As Integer)
            private_elementWidth = value
            ShowDigits()
        End Set
    End Property

    Public Property ItalicFactor As Single
        Get
            Return private_italic
        End Get
        Set(value As Single)
            private_italic = value
            ShowDigits()
        End Set
    End Property

    ''' <summary>The Padding of each digit.</summary>
    Public Property ElementPadding As Padding
        Get
            Return private_padding
        End Get
        Set(value As Padding)
            private_padding = value
            ShowDigits()
        End Set
    End Property

    Private Sub ShowDigits()
        ' Characters with their decimal points, then spread from the right-hand digit.
        Dim chars As New List(Of String)
        Dim points As New List(Of Boolean)
        ' A Nothing Value is read as empty, so every digit goes blank.
        For Each c As Char In If(private_value, "")
            ' A '.' joins the previous character only if that character has no point yet. A
            ' leading '.' or the second of two dots becomes a blank character with its point lit.
            If c = "."c AndAlso chars.Count > 0 AndAlso Not points(points.Count - 1) Then
                points(points.Count - 1) = True
            Else
                chars.Add(If(c = "."c, "", CStr(c)))
                points.Add(c = "."c)
            End If
        Next
        For i As Integer = 0 To digits.Count - 1
            ' k lines the last character up with the rightmost digit. For "12.5" on 4 digits,
            ' chars are 1, 2 and 5, and k runs -1 to 2, giving blank, 1, 2 with its point, then 5.
            ' With more characters than digits the leftmost ones are dropped, so "12345" on 4
            ' digits shows 2345.
            Dim k As Integer = chars.Count - digits.Count + i
            With digits(i)
                .ColorBackground = private_background
                .ColorDark = private_dark
                .ColorLight = private_light
                .DecimalShow = private_decimalShow
                .ElementWidth = private_elementWidth
                .ItalicFactor = private_italic
                .Padding = private_padding
                .Value = If(k >= 0, chars(k), "")
                .DecimalOn = k >= 0 AndAlso points(k)
            End With
        Next
    End Sub

    Private Sub My7SegLEDArray_Layout(sender As Object, e As EventArgs) Handles Me.Layout
        For i As Integer = 0 To digits.Count - 1
            ' Widths use integer division. With 100 pixels and 3 digits, each digit is 33 wide at
            ' 0, 33 and 66, and one pixel column is left on the right. With no digits the loop
            ' never runs, so nothing is divided by zero.
            digits(i).SetBounds(i * Me.ClientSize.Width \ digits.Count, 0, Me.ClientSize.Width \ digits.Count, Me.ClientSize.Height)
        Next
    End Sub
End Class
