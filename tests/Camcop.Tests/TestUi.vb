' Drives Windows Forms from a test as a user would: pumps the test thread's message loop and reaches
' the designers' Friend WithEvents controls by name.
Imports System.Reflection
Imports System.Threading

Friend Module TestUi

    ''' <summary>Runs the message loop until done() or the deadline; returns done().</summary>
    Function Pump(done As Func(Of Boolean), Optional ms As Integer = 5000) As Boolean
        Dim sw = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If done() Then Return True
            Thread.Sleep(20)
        Loop While sw.ElapsedMilliseconds < ms
        Return done()
    End Function

    ''' <summary>A field or property of owner (a designer's control) by name; "CHP.CSP.CLP" goes down.</summary>
    Function Part(Of T)(owner As Object, path As String) As T
        Const flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        For Each name In path.Split("."c)
            Dim type = owner.GetType(), value As Object = Nothing, found = False
            Do Until found
                If type Is Nothing Then Throw New MissingMemberException(owner.GetType().Name, name)
                Dim p = type.GetProperty(name, flags), f = type.GetField(name, flags)
                found = True
                If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then
                    value = p.GetValue(owner)
                ElseIf f IsNot Nothing Then
                    value = f.GetValue(owner)
                Else
                    found = False
                    type = type.BaseType
                End If
            Loop
            owner = value
        Next
        Return CType(owner, T)
    End Function

    ''' <summary>Clicks a tool strip item, a button or a Krypton button spec of owner.</summary>
    Sub Click(owner As Object, path As String)
        Dim o = Part(Of Object)(owner, path)
        If TypeOf o Is ToolStripItem Then
            CType(o, ToolStripItem).PerformClick()
        ElseIf TypeOf o Is ComponentFactory.Krypton.Toolkit.ButtonSpecAny Then
            Part(Of Button)(o, "Button").PerformClick()
        Else
            CType(o, Button).PerformClick()
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>Types into a text box: the text changes, then a key is released.</summary>
    Sub Type(box As TextBox, text As String)
        box.Text = text
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.A)})
    End Sub

    Sub Type(owner As Object, path As String, text As String)
        Type(Part(Of TextBox)(owner, path), text)
    End Sub

End Module

''' <summary>Records named events, each with a value, from any thread and waits for them.</summary>
Friend Class TestEventLog
    Private ReadOnly _Events As New List(Of KeyValuePair(Of String, Object))

    Public Sub Add(name As String, Optional value As Object = "")
        SyncLock _Events
            _Events.Add(New KeyValuePair(Of String, Object)(name, value))
            Threading.Monitor.PulseAll(_Events)
        End SyncLock
    End Sub

    ''' <summary>The values of the events called name once there are count of them, waiting up to ms.</summary>
    Public Function WaitAll(name As String, Optional count As Integer = 1, Optional ms As Integer = 5000) As Object()
        Dim deadline = Date.Now.AddMilliseconds(ms)
        SyncLock _Events
            Do
                Dim found = _Events.Where(Function(p) p.Key = name).Select(Function(p) p.Value).ToArray()
                If found.Length >= count Then Return found
                Dim left = deadline - Date.Now
                If left <= TimeSpan.Zero Then Throw New TimeoutException(name & " not raised " & count & " times; got: " & String.Join(" | ", _Events.Select(Function(p) p.Key & ": " & p.Value?.ToString())))
                Threading.Monitor.Wait(_Events, left)
            Loop
        End SyncLock
    End Function

    Public Overridable Function Names() As String()
        SyncLock _Events
            Return _Events.Select(Function(p) p.Key).ToArray()
        End SyncLock
    End Function

    Public Function Has(name As String) As Boolean
        Return Names().Contains(name)
    End Function
End Class
