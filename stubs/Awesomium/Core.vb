' Stand-in for the Awesomium browser engine (Awesomium.Core), which no registry serves and which is
' a native Windows renderer. It holds only the members that the program uses; WebControl.vb says
' what it does in place of the engine.
Namespace Awesomium.Core

    Public Enum LogLevel
        None
        Normal
        Verbose
    End Enum

    Public Enum NavigationInfo
        Normal
    End Enum

    Public Enum WebViewType
        Window
    End Enum

    Public Class WebConfig
        Public Property LogLevel As LogLevel
    End Class

    ''' <summary>The process-wide engine state. With LogLevel.Verbose the browser logs its navigations and scripts.</summary>
    Public NotInheritable Class WebCore
        Private Shared config As WebConfig

        Public Shared ReadOnly Property IsInitialized As Boolean
            Get
                Return config IsNot Nothing
            End Get
        End Property

        Public Shared Sub Initialize(ByVal config As WebConfig)
            WebCore.config = config
        End Sub

        Friend Shared Sub Log(ByVal text As String)
            If IsInitialized AndAlso config.LogLevel = LogLevel.Verbose Then Console.WriteLine("[web] " & text)
        End Sub
    End Class

    ''' <summary>Settings that a session hands to its views; the stand-in only keeps them.</summary>
    Public Class WebPreferences
        Public Sub New(ByVal useDefaults As Boolean)
        End Sub

        Public Property AcceptLanguage As String
        Public Property CustomCSS As String
        Public Property DefaultEncoding As String
        Public Property FileAccessFromFileURL As Boolean
        Public Property JavascriptViewChangeSource As Boolean
        Public Property JavascriptViewEvents As Boolean
        Public Property JavascriptViewExecute As Boolean
        Public Property SmoothScrolling As Boolean
        Public Property UniversalAccessFromFileURL As Boolean
        Public Property WebGL As Boolean
    End Class

    ''' <summary>A script value: a string, a number, a boolean, or Nothing for undefined.</summary>
    Public Class JSValue
        Private ReadOnly value As Object

        Public Sub New(ByVal value As Object)
            Me.value = value
        End Sub

        Public Shared Widening Operator CType(ByVal value As String) As JSValue
            Return New JSValue(value)
        End Operator

        Public Overrides Function ToString() As String
            If value Is Nothing Then Return "undefined"
            If TypeOf value Is Boolean Then Return value.ToString().ToLowerInvariant()
            Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Delegate Function JSFunctionHandler(ByVal args As JSValue()) As JSValue
    Public Delegate Sub JavascriptAsyncMethodEventHandler(ByVal sender As Object, ByVal e As JavascriptMethodEventArgs)

    ''' <summary>A global script object whose methods call back into the program.</summary>
    Public Class JSObject
        Implements IDisposable

        Friend ReadOnly Methods As New Dictionary(Of String, [Delegate])

        ''' <summary>The handler runs at once and its value is the call's result.</summary>
        Public Sub Bind(ByVal name As String, ByVal handler As JSFunctionHandler)
            Methods(name) = handler
        End Sub

        ''' <summary>The handler runs after the calling script has returned.</summary>
        Public Sub BindAsync(ByVal name As String, ByVal handler As JavascriptAsyncMethodEventHandler)
            Methods(name) = handler
        End Sub

        ''' <summary>Lets go of this reference only; the object stays in the page.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class JavascriptMethodEventArgs
        Inherits EventArgs
        Public Property Arguments As JSValue()
    End Class

    Public Class UrlEventArgs
        Inherits EventArgs
        Public Property Url As Uri
    End Class

    Public Class ContextMenuEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
    End Class

    Public Class WebViewEventArgs
        Inherits EventArgs
    End Class

    Public Class ConsoleMessageEventArgs
        Inherits EventArgs
        Public Property Message As String
    End Class
End Namespace
