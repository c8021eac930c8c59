' Stand-in for the Awesomium browser engine (Awesomium.Windows.Forms), which no registry serves and
' which is a native Windows renderer. It renders no web page: it paints the address, a file page's
' <title> and the last script's result, and runs the few script forms that ExecuteJavascriptWithResult
' names, typed into a one-line box at its bottom or handed in by the program.
Namespace Awesomium.Windows.Forms

    ''' <summary>Holds the session's settings and views; the stand-in only keeps them.</summary>
    Public Class WebSessionProvider
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property DataPath As String
        Public Property Preferences As WebPreferences
        Public ReadOnly Property Views As New List(Of WebControl)
    End Class

    Public Class WebControl
        Inherits Control

        Private mSource As Uri
        Private page As String = ""
        Private lastResult As String = ""
        Private ReadOnly globals As New Dictionary(Of String, JSObject)
        Private WithEvents scriptBox As New TextBox With {.Dock = DockStyle.Bottom}

        Public Event AddressChanged(ByVal sender As Object, ByVal e As UrlEventArgs)
        Public Event DocumentReady(ByVal sender As Object, ByVal e As UrlEventArgs)
        Public Event NativeViewInitialized(ByVal sender As Object, ByVal e As WebViewEventArgs)
        Public Event ShowContextMenu(ByVal sender As Object, ByVal e As ContextMenuEventArgs)
        Public Event ConsoleMessage(ByVal sender As Object, ByVal e As ConsoleMessageEventArgs)

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
            Controls.Add(scriptBox)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property NavigationInfo As NavigationInfo
        Public Property ViewType As WebViewType

        ''' <summary>Setting it navigates: AddressChanged, then DocumentReady unless a handler went on elsewhere.</summary>
        Public Property Source As Uri
            Get
                Return mSource
            End Get
            Set(ByVal value As Uri)
                mSource = value
                WebCore.Log("navigate " & value.AbsoluteUri)
                page = value.AbsoluteUri
                If value.IsFile Then
                    page &= vbCrLf & If(IO.File.Exists(value.LocalPath), _
                        Regex.Match(IO.File.ReadAllText(value.LocalPath), "<title>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value, _
                        "missing file " & value.LocalPath)
                End If
                Invalidate()
                RaiseEvent AddressChanged(Me, New UrlEventArgs With {.Url = value})
                ' Here DocumentReady is raised synchronously inside the setter, right after
                ' AddressChanged; Awesomium raises it later, once the page has finished loading.
                If value Is mSource Then RaiseEvent DocumentReady(Me, New UrlEventArgs With {.Url = value})
            End Set
        End Property

        ''' <summary>
        ''' ignoreCache is ignored in this stub, which has no cache; Awesomium reloads the page and
        ''' bypasses its cache when the flag is True.
        ''' </summary>
        Public Sub Reload(ByVal ignoreCache As Boolean)
            Source = mSource
        End Sub

        Public Function CreateGlobalJavascriptObject(ByVal name As String) As JSObject
            globals(name) = New JSObject()
            Return globals(name)
        End Function

        ''' <summary>
        ''' Runs the script synchronously and drops its result; Awesomium's ExecuteJavascript queues
        ''' the script and returns without waiting for it.
        ''' </summary>
        Public Sub ExecuteJavascript(ByVal script As String)
            ExecuteJavascriptWithResult(script)
        End Sub

        ''' <summary>
        ''' Runs `obj.method(args)` on a global object, `console.log(args)` or `location.href = 'address'`,
        ''' with string, number and boolean literals as arguments, and says that it runs no other script.
        ''' </summary>
        Public Function ExecuteJavascriptWithResult(ByVal script As String) As JSValue
            WebCore.Log("script " & script)
            Dim text As String = script.Trim().TrimEnd(";"c).Trim()
            Dim result As New JSValue(Nothing)
            Dim args As JSValue() = Nothing
            Dim obj As JSObject = Nothing
            Dim method As [Delegate] = Nothing
            Dim invocation As Match = Regex.Match(text, "^(\w+)\.(\w+)\((.*)\)$")
            Dim assign As Match = Regex.Match(text, "^location\.href\s*=(.*)$")
            If assign.Success AndAlso ParseArgs(assign.Groups(1).Value, args) AndAlso args.Length = 1 Then
                Source = New Uri(args(0).ToString())
            ElseIf Not invocation.Success OrElse Not ParseArgs(invocation.Groups(3).Value, args) Then
                Console.WriteLine("[web] does not run: " & script)
            ElseIf invocation.Groups(1).Value = "console" AndAlso invocation.Groups(2).Value = "log" Then
                RaiseEvent ConsoleMessage(Me, New ConsoleMessageEventArgs With {.Message = String.Join(" ", CType(args, Object()))})
            ElseIf Not globals.TryGetValue(invocation.Groups(1).Value, obj) OrElse Not obj.Methods.TryGetValue(invocation.Groups(2).Value, method) Then
                Console.WriteLine("[web] does not run: " & script)
            ElseIf TypeOf method Is JSFunctionHandler Then
                result = DirectCast(method, JSFunctionHandler)(args)
            Else
                BeginInvoke(method, Me, New JavascriptMethodEventArgs With {.Arguments = args})
            End If
            lastResult = result.ToString()
            Invalidate()
            Return result
        End Function

        ''' <summary>Reads a comma-separated list of literals; False for anything else.</summary>
        Private Shared Function ParseArgs(ByVal text As String, ByRef args As JSValue()) As Boolean
            Dim found As New List(Of JSValue)
            Dim rest As String = Regex.Replace(text, "'([^']*)'|""([^""]*)""|\b(true|false)\b|(-?\d+(?:\.\d+)?)", _
                Function(literal As Match)
                    If literal.Groups(3).Success Then
                        found.Add(New JSValue(literal.Value = "true"))
                    ElseIf literal.Groups(4).Success Then
                        found.Add(New JSValue(Double.Parse(literal.Value, Globalization.CultureInfo.InvariantCulture)))
                    Else
                        found.Add(New JSValue(literal.Groups(1).Value & literal.Groups(2).Value))
                    End If
                    Return "@"
                End Function)
            args = found.ToArray()
            Return Regex.IsMatch(rest, "^\s*(@\s*(,\s*@\s*)*)?$")
        End Function

        Private Sub scriptBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles scriptBox.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ExecuteJavascriptWithResult(scriptBox.Text)
            End If
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            RaiseEvent NativeViewInitialized(Me, New WebViewEventArgs())
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Right Then RaiseEvent ShowContextMenu(Me, New ContextMenuEventArgs())
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, page & vbCrLf & lastResult, Font, ClientRectangle, ForeColor, TextFormatFlags.WordBreak)
        End Sub
    End Class
End Namespace
