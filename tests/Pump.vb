<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs Form1 as the program does, on the test's thread, with its messages pumped.</summary>
Friend Module Pump

    ''' <summary>A new Form1, shown and loaded.</summary>
    Function ShowForm1() As Form1
        Dim f As New Form1()
        f.Show()
        Wait(300)
        Return f
    End Function

    ''' <summary>Lets the message loop run for about the given milliseconds.</summary>
    Sub Wait(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    Function BrowserOf(ByVal f As Form1) As WebControl
        Return CType(f.mainPanel.Controls(0), WebControl)
    End Function

    ''' <summary>Calls a control's protected On... method, as a click of a person's would.</summary>
    Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>What the action writes to standard output.</summary>
    Function Output(ByVal action As Action) As String
        Dim saved As TextWriter = Console.Out
        Dim captured As New StringWriter()
        Console.SetOut(captured)
        Try
            action()
        Finally
            Console.SetOut(saved)
        End Try
        Return captured.ToString()
    End Function
End Module
