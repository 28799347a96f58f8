''' <summary>
''' The start window. Start.Main polls it: COMportSelected when the user asks to connect to
''' myPortNo, myExit when the user asks to exit.
''' </summary>
Public Class frmStart
    Public COMportSelected As Boolean = False
    Public myPortNo As String
    Public myExit As Boolean = False

    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        ' The item chosen from the list.
        myPortNo = Trim(cmbCOM.Text)
        COMportSelected = True
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        myExit = True
    End Sub

    Private Sub frmStart_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        myExit = True
    End Sub
End Class
