Imports System.IO
Imports PCtool

Public Class StartTests
    <Fact>
    Public Sub StartShowsTheStoredPortAndExitSavesDefaultTxt()
        Isolated(AddressOf StartAndExit)
    End Sub

    Private Shared Sub StartAndExit()
        Dim lines = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Default.txt"))
        lines(0) = "3 //COM POrt: 1 is first one"
        Dim main = Launch(lines)
        Dim win = Window(Of frmStart)()
        WaitFor(Function() win.lblHint.Text <> "")
        Assert.Equal("COM3", win.cmbCOM.Text)
        Assert.Equal("Please select COM PORT", win.lblHint.Text)
        Act(win, Sub() win.btnExit.PerformClick())
        Assert.True(main.Join(10000))
        Dim saved = File.ReadAllLines("Default.txt")
        Assert.Equal("3//COM POrt: 1 is first one", saved(0))
        Assert.Equal(lines.Skip(1), saved.Skip(1))
    End Sub
End Class
