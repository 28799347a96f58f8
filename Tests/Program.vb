Imports System.IO
Imports System.Threading

''' <summary>
''' Runs PCtool as a user starts it: Start.Main on a thread of its own in a folder holding
''' Default.txt, in an application domain of its own so that Module Start's fields start as in a
''' new process. The test body is the user: it waits for the windows and acts on them on their
''' own thread.
''' </summary>
Friend Module Program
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
        End Try
    End Sub

    ''' <summary>Starts Start.Main in a new folder holding the given Default.txt lines (the shipped file if none).</summary>
    Function Launch(Optional settings As String() = Nothing) As Thread
        Dim folder = Path.Combine(Path.GetTempPath(), "pctool-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        If settings Is Nothing Then settings = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Default.txt"))
        File.WriteAllLines(Path.Combine(folder, "Default.txt"), settings)
        Directory.SetCurrentDirectory(folder)
        Dim main As New Thread(AddressOf PCtool.Start.Main)
        main.SetApartmentState(ApartmentState.STA)
        main.Start()
        Return main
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

    ''' <summary>Does what a user does to a window, on the window's thread.</summary>
    Sub Act(w As Form, action As Action)
        w.Invoke(action)
    End Sub

    ''' <summary>Waits for a message box, reads "title: text" off it and closes it.</summary>
    Function Answer() As String
        Dim box = WaitFor(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.IsHandleCreated))
        Dim text As String = Nothing
        Act(box, Sub()
                     text = box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box))
                     box.Close()
                 End Sub)
        Return text
    End Function
End Module
