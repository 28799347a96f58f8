Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests need to drive the controls as a user would: calling the protected On... methods
''' that mouse and focus events go through, and reading the message boxes that the code opens.
''' </summary>
Friend Module Ui
    ''' <summary>"title: text" of a message box, or Nothing for another window.</summary>
    Function Message(f As Form) As String
        If f.GetType().Name <> "MessageBoxForm" Then Return Nothing
        Return f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
    End Function

    Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Sub Click(target As Control, x As Integer, y As Integer)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub
End Module

''' <summary>
''' Closes every message box that opens while it lives and keeps its title and text, as a user
''' would read and dismiss it.
''' </summary>
Friend Class Messages
    Implements IDisposable
    ReadOnly timer As New Timer With {.Interval = 50}
    Public ReadOnly Seen As New List(Of String)

    Sub New()
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Message(f) IsNot Nothing Then
                                           Seen.Add(Message(f))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
