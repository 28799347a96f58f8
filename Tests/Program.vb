Imports System.IO
Imports System.Threading

''' <summary>
''' Runs PCtool as a user starts it: Start.Main on a thread of its own in a folder holding
''' Default.txt, in an application domain of its own so that Module Start's fields start as in a
''' new process. The test body is the user: it waits for the windows and acts on them on their
''' own thread.
''' </summary>
Friend Module Program
    ' Start.Main's thread in this application domain.
    Private running As Thread

    ''' <summary>Runs body in a new application domain; a failure there fails the test.</summary>
    Sub Isolated(body As CrossAppDomainDelegate)
        Dim domain As AppDomain = AppDomain.CreateDomain("PCtool", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            domain.SetData("body", body)
            domain.DoCallBack(AddressOf RunBody)
            Dim failure = CStr(domain.GetData("failure"))
            If failure IsNot Nothing Then Throw New Exception(failure)
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    Private Sub RunBody()
        Try
            CType(AppDomain.CurrentDomain.GetData("body"), CrossAppDomainDelegate)()
        Catch ex As Exception
            AppDomain.CurrentDomain.SetData("failure", ex.ToString())
            ' A failed body leaves the program running: its windows are closed as a user would, so
            ' that it saves into this test's folder and ends before the next test starts.
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                Try
                    Act(f, Sub() f.Close())
                Catch
                End Try
            Next
            running?.Join(10000)
        End Try
    End Sub

    ''' <summary>The lines of the Default.txt that ships with PCtool.</summary>
    Function Shipped() As String()
        Return File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Default.txt"))
    End Function

    ''' <summary>Starts Start.Main in a new folder holding the given Default.txt lines (the shipped file if none).</summary>
    Function Launch(Optional settings As String() = Nothing) As Thread
        Dim folder = Path.Combine(Path.GetTempPath(), "pctool-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        If settings Is Nothing Then settings = Shipped()
        File.WriteAllLines(Path.Combine(folder, "Default.txt"), settings)
        Directory.SetCurrentDirectory(folder)
        running = New Thread(AddressOf PCtool.Start.Main)
        running.SetApartmentState(ApartmentState.STA)
        running.Start()
        Return running
    End Function

    ''' <summary>Waits up to 10 s for what a check returns to be something, and returns it.</summary>
    Function WaitFor(Of T)(check As Func(Of T)) As T
        Dim until As Date = Now.AddSeconds(10)
        Do
            Dim found As T = check()
            If found IsNot Nothing AndAlso Not found.Equals(False) Then Return found
            If Now > until Then Throw New TimeoutException("waited in vain")
            Thread.Sleep(20)
        Loop
    End Function

    ''' <summary>The open window of type T, once it has come.</summary>
    Function Window(Of T As Form)() As T
        Return WaitFor(Function() Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.IsHandleCreated))
    End Function

    ''' <summary>Picks the port of that index in the start window and presses Connect.</summary>
    Function Connect(index As Integer) As PCtool.frmStart
        Dim win = Window(Of PCtool.frmStart)()
        WaitFor(Function() win.lblHint.Text <> "")
        Act(win, Sub()
                     win.cmbCOM.SelectedIndex = index
                     win.btnConnect.PerformClick()
                 End Sub)
        Return win
    End Function

    ''' <summary>Does what a user does to a window, on the window's thread.</summary>
    Sub Act(w As Form, action As Action)
        w.Invoke(action)
    End Sub

    ''' <summary>Waits for a message box, reads "title: text" off it and closes it.</summary>
    Function Answer() As String
        Dim box = WaitFor(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Message(f) IsNot Nothing AndAlso f.IsHandleCreated))
        Dim text As String = Nothing
        Act(box, Sub()
                     text = Message(box)
                     box.Close()
                 End Sub)
        Return text
    End Function
End Module

''' <summary>
''' The virtual null-modem cable (socat) between COM1 in the current folder and SIM1, with the
''' stand-in simulator on SIM1 started with the given arguments. Dispose stops both.
''' </summary>
Friend Class Line
    Implements IDisposable
    ReadOnly socat As Process
    ReadOnly simulator As Process
    ReadOnly printed As New List(Of String)

    Sub New(ParamArray simulatorArgs As String())
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=SIM1") With {.UseShellExecute = False})
        WaitFor(Function() File.Exists("COM1") AndAlso File.Exists("SIM1"))
        simulator = Process.Start(New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Simulator.exe") & " SIM1 " & String.Join(" ", simulatorArgs)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler simulator.OutputDataReceived, Sub(sender, e)
                                                      SyncLock printed
                                                          printed.Add(e.Data)
                                                      End SyncLock
                                                  End Sub
        simulator.BeginOutputReadLine()
        WaitFor(Function() Output().Any(Function(l) l.StartsWith("Simulator on")))
    End Sub

    ''' <summary>What the simulator has printed so far.</summary>
    Function Output() As String()
        SyncLock printed
            Return printed.ToArray()
        End SyncLock
    End Function

    ''' <summary>The bytes of the frames that the simulator has printed.</summary>
    Function Frames() As Byte()()
        Return Output().Where(Function(l) l IsNot Nothing AndAlso l.StartsWith("Frame ")).Select(Function(l) l.Substring(6).Split(" "c).Select(Function(h) Convert.ToByte(h, 16)).ToArray()).ToArray()
    End Function

    ''' <summary>Stops the simulator and writes bytes onto the line in its place.</summary>
    Sub WriteInstead(data As Byte())
        If Not simulator.HasExited Then
            simulator.Kill()
            simulator.WaitForExit()
        End If
        Using device As New FileStream("SIM1", FileMode.Open, FileAccess.Write)
            device.Write(data, 0, data.Length)
        End Using
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        For Each p In {simulator, socat}
            If Not p.HasExited Then p.Kill()
        Next
    End Sub
End Class
