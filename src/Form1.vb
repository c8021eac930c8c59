' Hosts an Awesomium browser control that shows a local HTML page from the Assets folder, wrapped
' in a window whose title bar, edge panels and maximize toggle are drawn by the form itself. Mouse
' presses on the title label and edge panels are passed to Windows as non-client clicks, so
' Windows runs its own move or resize loop. The maximize button stores its state in its own Text
' ("1" or "2") and saves the restore bounds in x, y, h and w. Load initializes WebCore, navigates
' to the home page and toggles maximize once. When the page's native view is ready, a global
' "winObj" object exposes the Call* handlers to page script.
Imports Awesomium.Core
Imports Awesomium.Windows.Forms
Imports System.Net.NetworkInformation


Public Class Form1

    ''' <summary>
    ''' Absolute file URI of Assets/index.html under the startup folder, set in Load and reused by
    ''' the Home button and the address redirect.
    ''' </summary>
    Dim home As String


    ''' <summary>
    ''' Restore bounds saved when btnMax maximizes and read back when it restores. They start at
    ''' zero.
    ''' </summary>
    Public x, y, h, w As Integer

    ''' <summary>
    ''' Used with ReleaseCapture so that a click on a form control is re-sent to the window as a
    ''' press in its non-client area.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Declare Function ReleaseCapture Lib "user32.dll" () As Boolean

    ''' <summary>
    ''' Releases the mouse capture the panel took on the press, then sends the non-client
    ''' button-down message (&amp;HA1) with hit-test code 11, the right border. Each sizing handler
    ''' below differs only in that code.
    ''' </summary>
    Private Sub sizeRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sizeRight1.MouseDown, sizeRight2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 11, 0)
        End If
    End Sub

    Private Sub sizeDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sizeDown.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 15, 0)
        End If
    End Sub

    Private Sub sizeDownRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sizeDownRight.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 17, 0)
        End If
    End Sub

    Private Sub sizeUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sizeUp1.MouseDown, sizeUp2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 12, 0)
        End If
    End Sub

    Private Sub sizeUpRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sizeUpRight.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 14, 0)
        End If
    End Sub

    Private Sub sizeUpLeft_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sizeUpLeft.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 13, 0)
        End If
    End Sub

    Private Sub sizeDownLeft_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sizeDownLeft.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 16, 0)
        End If
    End Sub

    Private Sub sizeLeft_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sizeLeft1.MouseDown, sizeLeft2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 10, 0)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Toggles between maximized and restored, keyed on btnMax.Text. Any other text does nothing.
    ''' The -= 3 and += 3 on topPanel.Height must stay paired, or the title bar drifts by 3 pixels
    ''' on each round trip.
    ''' </summary>
    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        Select Case btnMax.Text
            Case "1"
                With Me
                    x = .Location.X
                    y = .Location.Y
                    h = .Height
                    w = .Width
                    ' Fills the working area rather than the full screen, so the taskbar stays
                    ' visible.
                    .Location = New Point(My.Computer.Screen.WorkingArea.X, My.Computer.Screen.WorkingArea.Y)
                    .Size = New Size(My.Computer.Screen.WorkingArea.Size.Width, My.Computer.Screen.WorkingArea.Size.Height)
                    btnMax.Text = "2"
                    ' Removing these handlers stops the title from dragging and the top edge from
                    ' resizing while maximized. Only the sizeUp panels are detached here.
                    RemoveHandler lblTitle.MouseDown, AddressOf lblTitle_MouseDown
                    RemoveHandler sizeUp1.MouseDown, AddressOf sizeUp_MouseDown
                    RemoveHandler sizeUp2.MouseDown, AddressOf sizeUp_MouseDown
                    sizeUp1.Cursor = System.Windows.Forms.Cursors.Arrow
                    sizeUp2.Cursor = System.Windows.Forms.Cursors.Arrow
                    mainLayout.Visible = False
                    ' Moves both panels out of the hidden mainLayout and docks them straight onto
                    ' the form.
                    topPanel.Parent = Me
                    topPanel.Dock = DockStyle.Top
                    topPanel.Height -= 3
                    mainPanel.Parent = Me
                    mainPanel.Dock = DockStyle.Fill
                    mainPanel.BringToFront()
                End With
            Case "2"
                With Me
                    ' Restores the bounds saved by the last maximize and reattaches the handlers
                    ' removed there.
                    .Location = New Point(x, y)
                    .Size = New Size(w, h)
                    btnMax.Text = "1"
                    AddHandler lblTitle.MouseDown, AddressOf lblTitle_MouseDown
                    AddHandler sizeUp1.MouseDown, AddressOf sizeUp_MouseDown
                    AddHandler sizeUp2.MouseDown, AddressOf sizeUp_MouseDown
                    sizeUp1.Cursor = System.Windows.Forms.Cursors.SizeNS
                    sizeUp2.Cursor = System.Windows.Forms.Cursors.SizeNS
                    mainLayout.Visible = True
                    topPanel.Parent = mainLayout
                    topPanel.Dock = DockStyle.Fill
                    topPanel.Height += 3
                    mainPanel.Parent = mainLayout
                    mainPanel.Dock = DockStyle.Fill
                End With
        End Select


    End Sub

    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
        browser.Source = New Uri(home)
    End Sub

    ''' <summary>
    ''' DataPath must be set after InitializeComponent creates WebSessionProvider1. It points the
    ''' session cache at a Cache folder beside the executable.
    ''' </summary>
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        WebSessionProvider1.DataPath = System.IO.Path.Combine(Application.StartupPath, "Cache")

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' WebCore is initialized at most once per process, with verbose logging.
        If Not WebCore.IsInitialized Then
            WebCore.Initialize(New WebConfig() With { _
                .LogLevel = Awesomium.Core.LogLevel.Verbose _
            })
        End If
        home = New Uri(System.IO.Path.Combine(Application.StartupPath, "Assets/index.html")).AbsoluteUri
        browser.Source = New Uri(home)
        lblTitle.Text = Application.ProductName + "  " + Application.ProductVersion.Substring(0, 5)
        ' Runs the maximize toggle once, so the starting window state depends on the Text that
        ' btnMax has at load.
        btnMax.PerformClick()
    End Sub

    ''' <summary>
    ''' A click on the title toggles maximize. While maximized, its MouseDown handler is detached,
    ''' so a click only toggles.
    ''' </summary>
    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click
        btnMax.PerformClick()
    End Sub

    Private Sub lblTitle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            ' Hit-test code 2 makes Windows treat the press as on the caption, which starts a
            ' window drag.
            SendMessage(Me.Handle, &HA1, 2, 0)
        End If
    End Sub


    ''' <summary>
    ''' Bound asynchronously to winObj.callVersion. It appends an edition suffix to the title and
    ''' ignores its arguments.
    ''' </summary>
    Private Sub CallVersion(ByVal sender As Object, ByVal args As JavascriptMethodEventArgs)
        Try
            lblTitle.Text = Application.ProductName + "  " + Application.ProductVersion.Substring(0, 5) + " 专业版"
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The only handler bound synchronously, so page script receives this string as the call's
    ''' result. It returns "" when lookup fails.
    ''' </summary>
    Private Function CallCode(ByVal args As JSValue()) As String
        Try
            Return getMacAddress()
        Catch
        End Try
        Return ""
    End Function

    Private Sub CallReload(ByVal sender As Object, ByVal args As JavascriptMethodEventArgs)
        Try
            browser.Reload(True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the first argument in the system's default handler, but only an absolute http or https
    ''' URI. A missing argument throws, and the exception is swallowed.
    ''' </summary>
    Private Sub CallNavigate(ByVal sender As Object, ByVal args As JavascriptMethodEventArgs)
        Try
            Dim target As Uri = Nothing
            If Uri.TryCreate(args.Arguments(0).ToString(), UriKind.Absolute, target) AndAlso _
                (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
                System.Diagnostics.Process.Start(target.AbsoluteUri)
            End If
        Catch
        End Try
    End Sub

    Private Sub CallRender(ByVal sender As Object, ByVal args As JavascriptMethodEventArgs)
        Try
            ' Calls back into the page's own app.renderInto with the element id 'main'. The page
            ' must define app.
            browser.ExecuteJavascript("app.renderInto('main');")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shows frmLicense modally with TextBox2 prefilled, e.g. MAC 001A2B3C4D5E gives
    ''' "MC001A2B3C4D5E". The log prints only whether a stored key exists, masked as "****".
    ''' </summary>
    Private Sub CallLicense(ByVal sender As Object, ByVal args As JavascriptMethodEventArgs)
        Try
            Dim f = New frmLicense()
            f.TextBox2.Text = "MC" & getMacAddress()
            f.ShowDialog()
            f.Dispose()
            Console.WriteLine("server regcode.." & If(String.IsNullOrEmpty(My.Settings.LicenseKey), "", "****"))
        Catch
        End Try
    End Sub

    Private Sub browser_DocumentReady(ByVal sender As Object, ByVal e As UrlEventArgs) Handles browser.DocumentReady
    End Sub

    Private Sub browser_ShowContextMenu(ByVal sender As Object, ByVal e As ContextMenuEventArgs) Handles browser.ShowContextMenu
        ' Marking the event handled suppresses the browser's default context menu.
        e.Handled = True

    End Sub

    Private Sub browser_NativeViewInitialized(ByVal sender As Object, ByVal e As WebViewEventArgs) Handles browser.NativeViewInitialized
        Try
            ' Registers winObj for page script. Exceptions here are only logged, so the page would
            ' then run without these bindings.
            Using window As JSObject = browser.CreateGlobalJavascriptObject("winObj")
                window.BindAsync("callRender", AddressOf CallRender)
                window.Bind("callCode", AddressOf CallCode)
                window.BindAsync("callReload", AddressOf CallReload)
                window.BindAsync("callNavigate", AddressOf CallNavigate)
                window.BindAsync("callVersion", AddressOf CallVersion)
                window.BindAsync("callLicense", AddressOf CallLicense)
            End Using

        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub browser_AddressChanged(ByVal sender As Object, ByVal e As UrlEventArgs) Handles browser.AddressChanged
        ' IndexOf matches the page address anywhere in the URL. Without any '#',
        ' ElementAtOrDefault(1) yields Nothing and the result is home followed by a bare "#".
        If e.Url.AbsoluteUri.IndexOf("http://www.evlevia.com/bdsocial/cordova.html") >= 0 Then
            ' Reloads the local home page, keeping the text between the first and second '#', if any.
            browser.Source = New Uri(home + "#" + e.Url.AbsoluteUri.Split(New Char() {"#"}).ElementAtOrDefault(1))
        End If

    End Sub

    Private Sub browser_ConsoleMessage(ByVal sender As Object, ByVal e As ConsoleMessageEventArgs) Handles browser.ConsoleMessage
        Console.WriteLine(e.Message)
    End Sub

    ''' <summary>
    ''' Returns the first interface address, as hex digits without separators, from an interface
    ''' that is not tunnel, loopback or PPP, is non-empty and is not the one excluded value. The
    ''' result depends on the order GetAllNetworkInterfaces returns. It returns "" when none
    ''' qualifies or on any exception.
    ''' </summary>
    Private Function getMacAddress() As String
        Try
            Dim nics() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()
            Dim netInterface As NetworkInterface
            Dim macAddress As String = String.Empty
            For Each netInterface In nics
                Select Case netInterface.NetworkInterfaceType
                    Case NetworkInterfaceType.Tunnel, NetworkInterfaceType.Loopback, NetworkInterfaceType.Ppp
                    Case Else
                        If netInterface.GetPhysicalAddress.ToString <> String.Empty And netInterface.GetPhysicalAddress.ToString <> "00000000000000E0" Then
                            macAddress = netInterface.GetPhysicalAddress.ToString
                            Exit For
                        End If
                End Select
            Next
            Return macAddress
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' When either setting is empty, generates a key with SKGL and stores it together with the
    ''' phrase used to generate it. Failures are swallowed, leaving the settings as they were.
    ''' </summary>
    Private Sub setTrialLicense()
        Try
            If My.Settings.LicenseKey.Length = 0 Or My.Settings.UserName.Length = 0 Then
                Dim gen As SKGL.Generate = New SKGL.Generate()
                gen.secretPhase = "YOUR_SECRET_PHRASE"
                Dim key As String = gen.doKey(15)
                My.Settings.LicenseKey = key
                My.Settings.UserName = "YOUR_SECRET_PHRASE"
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs setTrialLicense first, so empty settings are filled before validation. The stored
    ''' UserName serves as the validation phrase. The result is True only for a valid, unexpired
    ''' key, and False on any exception.
    ''' </summary>
    Private Function checkLicense() As Boolean
        setTrialLicense()
        Try
            Dim val As SKGL.Validate = New SKGL.Validate()
            val.secretPhase = My.Settings.UserName
            val.Key = My.Settings.LicenseKey
            Return val.IsValid And Not val.IsExpired
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
